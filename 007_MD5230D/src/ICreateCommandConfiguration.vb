' Create command interface chứa các function cần dùng của module createcommandconfing

Public Interface ICreateCommandConfiguration
    ''' <summary>
    ''' Returns the configuration command text built from Params.
    ''' </summary>
    Function CreateCommandConfiguration(ByVal Params As SharedEnum.CommandValues) As String

End Interface
