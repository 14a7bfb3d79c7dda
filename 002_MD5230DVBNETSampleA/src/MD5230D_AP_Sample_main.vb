' A Windows Forms sample that finds a USB-to-serial converter by its WMI device name, opens it as
' unit 1, and exchanges text commands with it to write and read X and Y logical positions. Button
' clicks send "SLP" or "RLP" commands through the port helper. Replies come back on the serial
' port's receive thread in a polling loop that splits the stream at NUL characters. Each reply is
' dispatched by its three-character header and marshalled with Invoke to the UI thread, which
' updates labels or re-enables the position text boxes. The ThreadEnd flag and the port's open
' state are shared between that loop and the form, and closing the form sets the flag and closes
' the ports to stop the loop.
Imports System.Threading
Imports System.IO.Ports
Imports System.Management
Imports System.Reflection
Public Class MD5230D_AP_Sample_main

#Region "定数宣言"
    Public Const Jpn_Language As String = "Jpn"
    Public Const Eng_Language As String = "Eng"
    Public Const Language As String = Jpn_Language
    Public Const UnitMax As Integer = 1
    ''' <summary>
    ''' Matched as a substring of each WMI "Name" value; its 67 characters also set where
    ''' InitializeForm starts searching for the port name.
    ''' </summary>
    Public Const ComName As String = "NOVA electronics MD Series USB to RS232C Converter Virtual COM Port"
    Public Const CmdXAxis As String = "X" 'Ｘ軸コマンド
    Public Const CmdYAxis As String = "Y" 'Ｙ軸コマンド
    ''' <summary>
    ''' Thousands-separator format used both for display and for the text the SLP boxes are
    ''' rewritten to, so every parse strips commas first.
    ''' </summary>
    Public Const FormattingConst As String = "#,0"
#End Region

#Region "変数宣言 "

    Public Shared gApplicationNameShort As String = "MD5130D AP Sample A"
    ''' <summary>
    ''' Set by the form on closing to ask the receive loop to stop; the loop clears it again on each
    ''' exit path, so a later loop starts with it False.
    ''' </summary>
    Private _ThreadEnd As Boolean = False
    Public Property ThreadEnd() As Boolean
        Get
            Return _ThreadEnd
        End Get

        Set(ByVal ParamData As Boolean)
            _ThreadEnd = ParamData
        End Set
    End Property

#End Region

#Region "コマンド格納変数"
    ''----------
    '' デバイス
    '' 動作系
    '' x:: X軸
    '' y:: Y軸
    ''----------
    Public Const CmdCommSLP As String = "SLP" '論理位置命令
    ''' <summary>
    ''' Also the header that Dev1_AnalyzeReceivedCommand matches against the first three characters
    ''' of a reply.
    ''' </summary>
    Public Const CmdCommRLP As String = "RLP" '指令位置読取命令
    ''' <summary>
    ''' Prefix of the full write command; Btn_Wrt_SLP_Click appends the X value, ",Y " and the Y
    ''' value.
    ''' </summary>
    Public Const CmdMsgSLP As String = "SLP X " '論理位置命令
    Public Const CmdMsgRLP As String = "RLP"

#End Region

#Region "MgmrAP構造体 "

    Structure UnitStructure
        Dim ComNo As String   '使用するCOM番号
        Dim DriveStatus As Boolean  '駆動系状態　False:停止中　True:動作中
        ''' <summary>
        ''' Created in InitializeForm only for units whose port name was found; otherwise it stays
        ''' Nothing, which the button handlers check before sending.
        ''' </summary>
        Dim gSerialPort As SerialPort '読出し、書込み専用ポート
    End Structure


#Region "構造体変数 "

    ''' <summary>
    ''' Units are addressed from index 1; declaring the array with UnitMax as upper bound gives
    ''' indices 0 and 1, and slot 0 is left unused.
    ''' </summary>
    Public gUnit(UnitMax) As UnitStructure
    ''' <summary>
    ''' Holds the collection from MD5130D_ComPort.GetComNames, each item read for its "Name"
    ''' property.
    ''' </summary>
    Public gPrcSrc As ManagementObjectCollection

#End Region


#End Region

#Region "MgmrAP関数"
    ''' <summary>
    ''' Used with Invoke so the SLP reply handler runs on the UI thread, where it may change control
    ''' state.
    ''' </summary>
    Private Delegate Sub Delegate_CtrlCMD(ByVal Data As String)

