' Finds serial devices and opens and writes to the serial ports that carry commands. GetComNames
' asks WMI for Plug and Play devices whose name contains "(COM". ConnectOpen opens a closed port
' with fixed settings and reports failure by returning False. The two send methods have identical
' bodies: each returns False for a closed port or an empty command and rethrows write errors after
' logging them.
Imports System.IO.Ports
Imports System.Text
Imports System.Management

Public Class MD5130D_ComPort

    Public Shared Function GetComNames() As ManagementObjectCollection
        Dim searcher As New Management.ManagementObjectSearcher
        ' The WQL LIKE pattern matches names such as "USB Serial Device (COM3)".
        searcher.Query.QueryString = "SELECT * FROM Win32_PNPEntity Where (Name like '%(COM%)')"
        Return searcher.Get
    End Function

    Public Function ConnectOpen(ByVal Port As SerialPort, ByVal ComName As String) As Boolean
        ConnectOpen = False
        Try
            ' A port that is already open, or an empty name, returns False without any changes,
            ' because PortName cannot be changed while the port is open.
            If (Not Port.IsOpen) AndAlso (ComName <> "") Then
                Port.PortName = ComName
                Port.BaudRate = 115200
                Port.DataBits = 8
                Port.Parity = Parity.None
                Port.StopBits = StopBits.One
                Port.Encoding = Encoding.ASCII
                ' A threshold of 1 raises DataReceived as soon as any byte arrives.
                Port.ReceivedBytesThreshold = 1
                Port.ReadBufferSize = 2048
                ' A blocked Write waits up to 3000 ms and then throws TimeoutException, which the
                ' send methods rethrow.
                Port.ReadTimeout = 3000
                Port.WriteTimeout = 3000
                Port.Open()
                ConnectOpen = True
            End If
        Catch ex As System.UnauthorizedAccessException
            Console.WriteLine(ex.Message + " " + Me.GetType().Name + "::" + Reflection.MethodBase.GetCurrentMethod().Name)
        Catch ex As Exception
            Console.WriteLine(ex.Message + " " + Me.GetType().Name + "::" + Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Function

    Public Function SendCommand(ByVal Port As SerialPort, ByVal Command As String) As Boolean
        SendCommand = False

        If Not Port.IsOpen Then
            Exit Function
        End If
        If String.IsNullOrEmpty(Command) Then
            Exit Function
        End If
        Try
            ' The string is sent as ASCII with no terminator added, so Command must already
            ' contain every delimiter the device expects.
            Port.Write(Command)
            SendCommand = True

        Catch TimeoutException As TimeoutException
            Console.WriteLine(TimeoutException.Message + " タイムアウト::" + Reflection.MethodBase.GetCurrentMethod().Name + ":" + Command)
            Throw
        Catch UnauthorizedAccessException As UnauthorizedAccessException
            Console.WriteLine("コマンド送信が出来なくなりました。::" + Reflection.MethodBase.GetCurrentMethod().Name)
            Throw
        Catch ex As Exception
            Console.WriteLine(ex.Message + "コマンド送信失敗::" + Reflection.MethodBase.GetCurrentMethod().Name)
            Throw
        End Try
    End Function
    ''' <summary>
    ''' Same checks and error handling as SendCommand; the screen-1 reset handler calls this one.
    ''' </summary>
    Public Function SendCommand_Screen_No_1(ByVal Port As SerialPort, ByVal Command As String) As Boolean
        SendCommand_Screen_No_1 = False

        If Not Port.IsOpen Then
            Exit Function
        End If
        If String.IsNullOrEmpty(Command) Then
            Exit Function
        End If
        Try
            Port.Write(Command)

            SendCommand_Screen_No_1 = True

        Catch TimeoutException As TimeoutException
            Console.WriteLine(TimeoutException.Message + " タイムアウト::" + Reflection.MethodBase.GetCurrentMethod().Name + ":" + Command)
            Throw
        Catch UnauthorizedAccessException As UnauthorizedAccessException
            Console.WriteLine("コマンド送信が出来なくなりました。::" + Reflection.MethodBase.GetCurrentMethod().Name)
            Throw
        Catch ex As Exception
            Console.WriteLine(ex.Message + "コマンド送信失敗::" + Reflection.MethodBase.GetCurrentMethod().Name)
            Throw
        End Try
    End Function


End Class
