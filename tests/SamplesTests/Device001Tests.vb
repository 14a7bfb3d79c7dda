Imports System.Drawing
Imports System.Windows.Forms
Imports MD5130D_VB_NET_Sample_C
Imports Xunit

''' <summary>The jobs of the one-axis programs (001, 005, 006 name their controls alike), run against the simulated controller.</summary>
Public Module OneAxisJobs
    Public Const Rotating As String = "モータ回転中です。"
    Public Const ExcitationOff As String = "モータ励磁オフです。"
    Public Const LimitPlus As String = "＋方向ハードウェアリミット発生"

    ''' <summary>Start: the port is found, RVR shown in the unit's frame (title); the version dialog names the unit; Exit ends.</summary>
    Public Sub StartVersionExit(title As String, app As AppHarness, Optional frame As String = "Display_screen_No_1", Optional unit As String = "01: MD5130D", Optional firmware As String = "1.0.00.00")
        Assert.True(Shows(app, frame, title))
        app.Ui(Sub() Menu(app, "SampleA_TsmiVersion").PerformClick())
        Dim dialog = AppHarness.WaitFor(Function() Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.GetType().Name = "MD5130D_Version_Information" AndAlso f.Visible))
        Assert.Equal(unit, app.Ui(Function() Ctl(dialog, "Screen_No1_Unit_Name").Text))
        Assert.Equal(firmware, app.Ui(Function() Ctl(dialog, "Unit1_Version").Text))
        Assert.True(app.Ends(Sub() Menu(app, "TS_MenuItem_File_Exit").PerformClick()))
    End Sub

    ''' <summary>A unit of the other axis count is refused with the program's message, and its name is not shown. Waits until
    ''' the message box's modal loop has ended: a close sent while it unwinds is lost there and the program never ends.</summary>
    Public Sub WrongModel(app As AppHarness, Optional model As String = "MD5130D", Optional frame As String = "Display_screen_No_1")
        Dim box = AppHarness.WaitFor(Function() Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.GetType().Name = "MessageBoxForm" AndAlso f.Visible))
        Assert.Contains(model & "の装置が見つかりませんでした。", app.TakeMessageBox())
        AppHarness.WaitFor(Function() Not box.IsHandleCreated)
        Assert.Equal("", app.Ui(Function() Ctl(app.MainForm, frame).Text))
    End Sub

    ''' <summary>Set speed, CNT +, the status poll while driving, then Stop.</summary>
    Public Sub SpeedContinuousStop(app As AppHarness)
        Assert.True(Shows(app, "Txt_RSD_Screen_No1", "10000"))
        Type(app, "Txt_RSD_Screen_No1", "20000")
        Click(app, "Btn_Set_SPD_Screen_No1")
        Assert.True(Shows(app, "Txt_RSD_Screen_No1", "20000"))
        Click(app, "Btn_Start_CNTp_Screen_No1")
        Assert.True(Lit(app, "Lbl_Screen_No1DriveXRed", "Lbl_Screen_No1DriveXGray", True))
        Assert.True(Lit(app, "Lbl_Screen_No1_CNT_DriveRed", "Lbl_Screen_No1_CNT_DriveGray", True))
        Assert.True(Shows(app, "Lab_SPG_Screen_No1", "20,000"))
        Assert.False(app.Ui(Function() Ctl(app.MainForm, "Btn_Start_CNTm_Screen_No1").Enabled))
        Click(app, "Btn_Stop_SST_Screen_No1")
        Assert.True(Lit(app, "Lbl_Screen_No1DriveXRed", "Lbl_Screen_No1DriveXGray", False))
        Assert.True(Lit(app, "Lbl_Screen_No1_CNT_DriveRed", "Lbl_Screen_No1_CNT_DriveGray", False))
        Assert.True(Shows(app, "Lab_SPG_Screen_No1", "0"))
        Dim logical = app.Ui(Function() Ctl(app.MainForm, "Lab_RLP_Screen_No1").Text)
        Assert.NotEqual("0", logical)
        Assert.True(Shows(app, "Lab_RRP_Screen_No1", logical))
    End Sub

    Private Sub Idle(app As AppHarness)
        Assert.True(Lit(app, "Lbl_Screen_No1DriveXRed", "Lbl_Screen_No1DriveXGray", False))
    End Sub

    ''' <summary>A start button given an amount outside the move range, or a lone minus, sends nothing: the box stays
    ''' enabled and takes the focus back.</summary>
    Public Sub MoveAmountRefused(app As AppHarness, box As String, start As String)
        For Each amount In {"3000000000", "-"}
            Type(app, box, amount)
            Assert.True(app.Ui(Function()
                                   DirectCast(Ctl(app.MainForm, start), Button).PerformClick()
                                   Return Ctl(app.MainForm, box).Enabled
                               End Function))
            Assert.True(AppHarness.WaitFor(Function() app.Ui(Function() Ctl(app.MainForm, box).Focused)))
        Next
    End Sub

    ''' <summary>INC, ABS and Home move the axis to the positions shown; amounts out of range are not sent.</summary>
    Public Sub MovesAndHome(title As String, app As AppHarness, sim As SimulatedController)
        Assert.True(Shows(app, "Display_screen_No_1", title))
        MoveAmountRefused(app, "Txt_INC_Screen_No1", "Btn_Start_INC_Screen_No1")
        Type(app, "Txt_INC_Screen_No1", "500")
        Click(app, "Btn_Start_INC_Screen_No1")
        Assert.True(Shows(app, "Lab_RLP_Screen_No1", "500"))
        Assert.True(Shows(app, "Lab_RRP_Screen_No1", "500"))
        Idle(app)
        MoveAmountRefused(app, "Txt_ABS_Screen_No1", "Btn_Start_ABS_Screen_No1")
        Type(app, "Txt_ABS_Screen_No1", "-1,200")
        Click(app, "Btn_Start_ABS_Screen_No1")
        Assert.True(Shows(app, "Lab_RLP_Screen_No1", "-1,200"))
        Idle(app)
        Click(app, "Btn_Start_HOM_Screen_No1")
        Assert.True(Shows(app, "Lab_RLP_Screen_No1", "0"))
        Assert.True(Shows(app, "Lab_RRP_Screen_No1", "0"))
        AppHarness.WaitFor(Function() sim.Received.Contains("HOM X"))
        Assert.Equal({"INC X 500", "ABS X -1200"}, sim.Received.Where(Function(c) c.StartsWith("INC") OrElse c.StartsWith("ABS")))
    End Sub

    ''' <summary>Motor free ticks the box (001 shows "Free ON") and the unit refuses moves (0F shown); Reset clears the box and its colour (001: "Free OFF") and moves work again.</summary>
    Public Sub MotorFreeAndReset(title As String, freeOn As String, freeOff As String, app As AppHarness, Optional refused As String = ExcitationOff)
        Assert.True(Shows(app, "Display_screen_No_1", title))
        Dim box = DirectCast(Ctl(app.MainForm, "Chk_MotorFree_Screen_No1"), CheckBox)
        app.Ui(Sub() box.Checked = True)
        Assert.Equal(freeOn, app.Ui(Function() box.Text))
        Type(app, "Txt_INC_Screen_No1", "100")
        Click(app, "Btn_Start_INC_Screen_No1")
        Assert.True(Shows(app, "Lab_UnitStatus_Screen_No1", refused))
        Click(app, "Btn_Start_RST_Screen_No1")
        Assert.False(app.Ui(Function() box.Checked OrElse box.BackColor <> SystemColors.Control))
        Assert.Equal(freeOff, app.Ui(Function() box.Text))
        Click(app, "Btn_Start_INC_Screen_No1")
        Assert.True(Shows(app, "Lab_RLP_Screen_No1", "100"))
    End Sub

    ''' <summary>With the controller gone (its pseudo-terminal closed, as when the converter is unplugged) the send times
    ''' out: ticking Motor Free leaves the program running with the box ticked.</summary>
    Public Sub MotorFreeWithoutController(app As AppHarness, ParamArray boxes As String())
        For Each name In boxes
            Dim box = DirectCast(Ctl(app.MainForm, name), CheckBox)
            app.Ui(Sub() box.Checked = True)
            Assert.True(app.Ui(Function() box.Checked))
        Next
    End Sub

    ''' <summary>WithProgram, then the controller ends and the last step runs against the program left without it. The
    ''' window's close waits, while its port is open, for a reader that no reply wakes any more: the port is closed after.</summary>
    Public Sub WithProgramThenUnplugged(program As Type, axes As Integer, options As String, job As Action(Of AppHarness), unplugged As Action(Of AppHarness))
        Dim sim As New SimulatedController(CStr(program.GetField("ComName").GetValue(Nothing)), axes, options)
        Try
            Using app As New AppHarness(program)
                job(app)
                sim.Dispose()
                sim = Nothing
                Try
                    unplugged(app)
                Finally
                    Dim form As Object = app.MainForm
                    app.Ui(Sub() form.gUnit(1).gSerialPort.Close())
                End Try
            End Using
        Finally
            If sim IsNot Nothing Then sim.Dispose()
        End Try
    End Sub

    ''' <summary>A move sent while driving shows the unit's "motor rotating" code; reaching the + limit shows its event and lamp.</summary>
    Public Sub RotatingAndLimit(title As String, app As AppHarness, Optional refused As String = Rotating)
        Assert.True(Shows(app, "Display_screen_No_1", title))
        Type(app, "Txt_INC_Screen_No1", "100")
        Click(app, "Btn_Start_CNTp_Screen_No1", "Btn_Start_INC_Screen_No1")
        Assert.True(Shows(app, "Lab_UnitStatus_Screen_No1", refused))
        Assert.True(Shows(app, "Lab_UnitStatus_Screen_No1", LimitPlus))
        Assert.True(Lit(app, "Lbl_Screen_No1_HLMTP_DriveRed", "Lbl_Screen_No1_HLMTP_DriveGray", True))
        Assert.True(Lit(app, "Lbl_Screen_No1_HLMTM_DriveRed", "Lbl_Screen_No1_HLMTM_DriveGray", False))
        Assert.True(app.Ui(Function() Ctl(app.MainForm, "Btn_Start_CNTm_Screen_No1").Enabled))
        Assert.True(Shows(app, "Lab_RRP_Screen_No1", "5,000"))
    End Sub
