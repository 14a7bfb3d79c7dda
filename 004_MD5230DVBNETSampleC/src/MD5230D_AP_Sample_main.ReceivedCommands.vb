' Connects the form to MD5230D units found on COM ports and keeps one unit's display refreshed
' from that unit's replies. InitializeForm resets the shared gUnit table, takes matching ports
' from the management query, opens them, sends a version request and starts Timer_Screen_No_1 for
' unit 1. Each tick sends a batch of status queries on unit 1's port. The replies raise the port's
' DataReceived event, where StartOnDataReceivedDev1 runs a read loop that splits the stream at NUL
' characters. Dev1_AnalyzeReceivedCommand routes each reply by its first three characters through
' Me.Invoke to UI-thread handlers, which parse fields into labels and gUnit(1).
Option Explicit On
Imports System.Windows.Forms
Imports System.Management
Imports System.IO.Ports


Partial Public Class MD5230D_AP_Sample_main
    Inherits System.Windows.Forms.Form

    '/*------------------------------------------------------------------*/
    '/*	      	定   数                                 　              */
    '/*------------------------------------------------------------------*/
    '指令関係
    '送信文字列定数(確認用)
    '/*------------------------------------------------------------------*/
    '/*	      	変　数												        */
    '/*------------------------------------------------------------------*/


    '/*------------------------------------------------------------------*/
    '/*	      	初期処理								　		        */
    '/*------------------------------------------------------------------*/
    Private Sub InitializeForm()

        ' MyCom is only a helper for opening and sending; each SerialPort object is kept in gUnit
        ' and outlives this method.
        Dim MyCom As New MD5130D_ComPort
        Dim Cnt As Integer = 0
        Dim WorkCom As String = ""

        Try

            'エラー文字列テーブル作成
            Call Command_Response_ErrorMessageTable_Creation()


            ' Every slot 1..UnitMax is reset, so a slot that no port fills keeps an empty ComNo
            ' and is skipped by the open loop below.
            For Cnt = 1 To UnitMax
                gUnit(Cnt).Id = ""
                gUnit(Cnt).UnitName = ""
                gUnit(Cnt).ComNo = ""

                gUnit(Cnt).SpeedEditFlag = False



                gUnit(Cnt).MotorFreeActive = False
            Next

            ' ThreadEnd is the stop flag that the receive loop polls; it starts False so the first
            ' loop is not ended at once.
            ThreadEnd = False


            'MD5230Dの入っているCOMポートを取り出し、Classを生成 
            gPrcSrc = MD5130D_ComPort.GetComNames()

            Cnt = 1

            ' Slots are filled in enumeration order starting at 1, taking only names that contain
            ' ComName and at most UnitMax of them.
            For Each Process As ManagementObject In gPrcSrc


                '指定したCOMポートがもしMD5230Dであった場合、
                If Process("Name").ToString.IndexOf(ComName) > -1 Then

                    'COM名を取得
                    WorkCom = MD5130D_VbStrings.Mid(Process("Name").ToString, 1, Process("Name").ToString.Length - 1)
                    ' The line above drops the last character of the name; this line searches the
                    ' untrimmed name for "COM" from index 68 and adds 1 to turn that zero-based
                    ' index into a one-based start for Mid. A name shorter than 68 characters
                    ' makes IndexOf throw, and the outer Catch then logs it and ends the whole
                    ' initialization.
                    WorkCom = MD5130D_VbStrings.Mid(WorkCom, Process("Name").ToString.IndexOf("COM", 68) + 1)  '文字列からCOMxx部分を取り出し

                    'ユニットのCOM番号設定
                    gUnit(Cnt).ComNo = WorkCom
                    ' The port object is only created here and is opened in the second loop, so a
                    ' port that later fails to open still holds its slot and keeps its ComNo.
                    gUnit(Cnt).gSerialPort = New SerialPort(WorkCom)

                    ' Only the first slot gets a receive handler, so replies from any other unit
                    ' are never read by this form.
                    If ((Cnt = 1)) Then
                        AddHandler gUnit(Cnt).gSerialPort.DataReceived, AddressOf StartOnDataReceivedDev1
                    End If

                    Cnt = Cnt + 1
                    If (Cnt > UnitMax) Then Exit For
                End If

            Next

            ' Opening runs after discovery, so a failure on one port is logged and the loop moves
            ' on to the next slot.
            For Cnt = 1 To UnitMax

                If gUnit(Cnt).ComNo <> "" Then

                    If (MyCom.ConnectOpen(gUnit(Cnt).gSerialPort, (gUnit(Cnt).ComNo)) = False) Then
                        System.Console.WriteLine("ConnectOpen 失敗::" & gUnit(Cnt).ComNo)
                    Else
                        System.Console.WriteLine("ConnectOpen 成功::" & gUnit(Cnt).ComNo)
                        ' The RVR reply is parsed into Id, Axis, Version and UnitName;
                        ' DispUnitName_Screen_No1 then rejects the unit unless Axis is "2".
                        MyCom.SendCommand(gUnit(Cnt).gSerialPort, "RVR")
                        Call Timer_Start(Cnt)

                    End If

                End If

            Next

        Catch ex As Exception
            System.Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    ''' <summary>
    ''' Only unit number 1 has a polling timer; any other number returns without effect.
    ''' </summary>
    Private Sub Timer_Start(ByVal UnitTbNo As Integer)

        Try

            If UnitTbNo = 1 Then
                Timer_Screen_No_1.Enabled = True
                Exit Sub
            End If

        Catch ex As System.Exception
            System.Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    Private Sub TS_MenuItem_File_Exit_Click(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) Handles TS_MenuItem_File_Exit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Keeps one version window: a new one is built only when none exists or the previous one has
    ''' been disposed; otherwise the open one is given focus.
    ''' </summary>
    Private Sub SampleA_TsmiVersion_Click(sender As Object, e As System.EventArgs) Handles SampleA_TsmiVersion.Click
        Try
            If (mFrmVersion Is Nothing) OrElse (mFrmVersion.IsDisposed = True) Then
                mFrmVersion = New MD5130D_Version_Information()
                mFrmVersion.Show()
            Else
                mFrmVersion.Focus()
            End If
        Catch ex As Exception
            System.Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
            System.Windows.Forms.MessageBox.Show(ex.Message & "" & Chr(&HD) & Chr(&HA) & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name, _
                                                    gApplicationNameShort, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Runs on the serial port's event thread, not the UI thread. The first DataReceived event
    ''' becomes a long-lived read loop, which lasts until the port closes or ThreadEnd is set.
    ''' </summary>
    Private Sub StartOnDataReceivedDev1(ByVal sender As Object, ByVal e As SerialDataReceivedEventArgs)

        Dim Command As String

        Dim CurrentSerialPort As SerialPort
        Dim dlen As Integer
        ' Replies are split at a NUL character. ReadTo removes it from the buffer, so each Command
        ' holds one reply without the terminator.
        Const Termination As String = Chr(0)
        Dim ID As Integer
        Dim handlerRemoved As Boolean = False

        Try


            CurrentSerialPort = DirectCast(sender, SerialPort)

            ' The Else branch exits when slot 1 does not match, so the search never reaches slot
            ' 2. Past this loop ID is always 1, and data on any other port only logs an error.
            For ID = 1 To UnitMax
                If gUnit(ID).ComNo = CurrentSerialPort.PortName Then
                    System.Console.WriteLine("Dev1 DataReceived " & ID.ToString & ":" & gUnit(ID).ComNo)
                    ThreadEnd = False
                    Exit For
                Else
                    If ID = 1 Then
                        System.Console.WriteLine(" Dev1 Port COM該当無しエラー")
                        ThreadEnd = False
                        Exit Sub
                    End If
                End If
            Next

            ' Detaching the handler stops later DataReceived events from starting a second reader
            ' loop on the same port. An exception with the port still open attaches it again.
            RemoveHandler gUnit(ID).gSerialPort.DataReceived, AddressOf StartOnDataReceivedDev1
            handlerRemoved = True

            ' The normal exits (port closed or ThreadEnd set) leave the handler detached, so
            ' nothing reads this port again until the handler is attached anew.
            Do

                If gUnit(ID).gSerialPort.IsOpen = False Then
                    ThreadEnd = False
                    Exit Do
                End If

                ' ThreadEnd is cleared on the way out so that the next loop started for this port
                ' does not stop immediately.
                If ThreadEnd Then
                    ThreadEnd = False
                    Exit Do
                End If

                dlen = CurrentSerialPort.BytesToRead

                ' When no bytes are waiting, the loop sleeps 1 ms and pumps messages instead of
                ' spinning at full speed.
                If dlen = 0 Then
                    System.Threading.Thread.Sleep(1)
                    System.Windows.Forms.Application.DoEvents()
                Else
                    ' ReadTo blocks until a NUL arrives or the port's ReadTimeout runs out; a
                    ' timeout throws into the general Catch below.
                    Command = CurrentSerialPort.ReadTo(Termination)


                    ' Dispatch is synchronous: the next reply is not read until the handler called
                    ' through Me.Invoke has finished on the UI thread.
                    Call Dev1_AnalyzeReceivedCommand(Command)

                End If


            Loop

        Catch ex As System.UnauthorizedAccessException
            System.Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
            ' The handler is attached again only if it was removed and the port is still open. The
            ' next DataReceived event then restarts the loop; a closed port stays without a
            ' handler.
            If handlerRemoved AndAlso gUnit(ID).gSerialPort.IsOpen Then AddHandler gUnit(ID).gSerialPort.DataReceived, AddressOf StartOnDataReceivedDev1

            Exit Sub

        Catch ex As Exception
            System.Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
            ' Same recovery for any other failure, such as a read timeout.
            If handlerRemoved AndAlso gUnit(ID).gSerialPort.IsOpen Then AddHandler gUnit(ID).gSerialPort.DataReceived, AddressOf StartOnDataReceivedDev1

        End Try
    End Sub

    ''' <summary>
    ''' Every tick sends the same batch to unit 1 only. Replies are not awaited here; they come back
    ''' through the read loop, where their three-letter code picks the handler.
    ''' </summary>
    Private Sub Timer_Screen_No_1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_Screen_No_1.Tick
        Dim MyCom As New MD5130D_ComPort

        Try
            Dim ID As Integer = 1

            '設定スピードの取得
            MyCom.SendCommand_Screen_No_1(gUnit(ID).gSerialPort, "SPG")

            MyCom.SendCommand_Screen_No_1(gUnit(ID).gSerialPort, "RLP")        '現在の論理座標値
            MyCom.SendCommand_Screen_No_1(gUnit(ID).gSerialPort, "RRP")        '現在の実位置座標値

            MyCom.SendCommand_Screen_No_1(gUnit(ID).gSerialPort, "RDR")        '駆動状態は取得

            MyCom.SendCommand_Screen_No_1(gUnit(ID).gSerialPort, CmdMsgRDT)        '目標位置・速度

            ' The X and Y set speeds are requested separately, and RSD_ShowLogicalPosition treats
            ' each reply as carrying one axis.
            MyCom.SendCommand_Screen_No_1(gUnit(ID).gSerialPort, CmdMsgRSDX)        '設定スピードを確認用に取得
            MyCom.SendCommand_Screen_No_1(gUnit(ID).gSerialPort, CmdMsgRSDY)

            MyCom.SendCommand_Screen_No_1(gUnit(ID).gSerialPort, "RIN")

        Catch ex As System.UnauthorizedAccessException
            ' An access failure on the port stops polling, so the error box appears once rather
            ' than on every tick.
            Timer_Screen_No_1.Enabled = False
            System.Windows.Forms.MessageBox.Show(ex.Message & Chr(&HD) & Chr(&HA) & Me.GetType.Name, "MD5130D", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        Catch ex As Exception
            System.Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Every reply is credited to unit 1. A code that matches no Case is dropped without notice.
    ''' Me.Invoke moves each handler onto the UI thread because this method is called from the
    ''' serial port's thread.
    ''' </summary>
    Private Sub Dev1_AnalyzeReceivedCommand(ByVal Command As String)

        Dim ID As Integer
        Dim CtrlCmd As String

        Try

            ID = 1

            CtrlCmd = MD5130D_VbStrings.Mid(Command, 1, 3)

            Select Case CtrlCmd
                Case "RVR"
                    ' The fields sit at fixed offsets: characters 4–5 hold Id, 7 holds Axis, 9–18
                    ' hold Version and 20 onward hold the unit name, while 3, 6, 8 and 19 are
                    ' skipped. A reply shorter than 20 characters throws partway through and is
                    ' logged, which can leave the fields partly set.
                    gUnit(ID).Id = Command.Substring(4, 2)
                    gUnit(ID).Axis = Command.Substring(7, 1)
                    gUnit(ID).Version = Command.Substring(9, 10)
                    gUnit(ID).UnitName = Command.Substring(20)
                    ' DispUnitName_Screen_No1 reads gUnit(1) instead of taking arguments, so the
                    ' fields must be stored before this call.
                    Me.Invoke(New Delegate_Dev1DispUnitName(AddressOf DispUnitName_Screen_No1))
                Case ("SPG")
                    Me.Invoke(New Delegate_DispSPG(AddressOf SPG_ShowDriveSpeed_Screen_No1), Command)
                Case ("RLP")
                    Me.Invoke(New Delegate_DispRLP(AddressOf RLP_ShowLogicalPosition_Screen_No1), Command)
                Case ("RRP")
                    Me.Invoke(New Delegate_DispRRP(AddressOf RRP_ShowLogicalPosition_Screen_No1), Command)
                Case (CmdCommRSD)
                    Me.Invoke(New Delegate_DispRSD(AddressOf RSD_ShowLogicalPosition), Command)
                Case ("RDR")
                    Me.Invoke(New Delegate_DispRDR(AddressOf RDR_DriveStatus), Command)        'ドライブステータス
                Case (CmdCommRDT)
                    Me.Invoke(New Delegate_DispRDT(AddressOf RDT_DriveStatus), Command)        'ドライブステータス 
                Case (CmdCommABS)
                    Me.Invoke(New Delegate_CtrlCMD(AddressOf ABS_DriveStatus), Command)        'ドライブステータス 
                Case (CmdCommINC)
                    Me.Invoke(New Delegate_CtrlCMD(AddressOf INC_DriveStatus), Command)        'ドライブステータス 
                Case (CmdCommSST)
                    Me.Invoke(New Delegate_CtrlCMD(AddressOf SST_DriveStatus), Command)        'ドライブステータス 
                Case (CmdCommSAP)
                    Me.Invoke(New Delegate_CtrlCMD(AddressOf SAP_DriveStatus), Command)        'ドライブステータス 
                Case (CmdCommCNT)
                    Me.Invoke(New Delegate_CtrlCMD(AddressOf CNT_DriveStatus), Command)        'ドライブステータス 
                Case (CmdCommSPD)
                    Me.Invoke(New Delegate_CtrlCMD(AddressOf SPD_DriveStatus), Command)        'ドライブステータス 
                Case (CmdCommEEV)
                    Me.Invoke(New Delegate_CtrlCMD(AddressOf EEV_DriveStatus_Screen_No1), Command)        'ドライブステータス 
                Case (CmdCommHOM)
                    Me.Invoke(New Delegate_CtrlCMD(AddressOf HOM_DriveStatus), Command)        'ドライブステータス 
                Case ("RST")
                    Me.Invoke(New Delegate_CtrlCMD(AddressOf RST_DriveStatus), Command)        'ドライブステータス 
                Case (CmdCommHOF)
                    ' HOF and HON replies share one handler.
                    Me.Invoke(New Delegate_CtrlCMD(AddressOf HOF_HON_DriveStatus), Command)        'ドライブステータス 
                Case (CmdCommHON)
                    Me.Invoke(New Delegate_CtrlCMD(AddressOf HOF_HON_DriveStatus), Command)        'ドライブステータス 
                Case ("RIN")
                    Me.Invoke(New Delegate_CtrlCMD(AddressOf RIN_InSignalStatus_Screen_No1), Command)
            End Select

        Catch ex As System.UnauthorizedAccessException
            System.Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)

        Catch ex As Exception
            System.Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)

        End Try
    End Sub

    ''' <summary>
    ''' Validates the unit after its RVR reply. A unit whose Axis is not "2" is dropped: polling
    ''' stops and Id and ComNo are cleared, so later entries to the receive handler find no slot for
    ''' the port. Nothing happens while Id is still unset.
    ''' </summary>
    Private Sub DispUnitName_Screen_No1()
        Dim Cnt As Integer

        Try

            Cnt = 1


            If gUnit(Cnt).Id <> "" Then

                If gUnit(Cnt).Axis <> "2" Then
                    Timer_Screen_No_1.Enabled = False
                    gUnit(Cnt).ComNo = ""
                    gUnit(Cnt).Id = ""

                    MessageBox.Show("MD5230Dの装置が見つかりませんでした。" & Chr(&HD) & Chr(&HA) & "MD5230D以外のモデルをはずしてください。", _
                              gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If

                ' For example, Id "01", UnitName "ABC" and ComNo "COM3" are shown as "01:ABC
                ' (COM3)".
                Display_UnitName.Text = gUnit(Cnt).Id & ":" & gUnit(Cnt).UnitName & " (" & gUnit(Cnt).ComNo & ")"

            End If

        Catch ex As Exception
            System.Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try

    End Sub

    ''' <summary>
    ''' Parses a two-axis reply. Each value starts two characters after its axis letter; X ends at
    ''' the first comma after that point, and Y runs to the end of the reply. For a reply such as
    ''' "SPG X=1500,Y=-20", XPosi is 4 and CmaPosi is 10, giving Substring(6, 4) = "1500"; YPosi is
    ''' 11, giving Substring(13) = "-20". A missing comma gives a negative length and a non-number
    ''' fails Long.Parse; both are caught and leave the labels unchanged.
    ''' </summary>
    Private Sub SPG_ShowDriveSpeed_Screen_No1(ByVal Data As String)
        Dim WorkX As Long = 0
        Dim WorkY As Long = 0


        Try
            Dim XPosi As Integer
            Dim CmaPosi As Integer
            Dim YPosi As Integer
            WorkX = 0
            WorkY = 0

            XPosi = Data.IndexOf("X", 0)
            CmaPosi = Data.IndexOf(",", XPosi + 2)
            YPosi = Data.IndexOf("Y", 0)

            ' Only a missing axis letter is screened out here; any other malformed reply is left
            ' to the Catch.
            If (XPosi <> -1) And (YPosi <> -1) Then
                WorkX = Long.Parse(Data.Substring(XPosi + 2, CmaPosi - (XPosi + 2)))
                WorkY = Long.Parse(Data.Substring(YPosi + 2))

                Lab_SPG_X.Text = WorkX.ToString(FormattingConst)
                Lab_SPG_Y.Text = WorkY.ToString(FormattingConst)
            End If

        Catch ex As Exception
            System.Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Same parsing as the SPG handler, written to the RLP labels.
    ''' </summary>
    Private Sub RLP_ShowLogicalPosition_Screen_No1(ByVal Data As String)
        Dim WorkX As Long = 0
        Dim WorkY As Long = 0

        Try
            Dim XPosi As Integer
            Dim CmaPosi As Integer
            Dim YPosi As Integer
            WorkX = 0
            WorkY = 0

            XPosi = Data.IndexOf("X", 0)
            CmaPosi = Data.IndexOf(",", XPosi + 2)
            YPosi = Data.IndexOf("Y", 0)

            If (XPosi <> -1) And (YPosi <> -1) Then

                WorkX = Long.Parse(Data.Substring(XPosi + 2, CmaPosi - (XPosi + 2)))
                WorkY = Long.Parse(Data.Substring(YPosi + 2))

                Lab_RLP_X.Text = WorkX.ToString(FormattingConst)
                Lab_RLP_Y.Text = WorkY.ToString(FormattingConst)

            End If


        Catch ex As Exception
            System.Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Same parsing again, written to the RRP labels.
    ''' </summary>
    Private Sub RRP_ShowLogicalPosition_Screen_No1(ByVal Data As String)
        Dim WorkX As Long = 0
        Dim WorkY As Long = 0


        Try
            Dim XPosi As Integer
            Dim CmaPosi As Integer
            Dim YPosi As Integer
            WorkX = 0
            WorkY = 0


            XPosi = Data.IndexOf("X", 0)
            CmaPosi = Data.IndexOf(",", XPosi + 2)
            YPosi = Data.IndexOf("Y", 0)

            If (XPosi <> -1) And (YPosi <> -1) Then

                WorkX = Long.Parse(Data.Substring(XPosi + 2, CmaPosi - (XPosi + 2)))
                WorkY = Long.Parse(Data.Substring(YPosi + 2))

                Lab_RRP_X.Text = WorkX.ToString(FormattingConst)
                Lab_RRP_Y.Text = WorkY.ToString(FormattingConst)


            End If


        Catch ex As Exception
            System.Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Each reply is read as one axis: the value is taken from character 6 onward whichever letter
    ''' is present. IsNumeric accepts text such as "1.5" that Long.Parse rejects; Long.Parse then
    ''' throws and the error is logged.
    ''' </summary>
    Private Sub RSD_ShowLogicalPosition(ByVal Data As String)
        Dim XPosition As Integer
        Dim YPosition As Integer
        Dim WorkX As Long
        Dim WorkY As Long

        Try
            WorkX = 0
            WorkY = 0


            XPosition = Data.IndexOf("X", 0)

            If XPosition <> -1 Then
                ' While the user is editing the X speed, the box is not overwritten by polling.
                ' This Exit Sub also skips the Y check below.
                If gUnit(1).SpeedEditFlag = True Then
                    Exit Sub
                End If

                If IsNumeric(Data.Substring(6)) = True Then
                    WorkX = Long.Parse(Data.Substring(6))
                    Txt_SPD_X.Text = WorkX.ToString
                    ' SettingSpeede keeps the last polled value as text, next to the value shown
                    ' in the box.
                    gUnit(1).SettingSpeede = WorkX.ToString
                Else
                    System.Console.WriteLine("設定スピード取得異常!!")
                End If

            End If

            YPosition = Data.IndexOf("Y", 0)
            If (YPosition <> -1) Then
                ' Same guard for the Y box, using its own edit flag.
                If gUnit(1).SpeedEditFlagY = True Then
                    Exit Sub
                End If

                If IsNumeric(Data.Substring(6)) = True Then
                    WorkY = Long.Parse(Data.Substring(6))
                    Txt_SPD_Y.Text = WorkY.ToString
                    gUnit(1).SettingSpeedeY = WorkY.ToString
                Else
                    System.Console.WriteLine("設定スピード取得異常!!")
                End If

            End If

        Catch ex As Exception
            System.Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    ''' <summary>
    ''' Uses one-based Mid positions: an "X" at position 5 selects the X status and a "Y" at
    ''' position 21 the Y status. A reply can therefore update one axis, both or neither.
    ''' </summary>
    Private Sub RDR_DriveStatus(ByVal Data As String)
        'RDR<CR>

        Try
            If MD5130D_VbStrings.Mid(Data, 5, 1) = "X" Then
                Call Show_Screen_DriveStatusX(Data)
            End If

            ' The Y block starts 16 characters after the X block.
            If MD5130D_VbStrings.Mid(Data, 21, 1) = "Y" Then
                Call Show_Screen_DriveStatusY(Data)
            End If

        Catch ex As Exception
            System.Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub
    ''' <summary>
    ''' The drive flag is the character two places after the axis letter, position 7 for X. "1"
    ''' means driving and anything else counts as stopped. gUnit(1).DriveStatus records the same
    ''' state, and exactly one of the red and gray indicators stays visible.
    ''' </summary>
    Private Sub Show_Screen_DriveStatusX(ByVal Data As String)

        Try
            If MD5130D_VbStrings.Mid(Data, 7, 1) = "1" Then
                gUnit(1).DriveStatus = True
                Lbl_DriveXRed.Visible = True
                Lbl_DriveXGray.Visible = False
            Else
                gUnit(1).DriveStatus = False
                Lbl_DriveXRed.Visible = False
                Lbl_DriveXGray.Visible = True
            End If
        Catch ex As System.UnauthorizedAccessException
            System.Windows.Forms.MessageBox.Show(ex.Message & Chr(&HD) & Chr(&HA) & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name, _
                                                    "MD5230D", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub

        Catch ex As Exception

            System.Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    ''' <summary>
    ''' Works the same way as the X method, reading position 23, two places after the "Y" at
    ''' position 21, and storing the result in DriveStatusY.
    ''' </summary>
    Private Sub Show_Screen_DriveStatusY(ByVal Data As String)

        Try
            If MD5130D_VbStrings.Mid(Data, 23, 1) = "1" Then
                gUnit(1).DriveStatusY = True
                Lbl_DriveYRed.Visible = True
                Lbl_DriveYGray.Visible = False
            Else
                gUnit(1).DriveStatusY = False
                Lbl_DriveYRed.Visible = False
                Lbl_DriveYGray.Visible = True
            End If
        Catch ex As System.UnauthorizedAccessException
            System.Windows.Forms.MessageBox.Show(ex.Message & Chr(&HD) & Chr(&HA) & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name, _
                                                    "MD5230D", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        Catch ex As Exception

            System.Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

End Class
