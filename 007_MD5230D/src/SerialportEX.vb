''' <summary>
''' Opens the port through the base class, then records the open state and the BaseStream.
''' </summary>
Public Class SerialportEx
    Inherits System.IO.Ports.SerialPort

    Private UserOpen As Boolean = False
    Private SafeBaseStream As System.IO.Stream = Nothing
    Public Overloads Sub Open()
        MyBase.Open()
        UserOpen = True
        SafeBaseStream = Me.BaseStream
    End Sub

End Class