#Region "デバイス１操作系関数"
    ':::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::

    Private Sub SLP_LogicalPosition_Set(ByVal Data As String)
        ' Handles an SLP reply on the UI thread. The axis letter at position 5 of the reply
        ' chooses which text box to re-enable. It is re-enabled on both normal and error codes, so
        ' only the log tells them apart. A reply naming neither axis leaves both boxes disabled.
        Dim RespCode As String
        Dim Unit As Integer = 1
        Try
            '軸移動開始よみだしスレッド処理
            '' 応答コード (0:正常終了)
            ''  成功の場合
            ''  失敗の場合 1001:駆動できない
            ''  NGの場合 9999（未定義の命令です。）

            If MD5130D_VbStrings.Mid(Data, 5, 1) = CmdXAxis Then
                ''００：正常終了
                RespCode = MD5130D_VbStrings.Right(Data, 2)
                If RespCode = "00" Then
                    Me.Txt_SLP_PositionX.Enabled = True
                    Console.WriteLine("正常応答が返ってきた。:" & Data)
                Else
                    Me.Txt_SLP_PositionX.Enabled = True
                    Console.WriteLine("エラー応答が返ってきた。:" & Data)
                End If
            ElseIf MD5130D_VbStrings.Mid(Data, 5, 1) = CmdYAxis Then
                ''００：正常終了
                RespCode = MD5130D_VbStrings.Right(Data, 2)
                If RespCode = "00" Then
                    Me.Txt_SLP_PositionY.Enabled = True
                    Console.WriteLine("正常応答が返ってきた。:" & Data)
                Else
                    Me.Txt_SLP_PositionY.Enabled = True
                    Console.WriteLine("エラー応答が返ってきた。:" & Data)
                End If
            Else
                Console.WriteLine("SLP応答異状:" & Data)
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

#End Region

