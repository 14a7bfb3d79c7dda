' Create command interface chứa các function cần dùng của module createcommand program

Public Interface ICreateCommandProgram
    ''' <summary>
    ''' Returns the program command text built from Params.
    ''' </summary>
    Function CreateCommandProgram(ByVal Params As SharedEnum.CommandValues) As String

End Interface