End Module

''' <summary>The device tests of a one-axis program; the subclasses name the program and what its form shows.</summary>
Public MustInherit Class OneAxisDeviceTests
    Private ReadOnly program As Type, title As String, freeOn As String, freeOff As String, rotatingText As String, freeText As String

    Protected Sub New(program As Type, title As String, freeOn As String, freeOff As String, Optional rotatingText As String = Rotating, Optional freeText As String = ExcitationOff)
        Me.program = program : Me.title = title : Me.freeOn = freeOn : Me.freeOff = freeOff
        Me.rotatingText = rotatingText : Me.freeText = freeText
    End Sub

    <Fact>
    Public Sub StartShowsUnitVersionAndExits()
        WithProgram(program, 1, "", Sub(app) StartVersionExit(title, app))
    End Sub

    <Fact>
    Public Sub TwoAxisUnitIsRefused()
        WithProgram(program, 2, "", Sub(app) WrongModel(app))
    End Sub

    <Fact>
    Public Sub SetSpeedContinuousMoveAndStop()
        WithProgram(program, 1, "", AddressOf SpeedContinuousStop)
    End Sub

    <Fact>
    Public Sub IncAbsAndHome()
        Using sim As New SimulatedController(CStr(program.GetField("ComName").GetValue(Nothing)), 1, "--speed 200000"), app As New AppHarness(program)
            MovesAndHome(title, app, sim)
        End Using
    End Sub

    <Fact>
    Public Sub MotorFreeRefusesMovesUntilReset()
        WithProgramThenUnplugged(program, 1, "--speed 200000", Sub(app) MotorFreeAndReset(title, freeOn, freeOff, app, freeText),
                                 Sub(app) MotorFreeWithoutController(app, "Chk_MotorFree_Screen_No1"))
    End Sub

    <Fact>
    Public Sub MoveWhileDrivingAndLimitShowTheirMessages()
        WithProgram(program, 1, "--travel 5000", Sub(app) RotatingAndLimit(title, app, rotatingText))
    End Sub
End Class

<Collection("Programs")>
Public Class Device001Tests
    Inherits OneAxisDeviceTests

    Public Sub New()
        MyBase.New(GetType(MD5130D_AP_Sample_main), "01:MD5130D (COM5)", "Free ON", "Free OFF")
    End Sub
End Class