#Region "デバイス１操作系関数"
    ':::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::
    Private Delegate Sub Delegate_DispRLP(ByVal Data As String)

    ''' <summary>
    ''' Parses an RLP reply into the two position labels. For "RLP X 100,Y 200", pX is 4 and ix is
    ''' the comma at 9, so Substring(6, 3) gives 100; pY is 10, so Substring(12) gives 200. The
    ''' first "X" and "Y" anywhere in the string are used. If either letter is missing the labels
    ''' keep their old text; a missing comma or non-numeric text throws and is only logged.
    ''' </summary>
    Private Sub RLP_LogicalPosition_Get(ByVal Data As String)
        '' 応答コード (0:正常終了)
        ''現在位置
        Dim ix As Integer
        Dim Val1 As Long = 0
        Dim Val2 As Long = 0
        Try
            Dim pX As Integer = Data.IndexOf(CmdXAxis, 0)
            ix = Data.IndexOf(",", pX + 2)
            Dim pY As Integer = Data.IndexOf(CmdYAxis, 0)
            Val1 = 0
            Val2 = 0
            If pX <> -1 And pY <> -1 Then
                Val1 = Long.Parse(Data.Substring(pX + 2, ix - (pX + 2)))
                Val2 = Long.Parse(Data.Substring(pY + 2))
                Lab_RLP_PositionX.Text = Val1.ToString(FormattingConst)
                Lab_RLP_PositionY.Text = Val2.ToString(FormattingConst)
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & MethodBase.GetCurrentMethod().Name)
        End Try

    End Sub

    ''' <summary>
    ''' Runs on the receive thread and routes a reply by header through a synchronous Invoke, so the
    ''' read loop waits until the UI has handled it. Headers other than RLP and SLP are dropped
    ''' silently.
    ''' </summary>
    Private Sub Dev1_AnalyzeReceivedCommand(ByVal Command As String)

        Dim i As Integer
        Dim CommName As String
        Try

            i = 1 '１軸目

            '受信データ解釈:ヘッダで実施
            '1:3 の３文字はヘッダ
            CommName = MD5130D_VbStrings.Mid(Command, 1, 3)
            Select Case CommName
                Case CmdCommRLP : Me.Invoke(New Delegate_DispRLP(AddressOf RLP_LogicalPosition_Get), Command)
                Case CmdCommSLP : Me.Invoke(New Delegate_CtrlCMD(AddressOf SLP_LogicalPosition_Set), Command)
            End Select
        Catch syserror As UnauthorizedAccessException  'マルチスレッドでポートにアクセスすると発生
            Console.WriteLine(syserror.Message & " " & Me.GetType().Name & "::" & MethodBase.GetCurrentMethod().Name)
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

#End Region
#End Region

#Region "初期化関数"
    ':::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::
    Private Sub InitializeForm()
        ' Called once on form load. Clears every unit's port name, then scans the WMI results for
        ' names containing ComName and assigns matches to units in order until UnitMax is reached.
        ' Then it opens each unit that got a name. A unit whose open fails keeps its SerialPort
        ' object, so the button handlers see IsOpen False and do nothing.
        Dim p As New MD5130D_ComPort
        Dim prc As ManagementObject
        Dim name As String
        Dim ix, i As Integer
        Dim npos As Integer
        Dim ComNo As String = ""

        Try
            'PortNo
            ix = 1
            Do
                gUnit(ix).ComNo = ""
                ix = ix + 1
            Loop Until ix > UnitMax
            ' Cleared before any port opens so a newly started receive loop is not told to stop at
            ' once.
            Me.ThreadEnd = False

            gPrcSrc = MD5130D_ComPort.GetComNames()
            i = 1
            For Each prc In gPrcSrc

                name = prc.Item("Name").ToString
                npos = name.IndexOf(ComName)
                ' The search for "COM" starts at index 68, past the 67 characters of ComName. So
                ' when the name begins with ComName, the "COM" inside "Virtual COM Port" is
                ' skipped and the port name after it is taken instead.
                If npos > -1 Then
                    '名前からＩＤを取得する。
                    ComNo = MD5130D_VbStrings.Mid(MD5130D_VbStrings.Mid(name, 1, name.Length - 1), name.IndexOf("COM", 68) + 1)
                    gUnit(i).ComNo = ComNo
                    gUnit(i).gSerialPort = New SerialPort(ComNo)  ' メモリ確保処理。　型名に NEW つける
                    ' Only unit 1 gets the receive handler, matching StartOnDataReceivedDev1,
                    ' which looks up unit 1 alone.
                    If i = 1 Then '最初はデバイス１対象
                        AddHandler gUnit(i).gSerialPort.DataReceived, AddressOf StartOnDataReceivedDev1
                    End If

                    i = i + 1
                    If i > UnitMax Then
                        Exit For
                    End If
                End If
            Next
            ''---------------------
            ''デバイス１処理
            ''-------------------
            For i = 1 To UnitMax
                ' Units with no matched port are skipped; their gSerialPort stays Nothing.
                If gUnit(i).ComNo = "" Then
                Else
                    If p.ConnectOpen(gUnit(i).gSerialPort, gUnit(i).ComNo) = False Then
                        Console.WriteLine("ConnectOpen 失敗::" & gUnit(i).ComNo)
                    Else
                        Console.WriteLine("ConnectOpen 成功::" & gUnit(i).ComNo)
                    End If
                End If
            Next

        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & MethodBase.GetCurrentMethod().Name)
        End Try


    End Sub


#End Region

#Region "イベント処理"
    ''-------------------------------
    ''デバイス１操作Port受信処理 データ監視：マルチスレッド起動
    ''-------------------------------
    Private Sub StartOnDataReceivedDev1(ByVal sender As System.Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs)
        ' DataReceived handler that becomes a long-running read loop on the event's thread. It
        ' confirms the sender is unit 1's port, then detaches itself so further DataReceived
        ' events cannot start a second loop on the same port. It ends when the port closes or
        ' ThreadEnd is set. An exception instead re-attaches the handler if the port is still
        ' open, so the next arriving data restarts reading.
        Dim msg As String
        Dim ErrMsg As String
        Dim i As Integer = 0
        Dim com As System.IO.Ports.SerialPort
        Dim n As Integer
        Dim handlerRemoved As Boolean = False
        Try
            com = CType(sender, System.IO.Ports.SerialPort)
            i = 1  '１軸目
            Do
                ' Only index 1 is checked; any other sender logs an error and returns before the
                ' handler is removed.
                If gUnit(i).ComNo = com.PortName Then
                    Console.WriteLine("Dev1 DataReceived " & i.ToString & ":" & gUnit(i).ComNo)
                    Exit Do
                Else
                    If i = 1 Then
                        Console.WriteLine(" Dev1 Port COM該当無しエラー")
                        Exit Sub
                    End If
                End If
                i = i + 1
            Loop Until i > 1

            RemoveHandler gUnit(i).gSerialPort.DataReceived, AddressOf StartOnDataReceivedDev1 '受信時にイベントが発生しなくなる。
            handlerRemoved = True

            ' Both stop conditions are checked once per pass, so closing the port or setting
            ' ThreadEnd takes effect after at most one sleep or one read.
            Do
                If gUnit(i).gSerialPort.IsOpen = False Then
                    Me.ThreadEnd = False
                    Exit Sub
                End If
                If Me.ThreadEnd = True Then
                    Me.ThreadEnd = False
                    Exit Sub
                End If
                n = com.BytesToRead
                If n = 0 Then
                    ' With no bytes waiting, the 1 ms sleep keeps the poll from spinning at full
                    ' CPU.
                    Thread.Sleep(1)
                    Application.DoEvents()
                Else
                    ' ReadTo returns the text before the NUL and consumes the NUL, so each reply
                    ' reaches the parser without its terminator; it blocks until a NUL arrives or
                    ' the port's read timeout occurs.
                    msg = com.ReadTo(vbNullChar)
                    Dev1_AnalyzeReceivedCommand(msg)
                End If
            Loop

        Catch ex As UnauthorizedAccessException
            ErrMsg = ex.Message & " " & Me.GetType().Name & "::" & MethodBase.GetCurrentMethod().Name
            Console.WriteLine(ErrMsg)
            Me.ThreadEnd = False
            If handlerRemoved AndAlso gUnit(i).gSerialPort.IsOpen Then AddHandler gUnit(i).gSerialPort.DataReceived, AddressOf StartOnDataReceivedDev1
        Catch ex As Exception
            ErrMsg = ex.Message & " " & Me.GetType().Name & "::" & MethodBase.GetCurrentMethod().Name
            Console.WriteLine(ErrMsg)
            Me.ThreadEnd = False
            If handlerRemoved AndAlso gUnit(i).gSerialPort.IsOpen Then AddHandler gUnit(i).gSerialPort.DataReceived, AddressOf StartOnDataReceivedDev1
        End Try
    End Sub


#Region "デバイス１操作系イベント処理"
    ''-------------------------------
    ''デバイス１操作処理　ボタン操作
    ''-------------------------------
    Private Sub Btn_Read_RLP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Read_RLP.Click

        ' Sends the bare RLP command to unit 1 and returns. The positions arrive later through the
        ' receive loop and RLP_LogicalPosition_Get. Nothing is sent if the port was never created
        ' or is not open.
        Dim g As New MD5130D_ComPort
        Dim Unit As Integer = 1

        If gUnit(Unit).gSerialPort Is Nothing Then
            Exit Sub
        End If
        If gUnit(Unit).gSerialPort.IsOpen = False Then
            Exit Sub
        End If

        Try
            g.SendCommand(gUnit(Unit).gSerialPort, CmdCommRLP)
            Exit Try
        Catch syserror As UnauthorizedAccessException
            Console.WriteLine(syserror.Message & " " & Me.GetType().Name & "::" & MethodBase.GetCurrentMethod().Name)
            MessageBox.Show(syserror.Message & vbCrLf & Me.GetType().Name & "::" & MethodBase.GetCurrentMethod().Name, "MD5130D AP Sample A", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & MethodBase.GetCurrentMethod().Name)
            MessageBox.Show(ex.Message & vbCrLf & Me.GetType().Name & "::" & MethodBase.GetCurrentMethod().Name, "MD5130D AP Sample A", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''-------------------------------
    ''デバイス１操作処理　ボタン操作
    ''-------------------------------
    Private Sub Btn_Wrt_SLP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Wrt_SLP.Click
        ' Sends an SLP command with both positions to unit 1. For X "1,500" and Y "-20" the
        ' command is "SLP X 1500,Y -20", and the boxes are then rewritten as "1,500" and "-20".
        ' Both boxes stay disabled until the SLP reply re-enables the axis it names.
        Dim Command As String
        Dim g As New MD5130D_ComPort
        Dim Datax1 As Long = 0
        Dim Datay1 As Long = 0
        Dim Unit As Integer = 1

        ''ボタン　書込み
        ''設定してある値で移動開始
        ''書込みが終わるまでグレーアウトする。
        If Me.Txt_SLP_PositionX.Text = "" Then
            ' Only X is checked for empty; an empty Y fails in Long.Parse below and is reported by
            ' the catch block.
            Exit Sub
        End If
        If gUnit(Unit).gSerialPort Is Nothing Then
            Exit Sub
        End If
        If gUnit(Unit).gSerialPort.IsOpen = False Then
            Exit Sub
        End If

        '次の設定を入れる
        '１　対象軸
        '１　ｘ (0 to 999999999999)0 ～ 9999999999999

        Try
            ' Parsing comes before disabling, so invalid text throws while the boxes are still
            ' enabled; the command itself is built from the comma-stripped text, not from these
            ' parsed values.
            Datax1 = Long.Parse(Me.Txt_SLP_PositionX.Text.Replace(",", ""))
            Datay1 = Long.Parse(Me.Txt_SLP_PositionY.Text.Replace(",", ""))
            Me.Txt_SLP_PositionX.Enabled = False  'スレッドで応答あるまで使用禁止
            Me.Txt_SLP_PositionY.Enabled = False  'スレッドで応答あるまで使用禁止
            Command = CmdMsgSLP & Me.Txt_SLP_PositionX.Text.Replace(",", "") & ",Y " & Me.Txt_SLP_PositionY.Text.Replace(",", "") ''送信文字列編集
            g.SendCommand(gUnit(Unit).gSerialPort, Command)

            Me.Txt_SLP_PositionX.Text = Datax1.ToString(FormattingConst)
            Me.Txt_SLP_PositionY.Text = Datay1.ToString(FormattingConst)
            Exit Try
        Catch syserror As UnauthorizedAccessException
            ' A failed send re-enables both boxes here, since no reply will arrive to do it.
            Me.Txt_SLP_PositionX.Enabled = True
            Me.Txt_SLP_PositionY.Enabled = True
            Console.WriteLine(syserror.Message & " " & Me.GetType().Name & "::" & MethodBase.GetCurrentMethod().Name)
            MessageBox.Show(syserror.Message & vbCrLf & Me.GetType().Name & "::" & MethodBase.GetCurrentMethod().Name, "MD5130D AP Sample A", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Catch ex As Exception
            Me.Txt_SLP_PositionX.Enabled = True
            Me.Txt_SLP_PositionY.Enabled = True
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & MethodBase.GetCurrentMethod().Name)
            MessageBox.Show(ex.Message & vbCrLf & Me.GetType().Name & "::" & MethodBase.GetCurrentMethod().Name, "MD5130D AP Sample A", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region  'デバイス１操作系イベント処理

#Region "Form処理イベント処理 "

    Private Sub MD5230D_AP_Sample_main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InitializeForm()

    End Sub

#End Region

#Region "Form処理イベント処理:FormClosing"

    ''-------------------------------
    ''FORM終了時処理
    ''-------------------------------
    Private Sub MD5230D_AP_Sample_main_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Stops the receive loop before closing ports: setting ThreadEnd and waiting 100 ms gives
        ' the loop time to see the flag. Closing the port afterwards also ends the loop through
        ' its IsOpen check if it missed the flag.
        Dim ix As Integer
        Dim ErrMsg As String

        Try
            ''ポートクローズ
            If Me.ThreadEnd = False Then
                Me.ThreadEnd = True
                Thread.Sleep(100)
            End If

            '全ユニット別処理
            For ix = 1 To UnitMax
                If gUnit(ix).gSerialPort Is Nothing Then
                Else
                    'クローズ処理
                    gUnit(ix).gSerialPort.Close()
                End If
            Next
            Exit Try
        Catch ex As Exception
            ErrMsg = ex.Message & " " & Me.GetType().Name & "::" & MethodBase.GetCurrentMethod().Name
            Console.WriteLine(ErrMsg)
        End Try
    End Sub

    'フォームを閉じた時に呼ばれる関数
    Private Sub MD5230D_AP_Sample_main_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Dim ErrMsg As String
        Try
            ' Closing the main form ends the whole application, including any other open forms.
            Application.Exit()
            Exit Try
        Catch ex As Exception
            ErrMsg = ex.Message & " " & Me.GetType().Name & "::" & MethodBase.GetCurrentMethod().Name
            Console.WriteLine(ErrMsg)
        End Try
    End Sub
#End Region

#End Region


End Class
