''' <summary>
''' Boolean constants the input handling is written against.
''' </summary>
Public Class MD5130D_GPIBCommands
    Public Const TRUE_ As Boolean = True
    Public Const FALSE_ As Boolean = False
    ''' <summary>
    ''' Polarity of the limit inputs: FALSE_ = active-low (a 0 bit lights the red lamp), as the
    ''' other one-axis samples read them.
    ''' </summary>
    Public Const InputLogic As Boolean = FALSE_
End Class
