<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormNotice
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ButtonOK_NoticeDialog = New System.Windows.Forms.Button()
        Me.Label_NoticeDialog = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'ButtonOK_NoticeDialog
        '
        Me.ButtonOK_NoticeDialog.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonOK_NoticeDialog.Location = New System.Drawing.Point(173, 68)
        Me.ButtonOK_NoticeDialog.Name = "ButtonOK_NoticeDialog"
        Me.ButtonOK_NoticeDialog.Size = New System.Drawing.Size(90, 30)
        Me.ButtonOK_NoticeDialog.TabIndex = 0
        Me.ButtonOK_NoticeDialog.Text = "OK"
        Me.ButtonOK_NoticeDialog.UseVisualStyleBackColor = True
        '
        'Label_NoticeDialog
        '
        Me.Label_NoticeDialog.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_NoticeDialog.Location = New System.Drawing.Point(79, 15)
        Me.Label_NoticeDialog.Name = "Label_NoticeDialog"
        Me.Label_NoticeDialog.Size = New System.Drawing.Size(339, 43)
        Me.Label_NoticeDialog.TabIndex = 1
        Me.Label_NoticeDialog.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.Image = My.Resources.Resources.icon_2y_64
        Me.Label1.Location = New System.Drawing.Point(4, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 65)
        Me.Label1.TabIndex = 2
        Me.Label1.Visible = False
        '
        'FormNotice
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(430, 105)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label_NoticeDialog)
        Me.Controls.Add(Me.ButtonOK_NoticeDialog)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormNotice"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Notification message"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ButtonOK_NoticeDialog As System.Windows.Forms.Button
    Friend WithEvents Label_NoticeDialog As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
