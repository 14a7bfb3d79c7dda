' Holds the controller's response-code and event-code message tables and the per-unit table, and
' handles startup, shutdown and menu events for the main form. On load, InitializeForm builds the
' message table and clears unit slots 1 to UnitMax. It then binds a SerialPort to each device
' whose name contains ComName, opens the ports, sends "RVR" and starts the screen timer for unit
' 1. Closing sets ThreadEnd, stops the timer, waits on the first unit's port until the receive
' side clears ThreadEnd, and then closes every port. ThreadEnd is the flag shared between this
' form and that reader.
Partial Public Class MD5130D_AP_Sample_main
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Has 51 slots (indexes 0 to 50), more than the 20 entries in each response-language table
    ''' below.
    ''' </summary>
    Public gCMDRespTbl(50) As CMD_RespStructure '応答ヘッダテーブル

    ''' <summary>
    ''' Japanese response messages keyed by a two-character hex code. "00" and "FF" carry no text,
    ''' and the last entry has an empty code and message. Entries are in the same order as the
    ''' English table, so one index means the same code in both.
    ''' </summary>
    Public gCMDRespTbl_Jap() As CMD_RespStructure = _
                                        {New CMD_RespStructure("00", ""),
                                         New CMD_RespStructure("01", "コマンドの実行に失敗しました。"),
                                         New CMD_RespStructure("02", "プログラム停止中です。"),
                                         New CMD_RespStructure("03", "動作要求拒否です。"),
                                         New CMD_RespStructure("04", "モータ回転中です。"),
                                         New CMD_RespStructure("05", "モータ停止待ちです。"),
                                         New CMD_RespStructure("06", "コマンドパラメータエラーです。"),
                                         New CMD_RespStructure("07", "モータ停止中です。"),
                                         New CMD_RespStructure("08", "プログラム実行中です。"),
                                         New CMD_RespStructure("09", "未定義コマンドエラーです。"),
                                         New CMD_RespStructure("0A", "EEPROM書込み失敗です。"),
                                         New CMD_RespStructure("0B", "EEPROM読込み失敗です。"),
                                         New CMD_RespStructure("0C", "登録該当プログラム無しです。"),
                                         New CMD_RespStructure("0D", "ACK応答無しです。"),
                                         New CMD_RespStructure("0E", "S字加減速モータ回転中でのスピード設定は出来ません。"),
                                         New CMD_RespStructure("0F", "モータ励磁オフです。"),
                                         New CMD_RespStructure("50", "脱調エラー発生中です。"),
                                         New CMD_RespStructure("51", "STOP信号入力中です。"),
                                         New CMD_RespStructure("FF", ""),
                                         New CMD_RespStructure("", "")
                                        }

    ''' <summary>
    ''' English counterpart of the Japanese response table. Entry i has the same code in both
    ''' tables; for example, index 10 is "0A", the EEPROM write error, in each.
    ''' </summary>
    Public gCMDRespTbl_Eng() As CMD_RespStructure = _
                                        {New CMD_RespStructure("00", ""),
                                         New CMD_RespStructure("01", "Command execution failed."),
                                         New CMD_RespStructure("02", "Command rejected for program stop."),
                                         New CMD_RespStructure("03", "Action request rejected."),
                                         New CMD_RespStructure("04", "Command rejected for stepper rotation."),
                                         New CMD_RespStructure("05", "Command rejected for await stepper stop."),
                                         New CMD_RespStructure("06", "Command parameter error."),
                                         New CMD_RespStructure("07", "Command rejected for stepper stop."),
                                         New CMD_RespStructure("08", "Command rejected for program execution."),
                                         New CMD_RespStructure("09", "Undefined command."),
                                         New CMD_RespStructure("0A", "EEPROM write error."),
                                         New CMD_RespStructure("0B", "EEPROM read error."),
                                         New CMD_RespStructure("0C", "Prgram not found."),
                                         New CMD_RespStructure("0D", "No ACK received."),
                                         New CMD_RespStructure("0E", "Speed setting disabled while S-curve acceleration and deceleration."),
                                         New CMD_RespStructure("0F", "Motor excitation off."),
                                         New CMD_RespStructure("50", "Step out error."),
                                         New CMD_RespStructure("51", "Under stop signal input."),
                                         New CMD_RespStructure("FF", ""),
                                         New CMD_RespStructure("", "")
                                        }

    ''' <summary>
    ''' Has 51 slots, more than the 32 entries in each event-language table below.
    ''' </summary>
    Public gEEVTbl(50) As CMD_RespStructure  'EEVテーブル

    ''' <summary>
    ''' Event codes run 10 to 28, then 30 to 35, then FF, with 29 to 2F absent. An entry's position
    ''' therefore can't be computed from its code: "28" is at index 24 and "30" is at index 25.
    ''' </summary>
    Public gEEVTbl_Jap() As CMD_RespStructure = _
                                        {New CMD_RespStructure("10", "脱調エラー発生"),
                                         New CMD_RespStructure("11", "指定位置通過待ち[WTP]中にモータ停止が発生又は、既にモータ停止状態"), 'Changed
                                         New CMD_RespStructure("12", "位置条件ジャンプ[PJP]でモータ停止中に本コマンドを実行した。"),
                                         New CMD_RespStructure("13", "STOP信号によるプログラム停止が発生"),
                                         New CMD_RespStructure("14", "モータ回転中"),
                                         New CMD_RespStructure("15", "装置内部で異常発生"),
                                         New CMD_RespStructure("16", "コマンドパラメータエラー"),
                                         New CMD_RespStructure("17", "モータ停止中"),
                                         New CMD_RespStructure("18", "[IJP,PJP,JMP,JSR]ジャンプ先ラベルエラー"),
                                         New CMD_RespStructure("19", "入力条件ジャンプ[IJP]未定義入力ポート番号エラー"),
                                         New CMD_RespStructure("1A", "EEPROM書込み失敗"),
                                         New CMD_RespStructure("1B", "EEPROM読込み失敗"),
                                         New CMD_RespStructure("1C", "[JSR,REP,RED]実行階層スタックオーバーフロー"),
                                         New CMD_RespStructure("1D", "モータ停止待ち"),
                                         New CMD_RespStructure("1E", ""),
                                         New CMD_RespStructure("1F", "プログラム実行ができません。"),
                                         New CMD_RespStructure("20", "＋方向ソフトウェアリミット発生"),
                                         New CMD_RespStructure("21", "－方向ソフトウェアリミット発生"),
                                         New CMD_RespStructure("22", "＋方向ハードウェアリミット発生"),
                                         New CMD_RespStructure("23", "－方向ハードウェアリミット発生"),
                                         New CMD_RespStructure("24", ""),
                                         New CMD_RespStructure("25", "EMG 緊急停止警報"),
                                         New CMD_RespStructure("26", "自動原点出し実行時異常"),
                                         New CMD_RespStructure("27", "モータ励磁オフNG"),
                                         New CMD_RespStructure("28", ""),
                                         New CMD_RespStructure("30", "無応答タイムアウト"),
                                         New CMD_RespStructure("31", "プログラムによる、Ｓ字加減速モータ回転中でのSPDコマンドは実行できません。"),
                                         New CMD_RespStructure("32", "指定位置通過待ち[WTP]で通過位置を既に通過してしまっている。"),
                                         New CMD_RespStructure("33", ""),
                                         New CMD_RespStructure("34", ""),
                                         New CMD_RespStructure("35", "STOP信号によりモータ回転停止が発生"),
                                         New CMD_RespStructure("FF", "")
                                        }

    ''' <summary>
    ''' English counterpart of the Japanese event table, with the same codes in the same order.
    ''' Codes 1E, 24, 28, 33, 34 and FF have empty text in both languages.
    ''' </summary>
    Public gEEVTbl_Eng() As CMD_RespStructure = _
                                        {New CMD_RespStructure("10", "Step out error. Click [Reset]."),
                                         New CMD_RespStructure("11", "Stepper stop while ""WTP"""), 'Changed
                                         New CMD_RespStructure("12", "Command execution by ""PJP"" while stepper stop."),
                                         New CMD_RespStructure("13", "Program stop by STOP signal."),
                                         New CMD_RespStructure("14", "Stepper rotation."),
                                         New CMD_RespStructure("15", "Firmware error."),
                                         New CMD_RespStructure("16", "Parameter error."),
                                         New CMD_RespStructure("17", "Stepper stop."),
                                         New CMD_RespStructure("18", "No assigned jump label for IJP,PJP,JMP,JSR"),
                                         New CMD_RespStructure("19", "No input port number assigned by IJP"),
                                         New CMD_RespStructure("1A", "EEPROM write error."),
                                         New CMD_RespStructure("1B", "EEPROM read error."),
                                         New CMD_RespStructure("1C", "Over nested loops of ""JSR"" or ""REP-RED"""), 'Changed
                                         New CMD_RespStructure("1D", "Await stepper stop."),
                                         New CMD_RespStructure("1E", ""),
                                         New CMD_RespStructure("1F", "Program execution failed."),
                                         New CMD_RespStructure("20", "Software limit + error."),
                                         New CMD_RespStructure("21", "Software limit - error."),
                                         New CMD_RespStructure("22", "Hardware limit + error."),
                                         New CMD_RespStructure("23", "Hardware limit - error."),
                                         New CMD_RespStructure("24", ""),
                                         New CMD_RespStructure("25", "Emergency error."),
                                         New CMD_RespStructure("26", "Home search error."),
                                         New CMD_RespStructure("27", "Motor excitation off."),
                                         New CMD_RespStructure("28", ""),
                                         New CMD_RespStructure("30", "Timeout error."),
                                         New CMD_RespStructure("31", "SPD command disable while programmed S-curve acceleration and deceleration."),
                                         New CMD_RespStructure("32", "Passed through position before ""WTP"" execution."),
                                         New CMD_RespStructure("33", ""),
                                         New CMD_RespStructure("34", ""),
                                         New CMD_RespStructure("35", "Stepper stop by STOP signal."),
                                         New CMD_RespStructure("FF", "")
                                        }

    Public gSLMT_Flag As Boolean = False

    ''' <summary>
    ''' Only indexes 1 to UnitMax are used by the loops in this class; slot 0 is never touched here.
    ''' </summary>
    Public gUnit(UnitMax) As UnitStructure  'UnitTable

    ''' <summary>
    ''' All startup work is delegated so the handler stays thin.
    ''' </summary>
    Private Sub MD5130D_AP_Sample_main_Load(sender As Object, e As EventArgs) Handles Me.Load

        InitializeForm()

    End Sub

    Private Sub MD5130D_AP_Sample_main_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        ' Declared outside the loop because its value after the search is tested below. A For that
        ' finishes without Exit For leaves index at UnitMax + 1.
        Dim index As Integer = 0

        Try

            ' Set before anything else so the receive side sees the shutdown request while the
            ' ports are still open.
            ThreadEnd = True

            ' Stopped so no further ticks run while the ports are being waited on and closed.
            Timer_Screen_No_1.Enabled = False

            ' Finds the first unit that has a SerialPort object; only that port is waited on
            ' below.
            For index = 1 To UnitMax
                If gUnit(index).gSerialPort IsNot Nothing Then
                    Exit For
                End If
            Next index

            ' With no port created (for example, UnitMax 4 and no matched devices), index ends at
            ' 5 and there is nothing to wait for or close.
            If index > UnitMax Then
                Exit Sub
            End If

            ' Ends when the reader loop sets ThreadEnd back to False; that loop only runs on an open
            ' port. The DoEvents calls keep the UI thread pumping messages during the wait.
            Do While gUnit(index).gSerialPort.IsOpen
                Application.DoEvents()
                System.Threading.Thread.Sleep(10)
                Application.DoEvents()

                ' If the port closes first instead, the Do While condition ends the wait.
                If ThreadEnd = False Then
                    Exit Do
                End If
            Loop

            ' Closes every port object that was created, not just the one waited on above.
            For index = 1 To UnitMax
                If gUnit(index).gSerialPort IsNot Nothing Then
                    gUnit(index).gSerialPort.Close()
                End If
            Next index

        Catch ex As Exception
            ' Errors are only logged, so the form still finishes closing.
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)

        End Try

    End Sub

    Private Sub MD5130D_AP_Sample_main_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed

        ' Ends the application's message loop, so secondary windows such as the version form close
        ' along with the main form.
        Application.Exit()

    End Sub

