Imports System.IO
Imports System.Threading
Imports System.Windows.Forms
Imports MD5230D

''' <summary>
''' Starts part 007 through its own start (FrmSplash opens FrmMDIMain) with no controller, its operation settings
''' folder (%APPDATA%, under Mono $XDG_CONFIG_HOME) pointed at a folder of the test's own, and reaches its windows.
''' </summary>
Public NotInheritable Class OperationTool
    Implements IDisposable

    Public ReadOnly App As AppHarness
    Public ReadOnly Main As FrmMDIMain
    Public ReadOnly ConfigHome As String
    Private ReadOnly ownsConfigHome As Boolean

    ''' <summary>configHome: the settings folder to use (kept afterwards); Nothing for a new one removed afterwards.</summary>
    Public Sub New(Optional configHome As String = Nothing)
        ownsConfigHome = configHome Is Nothing
        Me.ConfigHome = If(configHome, NewFolder())
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Me.ConfigHome)
        App = New AppHarness(GetType(FrmMDIMain))
        Main = DirectCast(App.MainForm, FrmMDIMain)
        ' The jog panel's Load has run once it shows the connection state and, connected, the unit's configuration is read and polling runs.
        AppHarness.WaitFor(Function() App.Ui(Function() Jog IsNot Nothing AndAlso Jog.MdiParent Is Main AndAlso Jog.LblConnect.Text <> "" AndAlso
                                                 (Not Globals.gConnectFlg OrElse (Jog.ProgressEnd AndAlso Globals.gResponseMode = 0 AndAlso Jog.TmrMain.Enabled))))
    End Sub

    Public Shared Function NewFolder() As String
        Dim dir = Path.Combine(Path.GetTempPath(), "optool-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Return dir
    End Function

    Public ReadOnly Property Jog As FrmJogStatus
        Get
            Return FrmMDIMain.mFrmJogStatus
        End Get
    End Property

    ''' <summary>The open window of the type (on any thread of the program), once it is shown.</summary>
    Public Function Window(Of T As Form)() As T
        Return AppHarness.WaitFor(Function() Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(f) f.Visible))
    End Function

    ''' <summary>Runs code on the program's UI thread; fails with the text of a message box that stops it.</summary>
    Public Sub Run(code As Action)
        Dim call_ = App.MainForm.BeginInvoke(code)
        Dim limit = DateTime.Now.AddSeconds(20)
        Do Until call_.AsyncWaitHandle.WaitOne(100)
            If DateTime.Now > limit Then Throw New TimeoutException("The program did not finish the step in 20 s")
            Dim box = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.GetType().Name = "MessageBoxForm" AndAlso f.Visible)
            If box IsNot Nothing Then Throw New InvalidOperationException("Message box: " & App.TakeMessageBox())
        Loop
        App.MainForm.EndInvoke(call_)
    End Sub

    Public Function Ui(Of T)(code As Func(Of T)) As T
        Return App.Ui(code)
    End Function

    ''' <summary>Clicks a menu item of the main window as the user does.</summary>
    Public Sub Menu(item As ToolStripMenuItem)
        Run(Sub() item.PerformClick())
    End Sub

    ''' <summary>Starts code that shows a modal dialog or message box, without waiting for it.</summary>
    Public Sub Begin(code As Action)
        App.MainForm.BeginInvoke(code)
    End Sub

    ''' <summary>Answers the Save dialog the configuration download opens: the file name typed and Save, or Cancel (Nothing).</summary>
    Public Shared Sub AnswerSaveDialog(fileName As String)
        Dim box = AppHarness.WaitFor(Function() Application.OpenForms.Cast(Of Form)().FirstOrDefault(
            Function(f) f.Visible AndAlso f.GetType().FullName = "System.Windows.Forms.CommonDialog+DialogForm"))
        box.Invoke(New Action(Sub()
                                  Dim buttons = box.Controls.OfType(Of Button)()
                                  If fileName Is Nothing Then
                                      buttons.First(Function(b) b.Text = "Cancel").PerformClick()
                                  Else
                                      box.Controls.OfType(Of ComboBox)().First(Function(c) c.Text = "").Text = fileName
                                      buttons.First(Function(b) b.Text = "Save").PerformClick()
                                  End If
                              End Sub))
    End Sub

    ''' <summary>Clicks a control as the mouse does (a check box toggles, then raises Click).</summary>
    Public Shared Sub Press(control As Control)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(control, {EventArgs.Empty})
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        App.Dispose()
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Nothing)
        If ownsConfigHome Then Directory.Delete(ConfigHome, True)
    End Sub
End Class
