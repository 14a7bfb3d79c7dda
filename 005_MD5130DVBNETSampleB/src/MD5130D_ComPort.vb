' Opens serial ports and writes commands to them for the MD5130D units. GetComNames lists
' candidate COM devices through WMI, and ConnectOpen configures a given SerialPort and opens it
' under a chosen name. The two send functions write raw command strings to an open port, logging
' and rethrowing any failure so the calling form can react.
Option Explicit On

Imports System.Reflection


Public Class MD5130D_ComPort


    'WMI を利用して COM ポートの一覧を取得する処理  
    Public Shared Function GetComNames() As System.Management.ManagementObjectCollection
        Dim mos As New System.Management.ManagementObjectSearcher

        ' Matches Plug and Play devices whose Name contains "(COM", the form Windows uses to name
        ' serial port entries.
        mos.Query.QueryString = "SELECT * FROM Win32_PNPEntity Where (Name like '%(COM%)')"
        Return mos.Get()
    End Function

    ''' <summary>
    ''' COM Port open
    ''' </summary>
    Function ConnectOpen(ByVal Port As System.IO.Ports.SerialPort, ByVal ComName As String) As Boolean

        ConnectOpen = False

        Try
            ' Proceeds only when the port is closed and ComName is not empty; an already open port
            ' or an empty name returns False with nothing changed.
            If If(Port.IsOpen = True, False, If(ComName = "", False, True)) = True Then
                'ポートを閉じている場合の処理
                '構成プロパティを設定 
                Port.PortName = ComName
                ' Fixed link settings: 115200 baud, 8 data bits, no parity, one stop bit, ASCII
                ' text.
                Port.BaudRate = 115200
                Port.DataBits = 8
                Port.Parity = System.IO.Ports.Parity.None
                Port.StopBits = System.IO.Ports.StopBits.One
                Port.Encoding = System.Text.Encoding.ASCII

                'スレッドセーフではない
                Port.ReceivedBytesThreshold = 1
                Port.ReadBufferSize = (1024 * 2)

                'かなり大きい領域を指定している
                Port.ReadTimeout = 3000
                ' A Write that cannot finish within 3000 ms throws TimeoutException, which the
                ' send functions log and rethrow.
                Port.WriteTimeout = 3000

                'ポートを開く
                Port.Open()
                Return True
            End If
        Catch ex1 As UnauthorizedAccessException
            ' Open failures are logged and swallowed, so the function returns False and the caller
            ' must check the result.
            Console.WriteLine(ex1.Message + " " + Me.GetType().Name + "::" + System.Reflection.MethodInfo.GetCurrentMethod().Name)

        Catch ex As Exception
            Console.WriteLine(ex.Message + " " + Me.GetType().Name + "::" + System.Reflection.MethodInfo.GetCurrentMethod().Name)

        End Try

    End Function


    ''' <summary>
    ''' Returns False without writing when the port is closed or Command is null or empty. Otherwise
    ''' it writes Command as it is, with no terminator added, and returns True.
    ''' </summary>
    Public Function SendCommand(ByVal Port As System.IO.Ports.SerialPort, ByVal Command As String) As Boolean
        SendCommand = False
        If Port.IsOpen = False Then Exit Function
        If String.IsNullOrEmpty(Command) Then Exit Function

        Try
            Port.Write(Command)
            SendCommand = True

        Catch ex1 As TimeoutException
            Console.WriteLine(ex1.Message & " " & "タイムアウト::" & System.Reflection.MethodInfo.GetCurrentMethod().Name & ":" & Command)
            Throw

        Catch ex2 As UnauthorizedAccessException
            Console.WriteLine("コマンド送信が出来なくなりました。::" & System.Reflection.MethodInfo.GetCurrentMethod().Name)
            Throw

        Catch ex As Exception
            Console.WriteLine(ex.Message & "コマンド送信失敗::" & System.Reflection.MethodInfo.GetCurrentMethod().Name)
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Works the same way as SendCommand. The form's handlers call this one and rely on its rethrow
    ''' to reach their own catch blocks.
    ''' </summary>
    Public Function SendCommand_Screen_No_1(ByVal Port As System.IO.Ports.SerialPort, ByVal Command As String) As Boolean
        SendCommand_Screen_No_1 = False
        If Port.IsOpen = False Then Exit Function
        If String.IsNullOrEmpty(Command) Then Exit Function

        Try
            Port.Write(Command)
            SendCommand_Screen_No_1 = True

        Catch ex1 As TimeoutException
            Console.WriteLine(ex1.Message & " " & "タイムアウト::" & System.Reflection.MethodInfo.GetCurrentMethod().Name & ":" & Command)
            Throw

        Catch ex2 As UnauthorizedAccessException
            Console.WriteLine("コマンド送信が出来なくなりました。::" & System.Reflection.MethodInfo.GetCurrentMethod().Name)
            Throw

        Catch ex As Exception
            Console.WriteLine(ex.Message & "コマンド送信失敗::" & System.Reflection.MethodInfo.GetCurrentMethod().Name)
            Throw

        End Try
    End Function

End Class