#Region "Form Initialize 遷移先"


    '+-----+----------------------------------------------------------------+
    '|  ID |  Function Comment                                              |
    '+-----+----------------------------------------------------------------+
    '|050. | InitializeForm()                                               |
    '|060. | Command_Response_ErrorMessageTable_Creation()                 |
    '|070. | ExceptionResponseCodeTable_Creation()                          |
    '|080. | CodeMsg_ExchangeTable_Creation()                               |
    '+-----+-----+----------------------------------------------------------+

    '050.
    Private Sub InitializeForm()

        ' One helper instance is used both to open each port and to send its first command.
        Dim mComPort As New MD5130D_ComPort
        Dim index As Integer = 0
        Dim temp As String = ""

        '+------------------------------------------------------------+
        '| テーブルの作成                                             |
        '+------------------------------------------------------------+
        Try

            'Create the table for error message.
            Command_Response_ErrorMessageTable_Creation()

            'Initialization of ProgramControlUnit
            For index = 1 To UnitMax
                ' Each slot is reset so no stale values carry over. An empty ComNo is what the
                ' open loop below checks to skip unused slots.
                gUnit(index).Id = ""        '0A/03/24 Add

                gUnit(index).UnitName = ""

                gUnit(index).ComNo = ""

                gUnit(index).SpeedEditFlag = False  'Stop Edit

                gUnit(index).MotorFreeActive = False

            Next index

            '+------------------------------------------------------------+
            '| Check the Com Port                                         |
            '+------------------------------------------------------------+

            ThreadEnd = False

            ' Returns WMI ManagementObjects; each one is read only through its "Name" property
            ' below.
            gPrcSrc = MD5130D_ComPort.GetComNames

            Dim obj As Management.ManagementObject

            ' From here on, index is the next free unit slot, filled in the order the devices are
            ' enumerated.
            index = 1

            For Each obj In gPrcSrc

                Dim deviceName = obj("Name").ToString()

                ' Devices whose name doesn't contain ComName are ignored and don't use up a slot.
                If deviceName.IndexOf(ComName) > -1 Then

                    ' The inner Mid drops the name's last character, and the outer Mid starts at
                    ' the "COM" found from offset 68 onward. The +1 converts IndexOf's zero-based
                    ' result to Mid's one-based start. For example, a name ending "(COM3)" whose
                    ' "COM" lies at or beyond offset 68 yields "COM3".
                    temp = MD5130D_VbStrings.Mid(MD5130D_VbStrings.Mid(deviceName, 1, deviceName.Length - 1), deviceName.IndexOf("COM", 68) + 1)

                    gUnit(index).ComNo = temp

                    ' The port object is only created here; it is opened later in the second loop.
                    gUnit(index).gSerialPort = New System.IO.Ports.SerialPort(temp)

                    If index = 1 Then
                        ' Only the first matched port gets a DataReceived handler; ports in later
                        ' slots have none attached here.
                        AddHandler gUnit(index).gSerialPort.DataReceived, AddressOf StartOnDataReceivedDev1
                    End If

                    ' Advances to the next slot only after a match has been stored.
                    index += 1

                    'Oct'09/23/2019
                    If index > UnitMax Then
                        ' Stops scanning once the table is full, so any further matching devices
                        ' are ignored.
                        Exit For            'Table Max 1 remove
                    End If
                    'Oct'09/23/2019
                End If

            Next obj

            For index = 1 To UnitMax

                ' Slots with no matched device keep the empty ComNo set above and are skipped.
                If gUnit(index).ComNo <> "" Then

                    ' A failed open is only logged, and the loop moves on to the next unit.
                    If mComPort.ConnectOpen(gUnit(index).gSerialPort, gUnit(index).ComNo) = False Then

                        Console.WriteLine("ConnectOpen 失敗::" & gUnit(index).ComNo)

                    Else
                        Console.WriteLine("ConnectOpen 成功::" & gUnit(index).ComNo)

                        '0A,03/24
                        mComPort.SendCommand(gUnit(index).gSerialPort, "RVR")
                        ' The timer is started only after "RVR" has been sent on the newly opened
                        ' port.
                        Timer_Start(index)

                    End If

                End If

            Next index

        Catch ex As Exception
            ' An exception here ends the whole method, so units after the failing one are neither
            ' opened nor sent "RVR".
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)

        End Try
    End Sub

    'Sep'08/07/2019

    'Oct'09/23/2019
    Private Sub Timer_Start(UnitTbNo As Integer)

        Try

            ' Only unit 1 drives Timer_Screen_No_1, matching the fact that only unit 1 has a
            ' receive handler. Other unit numbers return with no effect.
            If UnitTbNo = 1 Then
                Timer_Screen_No_1.Enabled = True
            Else
                Exit Sub
            End If

        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)

        End Try

    End Sub

    'Oct'09/23/2019

#End Region

    Private Sub TS_MenuItem_File_Exit_Click(sender As System.Object, e As System.EventArgs) Handles TS_MenuItem_File_Exit.Click

        ' Closing through Me.Close runs the FormClosing shutdown sequence above.
        Me.Close()
    End Sub

    Private Sub SampleA_TsmiVersion_Click(sender As Object, e As EventArgs) Handles SampleA_TsmiVersion.Click

        Try


            ' Keeps a single version window: a new one is created only if none exists yet or the
            ' previous one was closed and disposed.
            If mFrmVersion Is Nothing OrElse mFrmVersion.IsDisposed Then

                mFrmVersion = New MD5130D_Version_Information
                mFrmVersion.Show()

            Else
                ' An open version window is brought to the front instead of being duplicated.
                mFrmVersion.Focus()

            End If

        Catch ex As Exception

            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            ' Unlike the other handlers in this class, which only log errors, this one also shows
            ' the error to the user.
            MessageBox.Show(ex.Message & vbNewLine & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name, gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub

End Class
