Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports MD5230D
Imports Xunit

''' <summary>
''' Each test opens and saves program files through the editor's Open and Save buttons, and answers
''' the file dialog the way a user would.
''' </summary>
Public Class FileTests

    ''' <summary>Answers the open file dialog (Mono's own) with a file name as the user types it and presses its button.</summary>
    Private Shared Sub AnswerFileDialog(fileName As String)
        ' Waits for the first visible form whose type name ends in "CommonDialog+DialogForm", the
        ' window Mono shows for a file dialog.
        Dim box As Form = AppHarness.WaitFor(Function() Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.GetType().FullName.EndsWith("CommonDialog+DialogForm") AndAlso f.Visible))
        Dim flags = BindingFlags.NonPublic Or BindingFlags.Instance
        ' The form's private "owner" field holds the FileDialog behind it, and its name box and
        ' button are private fields too, so they are reached by reflection.
        Dim dialog = box.GetType().GetField("owner", flags).GetValue(box)
        Dim fileDialogType = GetType(FileDialog)
        ' Invoke runs the typing and the click on the dialog form's own UI thread.
        box.Invoke(New Action(Sub()
                                  DirectCast(fileDialogType.GetField("fileNameComboBox", flags).GetValue(dialog), Control).Text = fileName
                                  DirectCast(fileDialogType.GetField("openSaveButton", flags).GetValue(dialog), Button).PerformClick()
                              End Sub))
    End Sub

    ''' <summary>Opens a program file through the editor's Open button and its dialog; returns the message shown after it.</summary>
    Private Shared Function OpenFile(tool As OperationTool, p As FrmProgram, file As String) As String
        ' Begin is used here because the click opens a modal dialog, and that dialog only closes
        ' once AnswerFileDialog answers it.
        tool.Begin(Sub() p.BtnFileOpen.PerformClick())
        AnswerFileDialog(file)
        Return tool.App.TakeMessageBox()
    End Function

    Private Shared Function Rows(tool As OperationTool, p As FrmProgram) As String
        ' Joins the first 4 grid rows, each as its 6 cells separated by spaces and trimmed. "END"
        ' has empty cells that trim away, and a blank fourth row leaves a trailing "|".
        Return tool.Ui(Function() String.Join("|", Enumerable.Range(0, 4).Select(Function(r) String.Join(" ", Enumerable.Range(0, 6).Select(Function(c) CStr(p.DgvProgram(c, r).Value))).Trim())))
    End Function

    <Fact>
    Public Sub ProgramSavedAsCsvOpensAgainWithItsRowsAndConfiguration()
        Using tool As New OperationTool()
            ' Mono's file dialog keeps its recent files under the home folder.
            Dim home = Environment.GetEnvironmentVariable("HOME")
            ' Points HOME at the test's own folder so that Mono's dialog writes there. The Finally
            ' block restores it.
            Environment.SetEnvironmentVariable("HOME", tool.ConfigHome)
            Try
                ' A program file as another unit left it: its configuration (pulse scale 1/1, post timer 25) and rows.
                Dim given = Path.Combine(tool.ConfigHome, "given.csv")
                ' A "[Configuration]" section of key,value lines is followed by a "[Program]"
                ' header naming the columns. Only the first row carries the P0 label.
                File.WriteAllText(given, "[Configuration]" & vbCrLf & "PostTimer1X,25" & vbCrLf & "PulseScaleNumerationX,1" & vbCrLf & "PulseScaleDenominationX,1" & vbCrLf &
                                  "[Program],CMD,DATA,SPEED,TIMER,ENDP" & vbCrLf & "P0,ABS,100,1,0,0" & vbCrLf & ",INC,50,1,0,0" & vbCrLf & ",END,,,," & vbCrLf)
                tool.Menu(tool.Main.TsmiProgram)
                Dim p = tool.Main.mFrmProgram
                tool.Run(Sub() OperationTool.Press(p.ChkModeEdit))
                ' The editor is in edit mode before Open is pressed, and message 802 follows a
                ' successful open.
                Assert.Equal(PoPUpJpnEngNameTable.GetPopUpMsg(802), OpenFile(tool, p, given))
                Assert.Equal("P0 ABS 100 1 0 0|INC 50 1 0 0|END|", Rows(tool, p))

                ' Row 1 is changed from 50 to 75 so the saved file differs from the given one.
                tool.Run(Sub() p.DgvProgram("DataX", 1).Value = "75")
                Dim saved = Path.Combine(tool.ConfigHome, "saved.csv")
                tool.Begin(Sub() p.BtnFileSave.PerformClick())
                AnswerFileDialog(saved)
                ' The configuration shown holds only what the given file carried: its other boxes are out of range.
                Assert.Equal(PoPUpJpnEngNameTable.GetPopUpMsg(503), tool.App.TakeMessageBox())
                ' The save counts as finished once the file exists and the editor's EditFlg has
                ' been cleared.
                Assert.True(AppHarness.WaitFor(Function() File.Exists(saved) AndAlso Not tool.Ui(Function() p.EditFlg)))
                ' The folder last used for a file is remembered in the operation settings.
                Assert.Equal(tool.ConfigHome, Globals.gOperationManagement.FileOpenFolder)

                ' These unsaved edits, 90 in the grid and post timer 30, must be discarded by the
                ' reopen below.
                tool.Run(Sub() p.DgvProgram("DataX", 1).Value = "90")
                tool.Run(Sub() FrmJogStatus.mFrmConfiguration.TxtPrmPostTimer1X.Text = "30")
                tool.Begin(Sub() p.BtnFileOpen.PerformClick())
                Dim ask = tool.Window(Of FrmMessage)()
                ' Opening over unsaved edits first asks in a FrmMessage. No goes on to the file
                ' dialog without saving.
                tool.App.Ui(Sub() ask.BtnNo.PerformClick())
                AnswerFileDialog(saved)
                Assert.Equal(PoPUpJpnEngNameTable.GetPopUpMsg(802), tool.App.TakeMessageBox())
                Assert.Equal("P0 ABS 100 1 0 0|INC 75 1 0 0|END|", Rows(tool, p))
                Dim c = FrmJogStatus.mFrmConfiguration
                ' The configuration comes back from the file, 1/1 and 25, and not the typed 30.
                Assert.Equal("1/1 25", tool.Ui(Function() c.TxtPrmPulseScaleNumerationX.Text & "/" & c.TxtPrmPulseScaleDenominationX.Text & " " & c.TxtPrmPostTimer1X.Text))
            Finally
                Environment.SetEnvironmentVariable("HOME", home)
            End Try
        End Using
    End Sub
End Class
