<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmProgressDialog
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.BgwWait = New System.ComponentModel.BackgroundWorker()
        Me.PbrWait = New System.Windows.Forms.ProgressBar()
        Me.LblProgress = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'BgwWait
        '
        Me.BgwWait.WorkerReportsProgress = True
        Me.BgwWait.WorkerSupportsCancellation = True
        '
        'PbrWait
        '
        Me.PbrWait.Location = New System.Drawing.Point(12, 12)
        Me.PbrWait.MarqueeAnimationSpeed = 50
        Me.PbrWait.Name = "PbrWait"
        Me.PbrWait.Size = New System.Drawing.Size(296, 22)
        Me.PbrWait.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.PbrWait.TabIndex = 0
        '
        'LblProgress
        '
        Me.LblProgress.Location = New System.Drawing.Point(12, 42)
        Me.LblProgress.Name = "LblProgress"
        Me.LblProgress.Size = New System.Drawing.Size(296, 18)
        Me.LblProgress.TabIndex = 1
        Me.LblProgress.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FrmProgressDialog
        '
        Me.ClientSize = New System.Drawing.Size(320, 70)
        Me.ControlBox = False
        Me.Controls.Add(Me.LblProgress)
        Me.Controls.Add(Me.PbrWait)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmProgressDialog"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BgwWait As System.ComponentModel.BackgroundWorker
    Friend WithEvents PbrWait As System.Windows.Forms.ProgressBar
    Friend WithEvents LblProgress As System.Windows.Forms.Label
End Class
