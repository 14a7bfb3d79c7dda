' Sets up and writes to the serial port for the device link, and also holds helper routines that
' read the global unit table gUnit, the global scale parameters and the global state flags.
' Connect configures and opens a SerialportEx passed in by the caller; SendCommand or
' Configuration_SendCommand then write strings to it. Connect and Configuration_SendCommand take
' one Shared Mutex, while SendCommand writes without it. The unit lookups, title builders,
' pulse/display conversions and format pickers never touch the port; each one catches exceptions
' and returns a default value instead of throwing. CheckActionConditions turns the global connect,
' drive and program flags into a yes/no answer for a requested mode.
Imports System.IO.Ports
Imports System.Management
Imports System.Text
Imports System.Threading
Imports MD5230D.SharedEnum

Public Class ComPort
    Implements IDisposable

#Region "手動でオーバーロードメソッドが必要"
    ''' <summary>
    ''' Set by Dispose(Boolean) so that repeated Dispose calls are detected.
    ''' </summary>
    Private disposedValue As Boolean = False        ' 重複する呼び出しを検出するには

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        ' Only the flag is updated here; no resource is freed on either the disposing or the
        ' finalizer path.
        If Not Me.disposedValue Then
            If disposing Then
            End If
        End If
        Me.disposedValue = True
    End Sub

    ''' <summary>
    ''' Shared, so one Mutex guards Connect and Configuration_SendCommand across every ComPort
    ''' instance in the process. A Mutex is owned by the thread that acquired it, so each WaitOne
    ''' must be paired with ReleaseMutex on that same thread. This is why each exit path of those
    ''' two methods calls ReleaseMutex.
    ''' </summary>
    Public Shared mutex As New Mutex
#End Region

    ''' <summary>
    ''' 使用可能なCOMポート名を取得するメソッドです。
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared Function GetComNames() As System.Management.ManagementObjectCollection

        ' The query is set on the searcher below and runs only when Get is called.
        Dim ms As New ManagementObjectSearcher

        'ＣＯＭポートの検索を行う
        'モデムな機器等をＣＯＭポートに登録している場合に、記述を変更すれば回避可能
        ms.Query.QueryString = "SELECT * FROM Win32_PNPEntity Where (Name like '%(COM%)')"
        ' The WQL LIKE pattern keeps Plug and Play devices whose Name contains text of the form
        ' "(COMn)", for example "USB Serial Device (COM3)". The caller gets whole device objects
        ' and must read the port name out of their Name property.
        Return ms.Get()
    End Function
    ''' <summary>
    ''' 通信ポートの接続・開始を行います。
    ''' </summary>
    ''' <returns>true:通信処理が開始された</returns>
    ''' <remarks></remarks>
    Public Function Connect(ByRef Port As SerialportEx, ComName As String) As Boolean

        ' Blocks until no other thread holds the shared mutex. It is released on the normal path
        ' and in each Catch before the method returns.
        mutex.WaitOne()
        Dim result As Boolean = False

        Try
            ' Settings are applied only to a closed port with a non-empty name. An already open
            ' port is left untouched and the method returns False, so False does not by itself
            ' mean the port is unusable.
            If Not Port.IsOpen AndAlso ComName <> "" Then
                Port.PortName = ComName '使用するCOM番号を設定を変更する
                ' 115200 baud, 8 data bits, no parity and one stop bit; the device must use the
                ' same framing, or the bytes will not be read correctly.
                Port.BaudRate = 115200
                Port.DataBits = 8 '固定 データビットは一般的に「8」で固定
                Port.Parity = Parity.None '必要に応じて設定を変更する
                Port.StopBits = StopBits.One 'ストップビットは「1」でよい
                ' The encoding controls how Write(String) in SendCommand and
                ' Configuration_SendCommand turns command text into bytes.
                Port.Encoding = Encoding.UTF8
                ' With a threshold of 1, the DataReceived event is raised as soon as any byte is
                ' in the input buffer.
                Port.ReceivedBytesThreshold = 1
                '読み取りバッファー 30 KB
                Port.ReadBufferSize = 30720
                '書き込みバッファー 30 KB
                Port.WriteBufferSize = 30720
                ' A read or write that does not finish within 3000 ms throws TimeoutException,
                ' which the send methods log and rethrow.
                Port.ReadTimeout = 3000
                Port.WriteTimeout = 3000
                'ポートを開く
                Port.Open()
                ' True is set only after Open returns without throwing.
                result = True
            End If
            mutex.ReleaseMutex()
        Catch ex0 As UnauthorizedAccessException
            ' Open throws UnauthorizedAccessException when the port is already held by another
            ' process. Like the other catches, this one logs the message with the class and method
            ' name, and the method returns False.
            Console.WriteLine(ex0.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            mutex.ReleaseMutex()
        Catch ex1 As AccessViolationException
            Console.WriteLine(ex1.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            mutex.ReleaseMutex()
        Catch ex As Exception
            ' Any other failure also ends as a False result after the mutex is released. This
            ' includes a Nothing Port, which makes IsOpen throw, and a rejected port name.
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            mutex.ReleaseMutex()
        End Try
        Return result
    End Function
    ''' <summary>
    ''' コマンドを送信します。
    ''' </summary>
    Public Shared Function SendCommand(Port As SerialportEx, TxCommandData As String) As Boolean
        ' Shared, and does not take the shared mutex. A closed port gives False without throwing,
        ' and each exception from Write is logged and then rethrown to the caller.
        Try
            ' Assigning to the function name sets the return value, so the Exit Function for a
            ' closed port returns False.
            SendCommand = False
            If Not Port.IsOpen Then
                Exit Function
            End If
            ' Write(String) adds no line terminator, so the command text must already be complete.
            Port.Write(TxCommandData)
            SendCommand = True
        Catch exTimeout As TimeoutException
            'タイムアウト例外
            Console.WriteLine(exTimeout.Message & " 通信システムタイムアウト発生 ::" & System.Reflection.MethodBase.GetCurrentMethod().Name & ":" & TxCommandData)
            ' Throw with no argument rethrows the same exception object and keeps its original
            ' stack trace.
            Throw
        Catch Exio As UnauthorizedAccessException
            'ＩＯエラー
            Console.WriteLine(Exio.Message & " ＩＯエラー／アクセス拒否エラーでコマンド送信が出来ない。::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            Throw
        Catch ex1 As AccessViolationException
            'コマンド送信時のアプリケーションの保護メモリへアクセスによる異常発生'  通信システムIOエラー発生
            'ＩＯエラー
            Console.WriteLine(ex1.Message & " コマンド送信時アプリケーション保護メモリ操作異常 ::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            Throw
        Catch ex As Exception
            '基本クラスからの例外
            'コマンド送信失敗
            Console.WriteLine(ex.Message & " コマンド送信失敗 ::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            Throw
        End Try
    End Function
    Public Function Configuration_SendCommand(Port As SerialportEx, TxCommandData As String) As Boolean
        ' Takes the shared mutex, and does not check IsOpen before writing. Writing to a closed
        ' port throws; that exception reaches the general Catch, which releases the mutex and
        ' rethrows.
        Try
            mutex.WaitOne()
            Configuration_SendCommand = False
            Port.Write(TxCommandData)
            Configuration_SendCommand = True
            ' The text is logged only after Write returns without throwing.
            Console.WriteLine("Configuration_SendCommand: """ & TxCommandData & """ ::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            mutex.ReleaseMutex()
        Catch exTimeout As TimeoutException
            'タイムアウト例外
            Console.WriteLine(exTimeout.Message & " タイムアウト ::" & System.Reflection.MethodBase.GetCurrentMethod().Name & ":" & TxCommandData)
            ' Each Catch releases the mutex before rethrowing, so later callers of Connect or this
            ' method are not blocked.
            mutex.ReleaseMutex()
            Throw
        Catch Exio As UnauthorizedAccessException
            'ポートへのアクセスが拒否されたか、入力または出力エラーが発生したか、ポートが既に閉じているか、または Handshake を none 以外に設定しようとしています。 ポートが他のドライバーにより使用されている場合にも、このエラーが発生する可能性があります。
            'ＩＯエラー
            Console.WriteLine(Exio.Message & " コマンド送信が出来なくなりました。::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            mutex.ReleaseMutex()
            Throw
        Catch ex As Exception
            '基本クラスからの例外
            'コマンド送信失敗
            Console.WriteLine(ex.Message & " コマンド送信失敗 ::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            mutex.ReleaseMutex()
            Throw
        End Try
    End Function
    ''' <summary>
    ''' 通信データのクリア：受信済みで読まれていないデータを捨てる
    ''' </summary>
    Public Sub Clear()
        ' Works on the global gSerialPort, not on a port passed in, and does nothing when that
        ' port is Nothing or closed. DiscardInBuffer drops only bytes that were received and not
        ' yet read; pending output is kept.
        If gSerialPort IsNot Nothing AndAlso gSerialPort.IsOpen Then gSerialPort.DiscardInBuffer()
    End Sub
#Region "Configuration_SendCommand周り"
    ''' <summary>
    ''' 引数のコントロールエレメント指定でそのユニットの機種名に相当する数値を返す
    ''' </summary>
    ''' <param name="Unit"></param>
    ''' <param name="UnitId"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetUnitIndex(ByVal Unit() As Unit, ByVal UnitId As String) As Integer
        ' result starts at 0 and is set only on a match. So an Id that is not in the array returns
        ' 0, and so does a Nothing array, whose Length access throws into a Catch that ignores the
        ' exception.
        Dim result As Integer
        Try
            Dim Flg As Boolean = False
            Dim k As Integer = 99
            k = 0
            While k <= Unit.Length - 1
                ' The first element whose Id equals UnitId wins, and Exit While leaves k at its
                ' index.
                If UnitId = Unit(k).Id Then
                    Flg = True
                    Exit While
                End If
                k = k + 1
            End While
            If Flg = True Then
                result = k
            End If
        Catch ex0 As UnauthorizedAccessException
        Catch ex As Exception
        End Try
        Return result
    End Function
    ''' <summary>
    ''' 自分にコピーしたものそのもずを使う
    ''' </summary>
    ''' <param name="cmb"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Shared Function GetSelectedUnitIndex(cmb As ComboBox) As Integer
        Dim result As Integer = -1
        Try
            ' An empty Text returns -1. Otherwise SelectedIndex is returned, and that is itself -1
            ' when no list item is selected. A Nothing ComboBox throws inside the Try and also
            ' gives -1.
            If String.IsNullOrEmpty(cmb.Text) Then
                result = -1
            Else
                result = cmb.SelectedIndex
            End If
        Catch ex As UnauthorizedAccessException
        Catch ex As Exception
        End Try
        Return result
    End Function
    ''' <summary>
    ''' 指定されたUnitIdのYAGAna製品ナンバー（バージョンナンバー）を返す関数
    ''' </summary>
    ''' <param name="UnitId"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetUnitVersion(ByVal UnitId As String) As String
        ' The dashed placeholder is returned when no element of gUnit has exactly this Id, or when
        ' reading gUnit throws.
        Dim result As String = "-.-.--.---"
        Try
            Dim k As Integer = 0
            While k <= gUnit.Length - 1
                ' The whole UnitId is compared here, whereas GetFW_Ver and GetUnitComNo compare
                ' only its first two characters.
                If UnitId = gUnit(k).Id Then
                    result = gUnit(k).Version
                    Exit While
                End If
                k = k + 1
            End While
        Catch ex0 As UnauthorizedAccessException
        Catch ex As Exception
        End Try
        Return result
    End Function
    ''' <summary>
    ''' 引数と渡された機種名に相当する軸数を返す
    ''' </summary>
    ''' <param name="UnitId"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetUnitAxis(ByVal UnitId As String) As Integer
        Dim result As Integer
        Try
            ' Axis.One is kept when no gUnit Id equals the first two characters of UnitId. It is
            ' also the value left behind when the loop throws.
            result = SharedEnum.Axis.One

            ' An empty UnitId is treated as two-axis without looking at gUnit.
            If UnitId = "" Then
                result = SharedEnum.Axis.Two
            Else
                For i As Integer = 0 To gUnit.Length - 1
                    ' A UnitId shorter than two characters makes Substring throw. The exception is
                    ' swallowed and Axis.One is returned.
                    If gUnit(i).Id = UnitId.Substring(0, 2) Then 'それがあるユニットならば
                        ' For example, a UnitId of "AB12" matches a gUnit entry whose Id is "AB",
                        ' and that entry's Axis is converted with CInt.
                        result = CInt(gUnit(i).Axis)
                        Exit For
                    End If
                Next
                ' A matching unit whose Axis converts to 0 is reported as Axis.Two, the same as an
                ' empty UnitId.
                If result = 0 Then
                    result = SharedEnum.Axis.Two
                End If
            End If
        Catch ex0 As UnauthorizedAccessException
        Catch ex As Exception
        End Try
        Return result
    End Function
    ''' <summary>
    ''' 引数指定されたユニットのCOMポートナンバーを返す
    ''' </summary>
    ''' <param name="UnitId"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetUnitComNo(ByVal UnitId As String) As String
        ' All of these return the empty string: an empty UnitId, no prefix match, and a UnitId
        ' shorter than two characters (its Substring call throws and the exception is ignored).
        Dim result As String = ""
        Try
            If UnitId = "" Then
                ' Exit Try jumps past End Try straight to the Return.
                Exit Try
            Else
                For i As Integer = 0 To gUnit.Length - 1
                    If UnitId.Substring(0, 2) = gUnit(i).Id Then 'それがあるユニットならば
                        result = gUnit(i).ComNo
                        Exit For
                    End If
                Next
            End If
        Catch ex0 As UnauthorizedAccessException
        Catch ex As Exception
        End Try
        Return result
    End Function
    ''' <summary>
    ''' 指定されたUnitIdのYAGAna製品FWナンバー（バージョンナンバー）を返す関数
    ''' </summary>
    ''' <param name="UnitId"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetFW_Ver(ByVal UnitId As String) As String
        ' Uses the same two-character prefix lookup as GetUnitComNo but returns Version. Every
        ' failure case returns the dashed placeholder.
        Dim result As String = "-.-.--.---"
        Try
            If UnitId = "" Then
                Exit Try
            Else
                For i As Integer = 0 To gUnit.Length - 1
                    If UnitId.Substring(0, 2) = gUnit(i).Id Then 'それがあるユニットならば
                        result = gUnit(i).Version
                        Exit For
                    End If
                Next
            End If
        Catch ex0 As UnauthorizedAccessException
        Catch ex As Exception
        End Try
        Return result
    End Function
#End Region

#Region "アプリケーション名称に関わること"
    ''' <summary>
    ''' 軸数されたユニットIndexからそのユニットの機種名を返す
    ''' </summary>
    ''' <param name="Index"></param>
    ''' <returns></returns>
    ''' <remarks>
    ''' ●呼出し先
    ''' GetApplicationName
    ''' </remarks>
    Public Shared Function GetUnitIdFromIndex(ByVal Index As Integer) As String
        ' Index 0 and negative indexes return "Non" without reading gUnit. An index past the end
        ' throws, the exception is ignored, and "Non" is returned as well.
        Dim result As String = "Non"
        Try
            If Index > 0 Then
                result = gUnit(Index).Id
            End If
            Exit Function
        Catch ex0 As UnauthorizedAccessException
        Catch ex As Exception
        Finally
            ' The Finally block assigns the return value, so this assignment is what the caller
            ' gets on the Exit Function path and also after an ignored exception.
            GetUnitIdFromIndex = result
        End Try
    End Function
    ''' <summary>
    ''' アプリケーションタイトル名を設定するメソッド
    ''' </summary>
    ''' <param name="UnitAxis"></param>
    ''' <remarks></remarks>
    Shared Sub SetApplicationName(ByVal UnitAxis As String)
        Try
            ' The full title comes from GetApplicationName, and the short-name global is set to
            ' empty on every call.
            gApplicationName = GetApplicationName(UnitAxis)
            gApplicationNameShort = ""
        Catch ex0 As UnauthorizedAccessException
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' アプリケーションタイトル名を取得するメソッド
    ''' </summary>
    ''' <param name="UnitAxis"></param>
    ''' <returns></returns>
    ''' <remarks>
    ''' </remarks>
    Shared Function GetApplicationName(UnitAxis As String) As String
        Dim result As String = ""
        Try
            ' The axis strings "1" and "2" give the same title text. Any other value, including
            ' Nothing, gives an empty string.
            Select Case UnitAxis
                Case "1"
                    result = "MD51_52 Operation Tool "
                Case "2"
                    result = "MD51_52 Operation Tool "
            End Select
            Exit Function
        Catch ex0 As UnauthorizedAccessException
        Catch ex As Exception
        Finally
            GetApplicationName = result
        End Try
    End Function
    ''' <summary>
    ''' アプリケーションタイトル名を取得するメソッド
    ''' </summary>
    ''' <param name="UnitAxis"></param>
    ''' <returns></returns>
    ''' <remarks>
    ''' </remarks>
    Shared Function GetApplicationShortName(UnitAxis As String) As String
        Dim result As String = ""
        Try
            ' Returns the same text as GetApplicationName for each input.
            Select Case UnitAxis
                Case "1"
                    result = "MD51_52 Operation Tool "
                Case "2"
                    result = "MD51_52 Operation Tool "
            End Select
            Exit Function
        Catch ex0 As UnauthorizedAccessException
        Catch ex As Exception
        Finally
            GetApplicationShortName = result
        End Try
    End Function
#End Region

#Region "移動量値をパルス値に変換する、Getterメソッド"
    ''' <summary>
    ''' 表示値を内部処理パルス値に変換する、Getterメソッド
    ''' </summary>
    ''' <param name="Value">表示値</param>
    ''' <returns>パルス値</returns>
    ''' <remarks></remarks>
    Public Function GetPositionPulseValue(Axis As String, ByVal Value As Double) As Long
        ' Converts a display value to pulses: Value × numerator ÷ denominator for the chosen axis,
        ' rounded to a whole number with halves going away from zero. For example, 1.25 with a
        ' 1000/1 X scale gives 1250, a quotient of 2.5 becomes 3, and -2.5 becomes -3. An Axis
        ' other than "X" or "Y" returns 0.
        Dim result As Double = 0.0
        Try
            If Axis = "X" Then
                result = Math.Round(Value * PrmPulseScaleNumerationX / PrmPulseScaleDenominationX, MidpointRounding.AwayFromZero)
            ElseIf Axis = "Y" Then
                result = Math.Round(Value * PrmPulseScaleNumerationY / PrmPulseScaleDenominationY, MidpointRounding.AwayFromZero)
            End If
            Exit Function
        Catch ex0 As UnauthorizedAccessException
        Catch ex As Exception
        Finally
            ' CLng runs in Finally, so the Double is converted on every exit path. result is
            ' already whole, so CLng does no further rounding.
            GetPositionPulseValue = CLng(result)
        End Try
    End Function
    ''' <summary>
    ''' 表示値を内部処理パルス値に変換する、Getterメソッド
    ''' </summary>
    ''' <param name="Value">表示値</param>
    ''' <returns>パルス値</returns>
    ''' <remarks></remarks>
    Public Function GetPositionPulseValue(ByVal Value As Double, Numeration As Long, Denomination As Long) As Long
        Dim result As Double = 0.0
        Try
            ' Same rounding as the axis overload, but with the scale passed in. For example, 0.3
            ' with 500/3 gives 50.
            result = Math.Round(Value * Numeration / Denomination, MidpointRounding.AwayFromZero)
            Exit Function
        Catch ex0 As UnauthorizedAccessException
        Catch ex As Exception
        Finally
            GetPositionPulseValue = CLng(result)
        End Try
    End Function
    ''' <summary>
    ''' 内部処理パルス値を表示値に変換する、Getterメソッド
    ''' </summary>
    ''' <param name="Value">内部処理パルス値</param>
    ''' <returns>表示値</returns>
    ''' <remarks></remarks>
    Public Function GetPositionDispValue(Axis As String, ByVal Value As Long) As Double
        ' Reverse of GetPositionPulseValue: pulses × denominator ÷ numerator, rounded to 8 decimal
        ' places. With a 1000/1 scale, 1250 pulses gives 1.25. An unknown Axis returns 0.
        Dim result As Double = 0.0
        Try
            If Axis = "X" Then
                result = Math.Round(Value * PrmPulseScaleDenominationX / PrmPulseScaleNumerationX, 8, MidpointRounding.AwayFromZero)
            ElseIf Axis = "Y" Then
                result = Math.Round(Value * PrmPulseScaleDenominationY / PrmPulseScaleNumerationY, 8, MidpointRounding.AwayFromZero)
            End If
            Exit Function
        Catch ex0 As UnauthorizedAccessException
        Catch ex As Exception
        Finally
            GetPositionDispValue = result
        End Try
    End Function
    ''' <summary>
    ''' 内部処理パルス値を表示値に変換する、Getterメソッド
    ''' </summary>
    ''' <param name="Value">内部処理パルス値</param>
    ''' <returns>表示値</returns>
    ''' <remarks></remarks>
    Public Function GetPositionDispValue(ByVal Value As Long, Numeration As Integer, Denomination As Integer) As Double
        Dim result As Double = 0.0
        Try
            ' Same 8-place reverse conversion with the scale passed in. For example, 100 pulses at
            ' a 3/1 scale gives 33.33333333.
            result = Math.Round(Value * Denomination / Numeration, 8, MidpointRounding.AwayFromZero)
            Exit Function
        Catch ex0 As UnauthorizedAccessException
        Catch ex As Exception
        Finally
            GetPositionDispValue = result
        End Try
    End Function
    ''' <summary>
    ''' 内部処理パルス値を表示値に変換する、Getterメソッド（有効桁数指定型）
    ''' </summary>
    ''' <param name="Value">内部処理パルス値</param>
    ''' <returns>表示値</returns>
    ''' <remarks></remarks>
    Public Function GetPositionDispValue2(Axis As String, ByVal Value As Double) As Double
        ' Same reverse conversion as GetPositionDispValue but without rounding, so the full Double
        ' quotient is returned. For example, 100 pulses at 3/1 gives 33.333333333333336.
        Dim result As Double = 0.0
        Try
            If Axis = "X" Then
                result = Value * PrmPulseScaleDenominationX / PrmPulseScaleNumerationX
            ElseIf Axis = "Y" Then
                result = Value * PrmPulseScaleDenominationY / PrmPulseScaleNumerationY
            End If
            Exit Function
        Catch ex0 As UnauthorizedAccessException
        Catch ex As Exception
        Finally
            GetPositionDispValue2 = result
        End Try
    End Function
    ''' <summary>
    ''' 内部処理パルス値を表示値に変換する、Getterメソッド（有効桁数指定型）
    ''' </summary>
    ''' <param name="Value">内部処理パルス値</param>
    ''' <returns>表示値</returns>
    ''' <remarks></remarks>
    Public Function GetPositionDispValue2(ByVal Value As Long, Numeration As Long, Denomination As Long) As Double
        Dim result As Double = 0.0
        ' decimalPlace is chosen from the pulses-per-display-unit ratio, so finer scales keep more
        ' decimals.
        Dim decimalPlace As Integer = 0
        Try
            ' For example, Numeration 1000 and Denomination 1 give scale 1000, so 3 places, and
            ' 1234 pulses becomes 1.234. Scale 5000 gives 5 places, and anything at or below 1
            ' rounds to a whole number.
            Dim scale As Double = Numeration / Denomination
            Select Case True
                Case scale <= 1
                    decimalPlace = 0 '1以下の時小数点表示桁なし 0
                Case 1 < scale And scale <= 10
                    decimalPlace = 1 '(0～10倍）の時小数点表示桁数 1
                Case 10 < scale And scale <= 100
                    decimalPlace = 2 '(10倍～100）の時小数点桁数 2
                Case 100 < scale And scale <= 1000
                    decimalPlace = 3 '(100倍～1000）の時小数点表示桁数 3
                Case 1000 < scale And scale <= 10000
                    decimalPlace = 5 '(1000倍～10000）の時小数点表示桁数 5
                Case 10000 < scale
                    decimalPlace = 7 '10000倍の時
            End Select
            ' The rounding uses the ratio inverted, denominator ÷ numerator, the same direction as
            ' GetPositionDispValue.
            result = Math.Round(Value * Denomination / Numeration, decimalPlace, MidpointRounding.AwayFromZero)
            Exit Function
        Catch ex0 As UnauthorizedAccessException
        Catch ex As Exception
        Finally
            GetPositionDispValue2 = result
        End Try
    End Function
    ''' <summary>
    ''' エンコーダパルス値を表示最小単位で返す
    ''' </summary>
    ''' <param name="Value"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetPositionDispEncoderValue(Axis As String, ByVal Value As Long) As Double
        ' The encoder ratio is applied as numerator ÷ denominator here, the opposite direction to
        ' the pulse display conversions. Math.Floor rounds toward negative infinity, so 2.7
        ' becomes 2 and -2.3 becomes -3. An unknown Axis returns 0.
        Dim result As Double = 0.0
        Try
            If Axis = "X" Then
                result = Math.Floor(Value * PrmEncoderScaleNumerationX / PrmEncoderScaleDenominationX)
            ElseIf Axis = "Y" Then
                result = Math.Floor(Value * PrmEncoderScaleNumerationY / PrmEncoderScaleDenominationY)
            End If
            Exit Function
        Catch ex0 As UnauthorizedAccessException
        Catch ex As Exception
        Finally
            GetPositionDispEncoderValue = result
        End Try
    End Function
    ''' <summary>
    ''' 　数値x　　⇒
    '''	数値x
    '''  表示数値x ⇒
    '''	表示数値x * パルス数 / 移動量[mm]
    '''【保留】
    '''	整数化した表示数値x /（ピッチ[mm] / パルス数）⇒
    '''	表示値 / パルス数 * (ピッチ[mm]
    ''' </summary>
    ''' <param name="Value"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetDispEncoderToPositionValue(Axis As String, ByVal Value As Double) As Long
        ' Reverse of GetPositionDispEncoderValue, using denominator ÷ numerator floored to a Long.
        ' For example, 10 at a 4/1 encoder scale gives floor(2.5) = 2. CLng is inside the Try, so
        ' a quotient that is out of range or not finite is caught and 0 is returned.
        Dim result As Long = 0
        Try
            If Axis = "X" Then
                result = CLng(Math.Floor(Value * PrmEncoderScaleDenominationX / PrmEncoderScaleNumerationX))
            ElseIf Axis = "Y" Then
                result = CLng(Math.Floor(Value * PrmEncoderScaleDenominationY / PrmEncoderScaleNumerationY))
            End If
            Exit Function
        Catch ex0 As UnauthorizedAccessException
        Catch ex As Exception
        Finally
            GetDispEncoderToPositionValue = result
        End Try
    End Function
    Public Function GetDispPositionFormat(Numeration As Double, Denomination As Double) As String
        Dim result As String = ""
        Try
            ' The ratio picks a .NET custom numeric format: "#,0" groups thousands and always
            ' shows one integer digit, and each trailing "#" allows one optional decimal. For
            ' example, scale 50 selects "#,0.###", so 1234.5 is shown as "1,234.5".
            Dim scale As Double = Numeration / Denomination
            Select Case True
                Case scale <= 1
                    result = "#,0"
                Case 1 < scale And scale <= 10
                    result = "#,0.##"
                Case 10 < scale And scale <= 100
                    result = "#,0.###"
                Case 100 < scale And scale <= 1000
                    result = "#,0.####"
                Case 1000 < scale And scale <= 10000
                    result = "#,0.#####"
                ' Scales above 10000 land here, as does a NaN ratio from 0/0, and get the same
                ' five-decimal format as the 1000–10000 range.
                Case Else
                    result = "#,0.#####"
            End Select
            Exit Function
        Catch ex0 As UnauthorizedAccessException
        Catch ex As Exception
        Finally
            GetDispPositionFormat = result
        End Try
    End Function
    Public Function GetDispPositionFormat(Axis As String) As String
        Dim result As String = ""
        Try
            ' scale stays 0 for an Axis other than "X" or "Y", which selects the integer-only
            ' "#,0".
            Dim scale As Double = 0
            If Axis = "X" Then
                scale = PrmPulseScaleNumerationX / PrmPulseScaleDenominationX
            ElseIf Axis = "Y" Then
                scale = PrmPulseScaleNumerationY / PrmPulseScaleDenominationY
            End If
            Select Case True
                Case scale <= 1
                    result = "#,0"
                Case 1 < scale And scale <= 10
                    result = "#,0.##"
                Case 10 < scale And scale <= 100
                    result = "#,0.###"
                Case 100 < scale And scale <= 1000
                    result = "#,0.####"
                Case 1000 < scale And scale <= 10000
                    result = "#,0.#####"
                Case Else
                    result = "#,0.#####"
            End Select
            Exit Function
        Catch ex0 As UnauthorizedAccessException
        Catch ex As Exception
        Finally
            GetDispPositionFormat = result
        End Try
    End Function
    Public Function GetJogPresetDispPositionFormat(Axis As String) As String
        Dim result As String = ""
        Try
            ' Uses the same pulse-scale ratio and the same table as GetDispPositionFormat(Axis),
            ' so both return the same string for a given axis.
            Dim scale As Double = 0
            If Axis = "X" Then
                scale = PrmPulseScaleNumerationX / PrmPulseScaleDenominationX
            ElseIf Axis = "Y" Then
                scale = PrmPulseScaleNumerationY / PrmPulseScaleDenominationY
            End If
            Select Case True
                Case scale <= 1
                    result = "#,0"
                Case 1 < scale And scale <= 10
                    result = "#,0.##"
                Case 10 < scale And scale <= 100
                    result = "#,0.###"
                Case 100 < scale And scale <= 1000
                    result = "#,0.####"
                Case 1000 < scale And scale <= 10000
                    result = "#,0.#####"
                Case Else
                    result = "#,0.#####"
            End Select
            Exit Function
        Catch ex0 As UnauthorizedAccessException
        Catch ex As Exception
        Finally
            GetJogPresetDispPositionFormat = result
        End Try
    End Function
#End Region
#Region "機能実行時のアクセス許可"
    Public Shared Function CheckActionConditions(Mode As Integer) As Boolean
        ' Reads only the globals gConnectFlg, gDriveFlg and gProgramExecFlg. result starts as
        ' False, so a Mode with no matching Case, or a Case whose test fails, returns False.
        Dim result As Boolean = False
        Try
            Select Case Mode
                Case ActionContition.Connect
                    If gConnectFlg = True Then '接続されている時だけ（電源ON ==　ON）
                        result = True
                    End If
                Case ActionContition.ConnectNoPrgm
                    '接続されている時、かつプログラム実行処理中でない時
                    If gConnectFlg = True AndAlso gProgramExecFlg = False Then
                        result = True
                    End If
                Case ActionContition.ConnectNoPrgmNoDrive
                    'gRtnDriveResponseで送信コマンドを特定　⇒　Driveコマンド完了で制御解除しているEndステートを制御
                    If gConnectFlg = True AndAlso gDriveFlg = False AndAlso gProgramExecFlg = False Then
                        result = True
                    End If
                Case ActionContition.ConnectNoPrgmDrive
                    '動作中　⇒　STOP有効にする
                    If gConnectFlg = True AndAlso gDriveFlg = True AndAlso gProgramExecFlg = False Then
                        result = True
                    Else
                        result = False
                    End If
                Case ActionContition.ConnectPrgm
                    If gConnectFlg = True AndAlso gProgramExecFlg = True Then
                        result = True
                    End If
                Case ActionContition.ConnectPrgmNoDrive
                    '動作中　⇒　STOP有効にする
                    If gConnectFlg = True AndAlso gDriveFlg = False AndAlso gProgramExecFlg = True Then
                        result = True
                    End If
                Case ActionContition.ConnectPrgmDrive
                Case ActionContition.NoConnect
                    '切断されている時
                    If gConnectFlg = False Then
                        result = True
                    End If
                ' This literal mode value checks only gDriveFlg and ignores the connection and
                ' program flags.
                Case 22
                    '駆動中の時
                    If gDriveFlg = True Then
                        result = True
                    End If
                Case ActionContition.NoConnectNoprgmNoDrive
                    '切断されている時、駆動中でもプログラム実行処理中でもない時
                    If gConnectFlg = False AndAlso gDriveFlg = False AndAlso gProgramExecFlg = False Then
                        result = True
                    End If
            End Select
        Catch ex0 As UnauthorizedAccessException
        Catch ex As Exception
        End Try
        Return result
    End Function
#End Region

#Region "IDisposable Support"
    ' このコードは、破棄可能なパターンを正しく実装できるように Visual Basic によって追加されました.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' このコードを変更しないでください.クリーンアップ コードを上の Dispose(ByVal disposing As Boolean) に置きます.
        Dispose(True)
        ' SuppressFinalize tells the runtime not to run a finalizer for this object, because the
        ' cleanup path has already run.
        GC.SuppressFinalize(Me)
    End Sub
#End Region
End Class
