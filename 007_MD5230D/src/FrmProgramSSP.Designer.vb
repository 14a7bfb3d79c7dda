<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmProgramSSP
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmProgramSSP))
        Me.LblSSP_PulseCount = New System.Windows.Forms.Label()
        Me.Axis_Label = New System.Windows.Forms.Label()
        Me.SSP_BtnCancel = New ButtonEx.ButtonEx()
        Me.SSP_BtnOk = New ButtonEx.ButtonEx()
        Me.SSP_RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.SSP_RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.SSP_RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.SSP_RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.LblSSP_Length = New System.Windows.Forms.Label()
        Me.LblSSP_Width = New System.Windows.Forms.Label()
        Me.Label_ssp1_Length = New System.Windows.Forms.Label()
        Me.Label_ssp1_Width = New System.Windows.Forms.Label()
        Me.Label_ssp1_Count = New System.Windows.Forms.Label()
        Me.Label_ssp2_Count = New System.Windows.Forms.Label()
        Me.Label_ssp2_Width = New System.Windows.Forms.Label()
        Me.Label_ssp2_Length = New System.Windows.Forms.Label()
        Me.Label_ssp3_Count = New System.Windows.Forms.Label()
        Me.Label_ssp3_Width = New System.Windows.Forms.Label()
        Me.Label_ssp3_Length = New System.Windows.Forms.Label()
        Me.Label_ssp4_Count = New System.Windows.Forms.Label()
        Me.Label_ssp4_Width = New System.Windows.Forms.Label()
        Me.Label_ssp4_Length = New System.Windows.Forms.Label()
        Me.GcZoom1 = New GrapeCity.Win.MultiTouch.GcZoom(Me.components)
        Me.SuspendLayout()
        '
        'LblSSP_PulseCount
        '
        resources.ApplyResources(Me.LblSSP_PulseCount, "LblSSP_PulseCount")
        Me.LblSSP_PulseCount.Name = "LblSSP_PulseCount"
        '
        'Axis_Label
        '
        resources.ApplyResources(Me.Axis_Label, "Axis_Label")
        Me.Axis_Label.Name = "Axis_Label"
        '
        'SSP_BtnCancel
        '
        Me.SSP_BtnCancel.BackColor = System.Drawing.SystemColors.Control
        Me.SSP_BtnCancel.CausesValidation = False
        Me.SSP_BtnCancel.ColorMode = CType(0, Short)
        Me.SSP_BtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.SSP_BtnCancel.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.SSP_BtnCancel, "SSP_BtnCancel")
        Me.SSP_BtnCancel.Name = "SSP_BtnCancel"
        Me.SSP_BtnCancel.SelectColor = System.Drawing.Color.Empty
        Me.SSP_BtnCancel.UseVisualStyleBackColor = False
        '
        'SSP_BtnOk
        '
        Me.SSP_BtnOk.BackColor = System.Drawing.SystemColors.Control
        Me.SSP_BtnOk.ColorMode = CType(0, Short)
        Me.SSP_BtnOk.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.SSP_BtnOk, "SSP_BtnOk")
        Me.SSP_BtnOk.Name = "SSP_BtnOk"
        Me.SSP_BtnOk.SelectColor = System.Drawing.Color.Empty
        Me.SSP_BtnOk.UseVisualStyleBackColor = False
        '
        'SSP_RadioButton1
        '
        resources.ApplyResources(Me.SSP_RadioButton1, "SSP_RadioButton1")
        Me.SSP_RadioButton1.Name = "SSP_RadioButton1"
        Me.SSP_RadioButton1.UseVisualStyleBackColor = True
        '
        'SSP_RadioButton2
        '
        resources.ApplyResources(Me.SSP_RadioButton2, "SSP_RadioButton2")
        Me.SSP_RadioButton2.Name = "SSP_RadioButton2"
        Me.SSP_RadioButton2.TabStop = True
        Me.SSP_RadioButton2.UseVisualStyleBackColor = True
        '
        'SSP_RadioButton3
        '
        resources.ApplyResources(Me.SSP_RadioButton3, "SSP_RadioButton3")
        Me.SSP_RadioButton3.Name = "SSP_RadioButton3"
        Me.SSP_RadioButton3.TabStop = True
        Me.SSP_RadioButton3.UseVisualStyleBackColor = True
        '
        'SSP_RadioButton4
        '
        resources.ApplyResources(Me.SSP_RadioButton4, "SSP_RadioButton4")
        Me.SSP_RadioButton4.Name = "SSP_RadioButton4"
        Me.SSP_RadioButton4.TabStop = True
        Me.SSP_RadioButton4.UseVisualStyleBackColor = True
        '
        'LblSSP_Length
        '
        resources.ApplyResources(Me.LblSSP_Length, "LblSSP_Length")
        Me.LblSSP_Length.Name = "LblSSP_Length"
        '
        'LblSSP_Width
        '
        resources.ApplyResources(Me.LblSSP_Width, "LblSSP_Width")
        Me.LblSSP_Width.Name = "LblSSP_Width"
        '
        'Label_ssp1_Length
        '
        Me.Label_ssp1_Length.BackColor = System.Drawing.SystemColors.HighlightText
        Me.Label_ssp1_Length.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Label_ssp1_Length, "Label_ssp1_Length")
        Me.Label_ssp1_Length.Name = "Label_ssp1_Length"
        '
        'Label_ssp1_Width
        '
        Me.Label_ssp1_Width.BackColor = System.Drawing.SystemColors.HighlightText
        Me.Label_ssp1_Width.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Label_ssp1_Width, "Label_ssp1_Width")
        Me.Label_ssp1_Width.Name = "Label_ssp1_Width"
        '
        'Label_ssp1_Count
        '
        Me.Label_ssp1_Count.BackColor = System.Drawing.SystemColors.HighlightText
        Me.Label_ssp1_Count.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Label_ssp1_Count, "Label_ssp1_Count")
        Me.Label_ssp1_Count.Name = "Label_ssp1_Count"
        '
        'Label_ssp2_Count
        '
        Me.Label_ssp2_Count.BackColor = System.Drawing.SystemColors.HighlightText
        Me.Label_ssp2_Count.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Label_ssp2_Count, "Label_ssp2_Count")
        Me.Label_ssp2_Count.Name = "Label_ssp2_Count"
        '
        'Label_ssp2_Width
        '
        Me.Label_ssp2_Width.BackColor = System.Drawing.SystemColors.HighlightText
        Me.Label_ssp2_Width.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Label_ssp2_Width, "Label_ssp2_Width")
        Me.Label_ssp2_Width.Name = "Label_ssp2_Width"
        '
        'Label_ssp2_Length
        '
        Me.Label_ssp2_Length.BackColor = System.Drawing.SystemColors.HighlightText
        Me.Label_ssp2_Length.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Label_ssp2_Length, "Label_ssp2_Length")
        Me.Label_ssp2_Length.Name = "Label_ssp2_Length"
        '
        'Label_ssp3_Count
        '
        Me.Label_ssp3_Count.BackColor = System.Drawing.SystemColors.HighlightText
        Me.Label_ssp3_Count.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Label_ssp3_Count, "Label_ssp3_Count")
        Me.Label_ssp3_Count.Name = "Label_ssp3_Count"
        '
        'Label_ssp3_Width
        '
        Me.Label_ssp3_Width.BackColor = System.Drawing.SystemColors.HighlightText
        Me.Label_ssp3_Width.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Label_ssp3_Width, "Label_ssp3_Width")
        Me.Label_ssp3_Width.Name = "Label_ssp3_Width"
        '
        'Label_ssp3_Length
        '
        Me.Label_ssp3_Length.BackColor = System.Drawing.SystemColors.HighlightText
        Me.Label_ssp3_Length.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Label_ssp3_Length, "Label_ssp3_Length")
        Me.Label_ssp3_Length.Name = "Label_ssp3_Length"
        '
        'Label_ssp4_Count
        '
        Me.Label_ssp4_Count.BackColor = System.Drawing.SystemColors.HighlightText
        Me.Label_ssp4_Count.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Label_ssp4_Count, "Label_ssp4_Count")
        Me.Label_ssp4_Count.Name = "Label_ssp4_Count"
        '
        'Label_ssp4_Width
        '
        Me.Label_ssp4_Width.BackColor = System.Drawing.SystemColors.HighlightText
        Me.Label_ssp4_Width.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Label_ssp4_Width, "Label_ssp4_Width")
        Me.Label_ssp4_Width.Name = "Label_ssp4_Width"
        '
        'Label_ssp4_Length
        '
        Me.Label_ssp4_Length.BackColor = System.Drawing.SystemColors.HighlightText
        Me.Label_ssp4_Length.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Label_ssp4_Length, "Label_ssp4_Length")
        Me.Label_ssp4_Length.Name = "Label_ssp4_Length"
        '
        'GcZoom1
        '
        Me.GcZoom1.AllowMouseWheelZoom = True
        Me.GcZoom1.AllowResizeByZoom = True
        Me.GcZoom1.InnerPanelLayoutMode = CType(1, GrapeCity.Win.MultiTouch.InnerPanelLayoutMode)
        Me.GcZoom1.KeepAspectRatio = True
        Me.GcZoom1.ScrollIndicatorMode = CType(0, GrapeCity.Win.MultiTouch.ScrollIndicatorMode)
        Me.GcZoom1.Target = Me
        Me.GcZoom1.ZoomPreviewMode = CType(2, GrapeCity.Win.MultiTouch.ZoomPreviewMode)
        '
        'FrmProgramSSP
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.SSP_BtnCancel
        Me.Controls.Add(Me.Label_ssp4_Count)
        Me.Controls.Add(Me.Label_ssp4_Width)
        Me.Controls.Add(Me.Label_ssp4_Length)
        Me.Controls.Add(Me.Label_ssp3_Count)
        Me.Controls.Add(Me.Label_ssp3_Width)
        Me.Controls.Add(Me.Label_ssp3_Length)
        Me.Controls.Add(Me.Label_ssp2_Count)
        Me.Controls.Add(Me.Label_ssp2_Width)
        Me.Controls.Add(Me.Label_ssp2_Length)
        Me.Controls.Add(Me.Label_ssp1_Count)
        Me.Controls.Add(Me.Label_ssp1_Width)
        Me.Controls.Add(Me.Label_ssp1_Length)
        Me.Controls.Add(Me.LblSSP_PulseCount)
        Me.Controls.Add(Me.LblSSP_Width)
        Me.Controls.Add(Me.LblSSP_Length)
        Me.Controls.Add(Me.SSP_RadioButton4)
        Me.Controls.Add(Me.SSP_RadioButton3)
        Me.Controls.Add(Me.SSP_RadioButton2)
        Me.Controls.Add(Me.SSP_RadioButton1)
        Me.Controls.Add(Me.SSP_BtnCancel)
        Me.Controls.Add(Me.SSP_BtnOk)
        Me.Controls.Add(Me.Axis_Label)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmProgramSSP"
        Me.ShowInTaskbar = False
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Axis_Label As System.Windows.Forms.Label
    Friend WithEvents SSP_BtnCancel As ButtonEx.ButtonEx
    Friend WithEvents SSP_BtnOk As ButtonEx.ButtonEx
    Friend WithEvents SSP_RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents SSP_RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents SSP_RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents SSP_RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents LblSSP_Length As System.Windows.Forms.Label
    Friend WithEvents LblSSP_Width As System.Windows.Forms.Label
    Friend WithEvents Label_ssp1_Length As System.Windows.Forms.Label
    Friend WithEvents Label_ssp1_Width As System.Windows.Forms.Label
    Friend WithEvents Label_ssp1_Count As System.Windows.Forms.Label
    Friend WithEvents Label_ssp2_Count As System.Windows.Forms.Label
    Friend WithEvents Label_ssp2_Width As System.Windows.Forms.Label
    Friend WithEvents Label_ssp2_Length As System.Windows.Forms.Label
    Friend WithEvents Label_ssp3_Count As System.Windows.Forms.Label
    Friend WithEvents Label_ssp3_Width As System.Windows.Forms.Label
    Friend WithEvents Label_ssp3_Length As System.Windows.Forms.Label
    Friend WithEvents Label_ssp4_Count As System.Windows.Forms.Label
    Friend WithEvents Label_ssp4_Width As System.Windows.Forms.Label
    Friend WithEvents Label_ssp4_Length As System.Windows.Forms.Label
    Friend WithEvents GcZoom1 As GrapeCity.Win.MultiTouch.GcZoom
    Friend WithEvents LblSSP_PulseCount As Label
End Class
