Imports System.Windows.Forms
Imports MD5230D
Imports Xunit

Public Class ProgramEditorTests

    ''' <summary>Opens the program editor from the menu and enters edit mode as the user does.</summary>
    Private Shared Function OpenEditor(tool As OperationTool) As FrmProgram
        tool.Menu(tool.Main.TsmiProgram)
        Dim p = tool.Main.mFrmProgram
        tool.Run(Sub() OperationTool.Press(p.ChkModeEdit))
        Return p
    End Function

    ''' <summary>The X command, data and end point of the first rows, as "CMD DATA ENDP" per row.</summary>
    Private Shared Function Rows(tool As OperationTool, p As FrmProgram, count As Integer) As String
        Return tool.Ui(Function() String.Join("|", Enumerable.Range(0, count).Select(Function(r) (CStr(p.DgvProgram("CmdX", r).Value) & " " & CStr(p.DgvProgram("DataX", r).Value) & " " & CStr(p.DgvProgram("EndX", r).Value)).Trim())))
    End Function

    ''' <summary>Selects the X command, data and end point cells of a row and clicks one of the edit buttons.</summary>
    Private Shared Sub EditAt(tool As OperationTool, p As FrmProgram, row As Integer, button As Button)
        tool.Run(Sub()
                     p.DgvProgram.ClearSelection()
                     p.DgvProgram.CurrentCell = p.DgvProgram("CmdX", row)
                     p.DgvProgram("CmdX", row).Selected = True
                     p.DgvProgram("DataX", row).Selected = True
                     p.DgvProgram("EndX", row).Selected = True
                     button.PerformClick()
                 End Sub)
    End Sub

    Private Shared Sub Enter(tool As OperationTool, p As FrmProgram, ParamArray rows As String())
        tool.Run(Sub()
                     For r = 0 To rows.Length - 1
                         Dim f = rows(r).Split(" "c)
                         p.DgvProgram("CmdX", r).Value = f(0)
                         If f.Length > 1 Then p.DgvProgram("DataX", r).Value = f(1)
                         If f.Length > 2 Then p.DgvProgram("EndX", r).Value = f(2)
                     Next
                 End Sub)
    End Sub

    <Fact>
    Public Sub EditingCommandsChangeTheProgramAndUndoStepsBack()
        Using tool As New OperationTool()
            Dim p = OpenEditor(tool)
            Enter(tool, p, "ABS 100 1", "INC 50", "END")
            Assert.True(tool.Ui(Function() p.EditFlg))
            ' No unit is connected: the position scale is the factory 1/1, so the row after a position gets its defaults.
            Assert.Equal("1 0", tool.Ui(Function() CStr(p.DgvProgram("SpeedX", 1).Value) & " " & CStr(p.DgvProgram("TimerX", 1).Value)))
            ' Entering a combo cell again and leaving it keeps its item; the end point shows its item.
            tool.Run(Sub()
                         p.DgvProgram("SpeedX", 0).Value = "2"
                         For Each column In {"CmdX", "SpeedX"}
                             p.DgvProgram.CurrentCell = p.DgvProgram(column, 0)
                             p.DgvProgram.BeginEdit(True)
                             p.DgvProgram.EndEdit()
                         Next
                     End Sub)
            Assert.Equal("ABS 2 On", tool.Ui(Function() CStr(p.DgvProgram("CmdX", 0).Value) & " " & CStr(p.DgvProgram("SpeedX", 0).Value) & " " & CStr(p.DgvProgram("EndX", 0).FormattedValue)))
            ' The second row's number is drawn in its row header.
            Assert.True(tool.Ui(Function()
                                    Using bmp As New Drawing.Bitmap(p.DgvProgram.Width, p.DgvProgram.Height)
                                        p.DgvProgram.DrawToBitmap(bmp, New Drawing.Rectangle(0, 0, bmp.Width, bmp.Height))
                                        Dim row = p.DgvProgram.GetRowDisplayRectangle(1, True)
                                        Return Enumerable.Range(p.DgvProgram.RowHeadersWidth \ 2, p.DgvProgram.RowHeadersWidth \ 2 - 3).Any(Function(x) Enumerable.Range(row.Top + 3, row.Height - 6).Any(Function(y) bmp.GetPixel(x, y).GetBrightness() < 0.5))
                                    End Using
                                End Function))
            EditAt(tool, p, 1, p.BtnEditCut)
            Assert.Equal("ABS 100 1||END|", Rows(tool, p, 4))
            EditAt(tool, p, 3, p.BtnEditPaste)
            Assert.Equal("ABS 100 1||END|INC 50 0", Rows(tool, p, 4))
            tool.Run(Sub() p.BtnEditUndo.PerformClick())
            Assert.Equal("ABS 100 1||END|", Rows(tool, p, 4))
            EditAt(tool, p, 0, p.BtnEditInsert)
            Assert.Equal("|ABS 100 1||END", Rows(tool, p, 4))
            EditAt(tool, p, 0, p.BtnEditDelete)
            EditAt(tool, p, 1, p.BtnEditDelete)
            Assert.Equal("ABS 100 1|END||", Rows(tool, p, 4))
            EditAt(tool, p, 0, p.BtnEditCopy)
            EditAt(tool, p, 2, p.BtnEditPaste)
            Assert.Equal("ABS 100 1|END|ABS 100 1|", Rows(tool, p, 4))
            ' Two lines pasted at the last row: the one that fits is kept.
            tool.Run(Sub()
                         p.DgvProgram.ClearSelection()
                         For Each column In {"CmdX", "DataX", "EndX"}
                             p.DgvProgram(column, 0).Selected = True
                             p.DgvProgram(column, 1).Selected = True
                         Next
                         p.BtnEditCopy.PerformClick()
                     End Sub)
            EditAt(tool, p, 999, p.BtnEditPaste)
            Assert.Equal("ABS 100 1", tool.Ui(Function() (CStr(p.DgvProgram("CmdX", 999).Value) & " " & CStr(p.DgvProgram("DataX", 999).Value) & " " & CStr(p.DgvProgram("EndX", 999).Value)).Trim()))
            ' The command cells of two rows apart deleted together: those two rows go, the row between moves up.
            Enter(tool, p, "ABS 100 1", "TIM 10", "INC 50 1", "END")
            tool.Run(Sub()
                         p.DgvProgram.ClearSelection()
                         p.DgvProgram.CurrentCell = p.DgvProgram("CmdX", 0)
                         p.DgvProgram("CmdX", 0).Selected = True
                         p.DgvProgram("CmdX", 2).Selected = True
                         p.BtnEditDelete.PerformClick()
                     End Sub)
            Assert.Equal("TIM 10|END|", Rows(tool, p, 3))
            Assert.False(tool.Ui(Function() p.EventCencelFlg))
        End Using
    End Sub

    ''' <summary>A new pulse scale (configuration Apply and download) converts the position of an ABS row, also after an inserted line, and leaves a TIM row alone.</summary>
    <Fact>
    Public Sub ScaleChangeConvertsThePositionRowsOnly()
        Using ctl As New SimulatedController(Globals.ComName, 2), tool As New OperationTool()
            Dim p = OpenEditor(tool)
            Enter(tool, p, "ABS 1000", "TIM 3000")
            EditAt(tool, p, 0, p.BtnEditInsert)
            tool.Menu(tool.Main.TsmiParameter)
            Dim c = tool.Window(Of FrmConfiguration)()
            tool.Run(Sub() c.TxtPrmPulseScaleNumerationX.Text = "2")
            tool.Begin(Sub() c.BtnApply.PerformClick())
            OperationTool.AnswerSaveDialog(Nothing)
            AppHarness.WaitFor(Function() Globals.gResponseMode = 0 AndAlso tool.Ui(Function() tool.Jog.TmrMain.Enabled))
            Assert.Equal("|ABS 500 0|TIM 3000", Rows(tool, p, 3))
        End Using
    End Sub

    <Fact>
    Public Sub CheckReportsAProgramWithoutItsProgramLabel()
        Using tool As New OperationTool()
            Dim p = OpenEditor(tool)
            Enter(tool, p, "END")
            tool.Begin(Sub() p.BtnListCheck.PerformClick())
            Assert.Equal(PoPUpJpnEngNameTable.GetPopUpMsg(554), tool.App.TakeMessageBox())
            Assert.Equal(0, tool.Ui(Function() p.DgvProgram.CurrentCell.RowIndex))
            ' OUT data without its ";" separator is reported on its data cell.
            tool.Run(Sub() p.DgvProgram("Label", 0).Value = "P01")
            Enter(tool, p, "OUT 01", "END")
            tool.Begin(Sub() p.BtnListCheck.PerformClick())
            Assert.Equal(PoPUpJpnEngNameTable.GetPopUpMsg(504), tool.App.TakeMessageBox())
            Assert.Equal("2 0", tool.Ui(Function() p.DgvProgram.CurrentCell.ColumnIndex & " " & p.DgvProgram.CurrentCell.RowIndex))
            ' REP nested four deep in a subroutine, the first REP on the label's row, is one level too many.
            Enter(tool, p, "JSR S01", "END", "REP 2", "REP 2", "REP 2", "REP 2", "INC 10", "RED", "RED", "RED", "RED", "RET")
            tool.Run(Sub()
                         p.DgvProgram("Label", 0).Value = "P01"
                         p.DgvProgram("Label", 2).Value = "S01"
                     End Sub)
            tool.Begin(Sub() p.BtnListCheck.PerformClick())
            Assert.Equal(PoPUpJpnEngNameTable.GetPopUpMsg(564), tool.App.TakeMessageBox())
        End Using
    End Sub
End Class
