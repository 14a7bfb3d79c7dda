''' <summary>
'''指令送信の管理（1回,周期）
''' </summary>
''' <remarks></remarks>
Public Class SendCommand

    ''' <summary>
    ''' 送信コマンド
    ''' </summary>
    Private _mCommand As String

    ''' <summary>
    ''' Command is read inside the lock when the worker thread runs, not when the send is requested,
    ''' so changing it right after a send call can change what gets written.
    ''' </summary>
    Public Property Command() As String
        Get
            Return _mCommand
        End Get
        Set(ByVal value As String)
            _mCommand = value
        End Set
    End Property

    ''' <summary>
    ''' 通信ロック用のオブジェクト
    ''' </summary>
    ''' <remarks></remarks>
    Private Shared LockObject As New Object

#Region "周期コマンド送信"

    ''' <summary>
    ''' ライトコマンドの周期送信処理
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SendCommandCyclic()

        Dim ReturnBln As Boolean = False

        Try


            ' Runs SendCommand on a new thread and returns at once. The thread's Boolean result is
            ' discarded, and failures inside it are logged there, not rethrown here.
            Dim t As New System.Threading.Thread(AddressOf SendCommand)
            t.Name = "Cyclic"

            t.Start()


        Catch ex As System.TimeoutException
            Console.WriteLine("TimeoutError SendCommandCyclic::" & ex.Message)
            Throw
        Catch ex As Exception
            Console.WriteLine("Error SendCommandCyclic::" & ex.Message)
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' 1度だけコマンド送信処理
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SendCommandSingly()

        Dim ReturnBln As Boolean = False

        Try

            ' This path starts the same worker as the cyclic path, and only the thread name
            ' differs. The Catch blocks here cover only creating and starting the thread.
            Dim t As New System.Threading.Thread(AddressOf SendCommand)

            t.Name = "Singly"

            t.Start()

        Catch ex As System.TimeoutException
            Console.WriteLine("TimeoutError SendCommandCyclic::" & ex.Message)
            Throw
        Catch ex As Exception
            Console.WriteLine("Error SendCommandSingly::" & ex.Message)
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' コマンド送信する(排他制御します)
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function SendCommand() As Boolean

        Dim ReturnBln As Boolean = False

        Try
            ' LockObject is Shared, so sends from every instance and thread run one at a time and
            ' their writes to gSerialPort cannot interleave.
            SyncLock LockObject
                '---コマンドポート閉じてる場合
                If gSerialPort.IsOpen = False Then
                    Exit Function
                End If
                ' A command that is Nothing or empty skips the write, and the function returns
                ' False.
                If String.IsNullOrEmpty(Command) = True Then
                    Exit Function
                End If
                ' The string is written as it is, and no terminator is added here.
                gSerialPort.Write(Command)
                ReturnBln = True
            End SyncLock
        Catch ex As System.TimeoutException
            Console.WriteLine("TimeError SendCommand::" & ex.Message)
            Return False
        Catch ex As Exception
            Console.WriteLine("Error SendCommand::" & ex.Message)
            Return False
        End Try

        Return ReturnBln

    End Function
#End Region
End Class
