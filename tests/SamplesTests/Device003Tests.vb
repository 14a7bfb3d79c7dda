Imports MD5230D_VB_NET_Sample_B
Imports Xunit

''' <summary>The per-axis jobs that the two-axis programs 003 and 004 name alike, run against the simulated controller.</summary>
Public Module TwoAxisJobs
    Public Const Title As String = "01:MD5230D (COM5)"

    ''' <summary>INC moves each axis alone; the status poll shows both logical positions. Amounts out of range are not sent.</summary>
    Public Sub IncEachAxis(frame As String, app As AppHarness, sim As SimulatedController)
        Assert.True(Shows(app, frame, Title))
        MoveAmountRefused(app, "Txt_INC_X", "Btn_Start_INC_X")
        MoveAmountRefused(app, "Txt_INC_Y", "Btn_Start_INC_Y")
        Type(app, "Txt_INC_X", "1,500")
        Click(app, "Btn_Start_INC_X")
        Assert.True(Shows(app, "Lab_RLP_X", "1,500"))
        Type(app, "Txt_INC_Y", "-700")
        Click(app, "Btn_Start_INC_Y")
        Assert.True(Shows(app, "Lab_RLP_Y", "-700"))
        Assert.Equal("1,500", app.Ui(Function() Ctl(app.MainForm, "Lab_RLP_X").Text))
        AppHarness.WaitFor(Function() sim.Received.Contains("INC Y -700"))
        Assert.Equal({"INC X 1500", "INC Y -700"}, sim.Received.Where(Function(c) c.StartsWith("INC")))
    End Sub

    ''' <summary>Moves on both axes light both drive lamps; the stop buttons end them short of their targets.</summary>
    Public Sub DriveLampsAndStop(app As AppHarness, ParamArray stops As String())
        Type(app, "Txt_INC_X", "100000")
        Type(app, "Txt_INC_Y", "-100000")
        Click(app, "Btn_Start_INC_X", "Btn_Start_INC_Y")
        Assert.True(Lit(app, "Lbl_DriveXRed", "Lbl_DriveXGray", True))
        Assert.True(Lit(app, "Lbl_DriveYRed", "Lbl_DriveYGray", True))
        Click(app, stops)
        Assert.True(Lit(app, "Lbl_DriveXRed", "Lbl_DriveXGray", False))
        Assert.True(Lit(app, "Lbl_DriveYRed", "Lbl_DriveYGray", False))
        Assert.DoesNotContain(app.Ui(Function() Ctl(app.MainForm, "Lab_RLP_X").Text), {"0", "100,000"})
    End Sub

    ''' <summary>A second INC sent while the axis drives shows "motor rotating" for that axis; the + limit (travel 5000)
    ''' stops it with its event message.</summary>
    Public Sub RefusedAndLimit(app As AppHarness, axis As String)
        Type(app, "Txt_INC_" & axis, "100000")
        Click(app, "Btn_Start_INC_" & axis, "Btn_Start_INC_" & axis)
        Assert.True(Shows(app, "Lab_UnitStatus_" & axis, Rotating))
        Assert.True(Shows(app, "Lab_UnitStatus_" & axis, LimitPlus))
        Assert.True(Shows(app, "Lab_RLP_" & axis, "5,000"))
        If app.MainForm.Controls.Find("Lbl_HLMTP_Drive" & axis & "Red", True).Any() Then ' 004 has limit lamps
            Assert.True(Lit(app, "Lbl_HLMTP_Drive" & axis & "Red", "Lbl_HLMTP_Drive" & axis & "Gray", True))
            Assert.True(Lit(app, "Lbl_HLMTM_Drive" & axis & "Red", "Lbl_HLMTM_Drive" & axis & "Gray", False))
        End If
    End Sub
End Module

''' <summary>The device tests of a two-axis program (003, 004): start, refusal, per-axis INC, stop, refusal and limit messages.</summary>
Public MustInherit Class TwoAxisDeviceTests
    Protected ReadOnly Program As Type, Frame As String, Stops As String()

    Protected Sub New(program As Type, frame As String, ParamArray stops As String())
        Me.Program = program : Me.Frame = frame : Me.Stops = stops
    End Sub

    <Fact>
    Public Sub StartShowsUnitVersionAndExits()
        WithProgram(Program, 2, "", Sub(app) StartVersionExit(Title, app, Frame, "01: MD5230D", "1.0.00.000"))
    End Sub

    <Fact>
    Public Sub OneAxisUnitIsRefused()
        WithProgram(Program, 1, "", Sub(app) WrongModel(app, "MD5230D", Frame))
    End Sub

    <Fact>
    Public Sub IncOnEachAxis()
        Using sim As New SimulatedController(CStr(Program.GetField("ComName").GetValue(Nothing)), 2, "--speed 200000"), app As New AppHarness(Program)
            IncEachAxis(Frame, app, sim)
        End Using
    End Sub

    <Fact>
    Public Sub StopEndsTheMoves()
        WithProgram(Program, 2, "", Sub(app) DriveLampsAndStop(app, Stops))
    End Sub

    <Fact>
    Public Sub MoveWhileDrivingAndLimitShowTheirMessages()
        WithProgram(Program, 2, "--travel 5000", Sub(app)
                                                     Assert.True(Shows(app, Frame, Title))
                                                     RefusedAndLimit(app, "Y")
                                                 End Sub)
    End Sub
End Class

<Collection("Programs")>
Public Class Device003Tests
    Inherits TwoAxisDeviceTests

    Public Sub New()
        MyBase.New(GetType(MD5230D_AP_Sample_main), "Display_screen_No_1", "Btn_Stop_SST_Screen_No1")
    End Sub
End Class
