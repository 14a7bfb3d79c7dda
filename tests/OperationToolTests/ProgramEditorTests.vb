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
            EditAt(tool, p, 1, p.BtnEditCut)
            Assert.Equal("ABS 100 1||END|", Rows(tool, p, 4))
            EditAt(tool, p, 3, p.BtnEditPaste)
            Assert.Equal("ABS 100 1||END|INC 50", Rows(tool, p, 4))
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
        End Using
    End Sub
End Class
