''' <summary>
''' Notice dialog that copies MsgValue into its label once at load and closes on OK, so MsgValue
''' must be set before the form is shown.
''' </summary>
Public Class FormNotice
    Dim mFrmJogStatus As FrmJogStatus

    Private _MsgValue As String = ""
    Public Property MsgValue() As String
        Get
            Return _MsgValue
        End Get
        Set(ByVal value As String)
            _MsgValue = value
        End Set
    End Property

    Private _Axis As String
    Public Property Axis() As String
        Get
            Return _Axis
        End Get
        Set(ByVal value As String)
            _Axis = value
        End Set
    End Property

    Public Sub New(ByVal frmJog As FrmJogStatus)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        mFrmJogStatus = frmJog

    End Sub
    Private Sub FormNotice_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            Me.Label_NoticeDialog.Text = Me.MsgValue

        Catch ex As Exception
            ' A failure while filling the label is only written to the console, and the form still
            ' opens.
            Console.WriteLine(ex.Message + " " + Me.GetType().Name + "::" + System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub


    Private Sub ButtonOK_NoticeDialog_Click(sender As Object, e As EventArgs) Handles ButtonOK_NoticeDialog.Click
        Me.Close()
        ' After disposal this instance cannot be shown again, so each notice needs a new
        ' FormNotice.
        Me.Dispose()
    End Sub
End Class
