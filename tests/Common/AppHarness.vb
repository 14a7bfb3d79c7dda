Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms

' The programs share the process's current folder and the one X display: their tests run one at a time.
<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts a program of the project the way its own start does (the entry point that My.Application
''' gives it) on a thread of its own, and lets a test reach its windows on that thread.
''' </summary>
Public NotInheritable Class AppHarness
    Implements IDisposable

    Private ReadOnly uiThread As Thread
    Public ReadOnly MainForm As Form

    Public Sub New(mainFormType As Type, ParamArray args As String())
        Dim entry As MethodInfo = mainFormType.Assembly.EntryPoint
        uiThread = New Thread(Sub() entry.Invoke(Nothing, If(entry.GetParameters().Length = 0, Nothing, New Object() {args})))
        uiThread.SetApartmentState(ApartmentState.STA)
        uiThread.IsBackground = True
        uiThread.Start()
        MainForm = WaitFor(Function() Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.GetType() Is mainFormType AndAlso f.Visible))
    End Sub

    ''' <summary>Runs code on the program's UI thread and returns its result.</summary>
    Public Function Ui(Of T)(code As Func(Of T)) As T
        Return DirectCast(MainForm.Invoke(code), T)
    End Function

    Public Sub Ui(code As Action)
        MainForm.Invoke(code)
    End Sub

    ''' <summary>Waits until the condition holds (checked on the test thread), or fails after the timeout.</summary>
    Public Shared Function WaitFor(Of T)(condition As Func(Of T), Optional seconds As Integer = 15) As T
        Dim limit = DateTime.Now.AddSeconds(seconds)
        Do
            Dim value As T = Nothing
            Try
                value = condition()
            Catch ex As InvalidOperationException ' a collection changed while it was read
            End Try
            If value IsNot Nothing AndAlso Not value.Equals(False) Then Return value
            If DateTime.Now > limit Then Throw New TimeoutException("Condition not met in " & seconds & " s")
            Thread.Sleep(50)
        Loop
    End Function

    ''' <summary>Raises a key event on a control as the keyboard would.</summary>
    Public Shared Sub KeyDown(control As Control, key As Keys)
        GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {New KeyEventArgs(key)})
    End Sub

    ' Xvfb runs no window manager, so no window is active and SendKeys finds no target; Type gives the window the
    ' X keyboard focus as a window manager would.
    Private Declare Function XOpenDisplay Lib "libX11" (name As IntPtr) As IntPtr
    Private Declare Function XSetInputFocus Lib "libX11" (display As IntPtr, window As IntPtr, revertTo As Integer, time As IntPtr) As Integer
    Private Declare Function XCloseDisplay Lib "libX11" (display As IntPtr) As Integer

    ''' <summary>Types keys (SendKeys notation) into a control through the keyboard's path.</summary>
    Public Sub Type(control As Control, keys As String)
        ' Asked again until the window has it: a window that is not shown yet on the display refuses it.
        WaitFor(Function()
                    Dim display = XOpenDisplay(IntPtr.Zero)
                    XSetInputFocus(display, Ui(Function() control.TopLevelControl.Handle), 2, IntPtr.Zero)
                    XCloseDisplay(display)
                    Thread.Sleep(50)
                    Return Ui(Function() Form.ActiveForm Is control.TopLevelControl)
                End Function)
        Ui(Sub() control.Focus())
        ' Mono moves the focus a moment after Focus returns.
        WaitFor(Function() Ui(Function() control.Focused))
        Ui(Sub() SendKeys.SendWait(keys))
    End Sub

    ''' <summary>Raises KeyPress for a typed character; returns True when the form refused it.</summary>
    Public Shared Function KeyPress(control As Control, ch As Char) As Boolean
        Dim e As New KeyPressEventArgs(ch)
        GetType(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {e})
        Return e.Handled
    End Function

    ''' <summary>The open message box's text, once one is shown; closes it, or presses the button whose text holds button.</summary>
    Public Function TakeMessageBox(Optional button As String = Nothing) As String
        Dim box As Form = WaitFor(Function() Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.GetType().Name = "MessageBoxForm" AndAlso f.Visible))
        Dim text = CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box))
        If button Is Nothing Then
            box.Invoke(New Action(AddressOf box.Close))
        Else
            box.Invoke(New Action(Sub() box.Controls.OfType(Of Button)().First(Function(b) b.Text.Contains(button)).PerformClick()))
        End If
        Return text
    End Function

    ''' <summary>Runs code on the UI thread without waiting for it; True once the program has ended within the time.</summary>
    Public Function Ends(code As Action, Optional seconds As Integer = 10) As Boolean
        MainForm.BeginInvoke(code)
        Return uiThread.Join(seconds * 1000)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not MainForm.IsDisposed Then MainForm.BeginInvoke(New Action(AddressOf MainForm.Close))
        uiThread.Join(10000)
    End Sub
End Class
