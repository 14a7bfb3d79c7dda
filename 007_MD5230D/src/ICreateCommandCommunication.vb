' Create command interface chứa các function cần dùng của module CreateCommandCommunication

Public Interface ICreateCommandCommunication
    ''' <summary>
    ''' Returns the communication command text built from Params.
    ''' </summary>
    Function CreateCommandCommunication(ByVal Params As SharedEnum.CommandValues) As String

End Interface
