' Sets up the main form: the constructor zeroes a counter and builds the designer controls, then
' the Load handler caches window metric sizes and runs InitializeForm, reporting any exception
' rather than letting it escape Load.
Partial Public Class FrmMDIMain
    Inherits System.Windows.Forms.Form

    Public WithEvents TsmiUpload As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents TsmiUploadConfigurationX As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents TsmiUploadAllX As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents TsmiUploadProgram As System.Windows.Forms.ToolStripMenuItem

    Public Sub New()
        ' mCloseExecuteCnt is zeroed before InitializeComponent creates the controls.
        mCloseExecuteCnt = 0
        InitializeComponent()
    End Sub

    Private Sub MDIMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Screen width, frame border sizes and caption and menu heights are read into fields
        ' before InitializeForm runs.
        Me.SM_CXSCREENE_size = GetSystemMetrics(SM_CXSCREEN) ''#define SM_CXSCREEN             0
        Me.SM_CXFRAME_size = GetSystemMetrics(SM_CXFRAME) ''#define SM_CXFRAME             32
        Me.SM_CYFRAME_size = GetSystemMetrics(SM_CYFRAME) ''#define SM_CYFRAME             33
        Me.SM_CYCAPTION_size = GetSystemMetrics(SM_CYCAPTION) ''#define SM_CYCAPTION            4   /* height of caption */
        Me.SM_CYMENU_size = GetSystemMetrics(SM_CYMENU) ''#define SM_CYMENU              15
        Try
            Me.InitializeForm()
        Catch ex As Exception
            ' The error goes to the console and a message box, tagged with the type and handler
            ' name.
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & Reflection.MethodBase.GetCurrentMethod.Name)
            MessageBox.Show(ex.Message & vbCrLf & Me.GetType.Name & "::" & Reflection.MethodBase.GetCurrentMethod.Name, gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
End Class
