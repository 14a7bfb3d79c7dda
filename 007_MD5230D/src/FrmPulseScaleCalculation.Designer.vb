<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPulseScaleCalculation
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPulseScaleCalculation))
        Me.Gbx_PulseScale = New System.Windows.Forms.GroupBox()
        Me.Gbx_PulseScaleY = New System.Windows.Forms.GroupBox()
        Me.Lbl_PulseScaleY = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Pnl_PulseScaleY = New System.Windows.Forms.Panel()
        Me.Lbl_PStep_Resolution_Y = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Lbl_PStepResolutionY = New System.Windows.Forms.Label()
        Me.Txt_PulseScale_PitchY = New System.Windows.Forms.TextBox()
        Me.Btn_Y_PulseScaleSet = New System.Windows.Forms.Button()
        Me.Lbl_PulseScaleNumerationY = New System.Windows.Forms.Label()
        Me.Lbl_PulseScaleDenominationY = New System.Windows.Forms.Label()
        Me.Txt_PulseScaleNumerationY = New System.Windows.Forms.TextBox()
        Me.Txt_PulseScaleDenominationY = New System.Windows.Forms.TextBox()
        Me.Lbl_PulseScale_StepY = New System.Windows.Forms.Label()
        Me.Btn_Y_PulseScaleCalculation = New System.Windows.Forms.Button()
        Me.Txt_PulseScale_StepY = New System.Windows.Forms.TextBox()
        Me.Lbl_PulseScale_UnitY = New System.Windows.Forms.Label()
        Me.Lbl_PulseScale_PitchY = New System.Windows.Forms.Label()
        Me.Gbx_PulseScaleX = New System.Windows.Forms.GroupBox()
        Me.Lbl_PulseScaleX = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Pnl_PulseScaleX = New System.Windows.Forms.Panel()
        Me.Lbl_PStep_Resolution_X = New System.Windows.Forms.Label()
        Me.Txt_PulseScale_PitchX = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Lbl_PStepResolutionX = New System.Windows.Forms.Label()
        Me.Btn_X_PulseScaleSet = New System.Windows.Forms.Button()
        Me.Txt_PulseScaleNumerationX = New System.Windows.Forms.TextBox()
        Me.Txt_PulseScaleDenominationX = New System.Windows.Forms.TextBox()
        Me.Lbl_PulseScaleNumerationX = New System.Windows.Forms.Label()
        Me.Lbl_PulseScaleDenominationX = New System.Windows.Forms.Label()
        Me.Btn_X_PulseScaleCalculation = New System.Windows.Forms.Button()
        Me.Lbl_PulseScale_StepX = New System.Windows.Forms.Label()
        Me.Txt_PulseScale_StepX = New System.Windows.Forms.TextBox()
        Me.Lbl_PulseScale_UnitX = New System.Windows.Forms.Label()
        Me.Lbl_PulseScale_PitchX = New System.Windows.Forms.Label()
        Me.GcZoom1 = New GrapeCity.Win.MultiTouch.GcZoom(Me.components)
        Me.BtnClose = New System.Windows.Forms.Button()
        Me.Gbx_PulseScale.SuspendLayout()
        Me.Gbx_PulseScaleY.SuspendLayout()
        Me.Gbx_PulseScaleX.SuspendLayout()
        Me.SuspendLayout()
        '
        'Gbx_PulseScale
        '
        Me.Gbx_PulseScale.Controls.Add(Me.Gbx_PulseScaleY)
        Me.Gbx_PulseScale.Controls.Add(Me.Gbx_PulseScaleX)
        Me.Gbx_PulseScale.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Gbx_PulseScale.Location = New System.Drawing.Point(12, 10)
        Me.Gbx_PulseScale.Name = "Gbx_PulseScale"
        Me.Gbx_PulseScale.Size = New System.Drawing.Size(1000, 230)
        Me.Gbx_PulseScale.TabIndex = 283
        Me.Gbx_PulseScale.TabStop = False
        Me.Gbx_PulseScale.Text = "Pulse scale calculation"
        '
        'Gbx_PulseScaleY
        '
        Me.Gbx_PulseScaleY.Controls.Add(Me.Lbl_PulseScaleY)
        Me.Gbx_PulseScaleY.Controls.Add(Me.Label4)
        Me.Gbx_PulseScaleY.Controls.Add(Me.Pnl_PulseScaleY)
        Me.Gbx_PulseScaleY.Controls.Add(Me.Lbl_PStep_Resolution_Y)
        Me.Gbx_PulseScaleY.Controls.Add(Me.Label3)
        Me.Gbx_PulseScaleY.Controls.Add(Me.Lbl_PStepResolutionY)
        Me.Gbx_PulseScaleY.Controls.Add(Me.Txt_PulseScale_PitchY)
        Me.Gbx_PulseScaleY.Controls.Add(Me.Btn_Y_PulseScaleSet)
        Me.Gbx_PulseScaleY.Controls.Add(Me.Lbl_PulseScaleNumerationY)
        Me.Gbx_PulseScaleY.Controls.Add(Me.Lbl_PulseScaleDenominationY)
        Me.Gbx_PulseScaleY.Controls.Add(Me.Txt_PulseScaleNumerationY)
        Me.Gbx_PulseScaleY.Controls.Add(Me.Txt_PulseScaleDenominationY)
        Me.Gbx_PulseScaleY.Controls.Add(Me.Lbl_PulseScale_StepY)
        Me.Gbx_PulseScaleY.Controls.Add(Me.Btn_Y_PulseScaleCalculation)
        Me.Gbx_PulseScaleY.Controls.Add(Me.Txt_PulseScale_StepY)
        Me.Gbx_PulseScaleY.Controls.Add(Me.Lbl_PulseScale_UnitY)
        Me.Gbx_PulseScaleY.Controls.Add(Me.Lbl_PulseScale_PitchY)
        Me.Gbx_PulseScaleY.Location = New System.Drawing.Point(505, 25)
        Me.Gbx_PulseScaleY.Name = "Gbx_PulseScaleY"
        Me.Gbx_PulseScaleY.Size = New System.Drawing.Size(480, 190)
        Me.Gbx_PulseScaleY.TabIndex = 311
        Me.Gbx_PulseScaleY.TabStop = False
        Me.Gbx_PulseScaleY.Text = "Y-axis pulse scale calculation"
        '
        'Lbl_PulseScaleY
        '
        Me.Lbl_PulseScaleY.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lbl_PulseScaleY.Location = New System.Drawing.Point(326, 113)
        Me.Lbl_PulseScaleY.Name = "Lbl_PulseScaleY"
        Me.Lbl_PulseScaleY.Size = New System.Drawing.Size(130, 18)
        Me.Lbl_PulseScaleY.TabIndex = 309
        Me.Lbl_PulseScaleY.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Lbl_PulseScaleY.Visible = False
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(311, 116)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(13, 13)
        Me.Label4.TabIndex = 307
        Me.Label4.Text = "＝"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label4.Visible = False
        '
        'Pnl_PulseScaleY
        '
        Me.Pnl_PulseScaleY.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pnl_PulseScaleY.Location = New System.Drawing.Point(167, 121)
        Me.Pnl_PulseScaleY.Name = "Pnl_PulseScaleY"
        Me.Pnl_PulseScaleY.Size = New System.Drawing.Size(140, 2)
        Me.Pnl_PulseScaleY.TabIndex = 305
        '
        'Lbl_PStep_Resolution_Y
        '
        Me.Lbl_PStep_Resolution_Y.AutoSize = True
        Me.Lbl_PStep_Resolution_Y.Location = New System.Drawing.Point(358, 68)
        Me.Lbl_PStep_Resolution_Y.Name = "Lbl_PStep_Resolution_Y"
        Me.Lbl_PStep_Resolution_Y.Size = New System.Drawing.Size(96, 13)
        Me.Lbl_PStep_Resolution_Y.TabIndex = 303
        Me.Lbl_PStep_Resolution_Y.Text = "Step Resolution"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(298, 68)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(13, 13)
        Me.Label3.TabIndex = 301
        Me.Label3.Text = "Ｘ"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_PStepResolutionY
        '
        Me.Lbl_PStepResolutionY.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lbl_PStepResolutionY.Location = New System.Drawing.Point(311, 65)
        Me.Lbl_PStepResolutionY.Name = "Lbl_PStepResolutionY"
        Me.Lbl_PStepResolutionY.Size = New System.Drawing.Size(45, 20)
        Me.Lbl_PStepResolutionY.TabIndex = 300
        Me.Lbl_PStepResolutionY.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Txt_PulseScale_PitchY
        '
        Me.Txt_PulseScale_PitchY.Location = New System.Drawing.Point(180, 43)
        Me.Txt_PulseScale_PitchY.Name = "Txt_PulseScale_PitchY"
        Me.Txt_PulseScale_PitchY.Size = New System.Drawing.Size(115, 21)
        Me.Txt_PulseScale_PitchY.TabIndex = 261
        Me.Txt_PulseScale_PitchY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Btn_Y_PulseScaleSet
        '
        Me.Btn_Y_PulseScaleSet.Location = New System.Drawing.Point(205, 150)
        Me.Btn_Y_PulseScaleSet.Name = "Btn_Y_PulseScaleSet"
        Me.Btn_Y_PulseScaleSet.Size = New System.Drawing.Size(70, 25)
        Me.Btn_Y_PulseScaleSet.TabIndex = 297
        Me.Btn_Y_PulseScaleSet.Text = "Set"
        Me.Btn_Y_PulseScaleSet.UseVisualStyleBackColor = True
        '
        'Lbl_PulseScaleNumerationY
        '
        Me.Lbl_PulseScaleNumerationY.BackColor = System.Drawing.SystemColors.Control
        Me.Lbl_PulseScaleNumerationY.Cursor = System.Windows.Forms.Cursors.Default
        Me.Lbl_PulseScaleNumerationY.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_PulseScaleNumerationY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Lbl_PulseScaleNumerationY.Location = New System.Drawing.Point(19, 99)
        Me.Lbl_PulseScaleNumerationY.Name = "Lbl_PulseScaleNumerationY"
        Me.Lbl_PulseScaleNumerationY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Lbl_PulseScaleNumerationY.Size = New System.Drawing.Size(160, 20)
        Me.Lbl_PulseScaleNumerationY.TabIndex = 294
        Me.Lbl_PulseScaleNumerationY.Text = "Pulse Scale Numeration"
        Me.Lbl_PulseScaleNumerationY.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_PulseScaleDenominationY
        '
        Me.Lbl_PulseScaleDenominationY.BackColor = System.Drawing.SystemColors.Control
        Me.Lbl_PulseScaleDenominationY.Cursor = System.Windows.Forms.Cursors.Default
        Me.Lbl_PulseScaleDenominationY.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_PulseScaleDenominationY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Lbl_PulseScaleDenominationY.Location = New System.Drawing.Point(19, 124)
        Me.Lbl_PulseScaleDenominationY.Name = "Lbl_PulseScaleDenominationY"
        Me.Lbl_PulseScaleDenominationY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Lbl_PulseScaleDenominationY.Size = New System.Drawing.Size(160, 20)
        Me.Lbl_PulseScaleDenominationY.TabIndex = 295
        Me.Lbl_PulseScaleDenominationY.Text = "Pulse Scale Denomination"
        Me.Lbl_PulseScaleDenominationY.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Txt_PulseScaleNumerationY
        '
        Me.Txt_PulseScaleNumerationY.AcceptsReturn = True
        Me.Txt_PulseScaleNumerationY.BackColor = System.Drawing.SystemColors.Control
        Me.Txt_PulseScaleNumerationY.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Txt_PulseScaleNumerationY.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txt_PulseScaleNumerationY.ForeColor = System.Drawing.Color.Black
        Me.Txt_PulseScaleNumerationY.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.Txt_PulseScaleNumerationY.Location = New System.Drawing.Point(181, 99)
        Me.Txt_PulseScaleNumerationY.MaxLength = 1
        Me.Txt_PulseScaleNumerationY.Name = "Txt_PulseScaleNumerationY"
        Me.Txt_PulseScaleNumerationY.ReadOnly = True
        Me.Txt_PulseScaleNumerationY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Txt_PulseScaleNumerationY.Size = New System.Drawing.Size(115, 21)
        Me.Txt_PulseScaleNumerationY.TabIndex = 291
        Me.Txt_PulseScaleNumerationY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Txt_PulseScaleDenominationY
        '
        Me.Txt_PulseScaleDenominationY.AcceptsReturn = True
        Me.Txt_PulseScaleDenominationY.BackColor = System.Drawing.SystemColors.Control
        Me.Txt_PulseScaleDenominationY.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Txt_PulseScaleDenominationY.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txt_PulseScaleDenominationY.ForeColor = System.Drawing.Color.Black
        Me.Txt_PulseScaleDenominationY.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.Txt_PulseScaleDenominationY.Location = New System.Drawing.Point(181, 124)
        Me.Txt_PulseScaleDenominationY.MaxLength = 10
        Me.Txt_PulseScaleDenominationY.Name = "Txt_PulseScaleDenominationY"
        Me.Txt_PulseScaleDenominationY.ReadOnly = True
        Me.Txt_PulseScaleDenominationY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Txt_PulseScaleDenominationY.Size = New System.Drawing.Size(115, 21)
        Me.Txt_PulseScaleDenominationY.TabIndex = 293
        Me.Txt_PulseScaleDenominationY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Lbl_PulseScale_StepY
        '
        Me.Lbl_PulseScale_StepY.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_PulseScale_StepY.Location = New System.Drawing.Point(9, 69)
        Me.Lbl_PulseScale_StepY.Name = "Lbl_PulseScale_StepY"
        Me.Lbl_PulseScale_StepY.Size = New System.Drawing.Size(170, 15)
        Me.Lbl_PulseScale_StepY.TabIndex = 287
        Me.Lbl_PulseScale_StepY.Text = "Basic step number of motor"
        Me.Lbl_PulseScale_StepY.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Btn_Y_PulseScaleCalculation
        '
        Me.Btn_Y_PulseScaleCalculation.BackColor = System.Drawing.Color.Silver
        Me.Btn_Y_PulseScaleCalculation.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Y_PulseScaleCalculation.ForeColor = System.Drawing.Color.Black
        Me.Btn_Y_PulseScaleCalculation.Location = New System.Drawing.Point(133, 17)
        Me.Btn_Y_PulseScaleCalculation.Name = "Btn_Y_PulseScaleCalculation"
        Me.Btn_Y_PulseScaleCalculation.Size = New System.Drawing.Size(215, 23)
        Me.Btn_Y_PulseScaleCalculation.TabIndex = 265
        Me.Btn_Y_PulseScaleCalculation.Text = "Y-axis pulse scale calculation"
        Me.Btn_Y_PulseScaleCalculation.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Btn_Y_PulseScaleCalculation.UseVisualStyleBackColor = False
        '
        'Txt_PulseScale_StepY
        '
        Me.Txt_PulseScale_StepY.ForeColor = System.Drawing.Color.Black
        Me.Txt_PulseScale_StepY.Location = New System.Drawing.Point(180, 65)
        Me.Txt_PulseScale_StepY.Name = "Txt_PulseScale_StepY"
        Me.Txt_PulseScale_StepY.ReadOnly = True
        Me.Txt_PulseScale_StepY.Size = New System.Drawing.Size(115, 21)
        Me.Txt_PulseScale_StepY.TabIndex = 262
        Me.Txt_PulseScale_StepY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Lbl_PulseScale_UnitY
        '
        Me.Lbl_PulseScale_UnitY.BackColor = System.Drawing.SystemColors.Control
        Me.Lbl_PulseScale_UnitY.Cursor = System.Windows.Forms.Cursors.Default
        Me.Lbl_PulseScale_UnitY.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_PulseScale_UnitY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Lbl_PulseScale_UnitY.Location = New System.Drawing.Point(295, 43)
        Me.Lbl_PulseScale_UnitY.Name = "Lbl_PulseScale_UnitY"
        Me.Lbl_PulseScale_UnitY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Lbl_PulseScale_UnitY.Size = New System.Drawing.Size(47, 20)
        Me.Lbl_PulseScale_UnitY.TabIndex = 258
        Me.Lbl_PulseScale_UnitY.Text = "[pulse]"
        Me.Lbl_PulseScale_UnitY.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_PulseScale_PitchY
        '
        Me.Lbl_PulseScale_PitchY.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_PulseScale_PitchY.Location = New System.Drawing.Point(9, 39)
        Me.Lbl_PulseScale_PitchY.Name = "Lbl_PulseScale_PitchY"
        Me.Lbl_PulseScale_PitchY.Size = New System.Drawing.Size(170, 28)
        Me.Lbl_PulseScale_PitchY.TabIndex = 286
        Me.Lbl_PulseScale_PitchY.Text = "Moving distance of one rotation of motor"
        Me.Lbl_PulseScale_PitchY.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Gbx_PulseScaleX
        '
        Me.Gbx_PulseScaleX.Controls.Add(Me.Lbl_PulseScaleX)
        Me.Gbx_PulseScaleX.Controls.Add(Me.Label1)
        Me.Gbx_PulseScaleX.Controls.Add(Me.Pnl_PulseScaleX)
        Me.Gbx_PulseScaleX.Controls.Add(Me.Lbl_PStep_Resolution_X)
        Me.Gbx_PulseScaleX.Controls.Add(Me.Txt_PulseScale_PitchX)
        Me.Gbx_PulseScaleX.Controls.Add(Me.Label2)
        Me.Gbx_PulseScaleX.Controls.Add(Me.Lbl_PStepResolutionX)
        Me.Gbx_PulseScaleX.Controls.Add(Me.Btn_X_PulseScaleSet)
        Me.Gbx_PulseScaleX.Controls.Add(Me.Txt_PulseScaleNumerationX)
        Me.Gbx_PulseScaleX.Controls.Add(Me.Txt_PulseScaleDenominationX)
        Me.Gbx_PulseScaleX.Controls.Add(Me.Lbl_PulseScaleNumerationX)
        Me.Gbx_PulseScaleX.Controls.Add(Me.Lbl_PulseScaleDenominationX)
        Me.Gbx_PulseScaleX.Controls.Add(Me.Btn_X_PulseScaleCalculation)
        Me.Gbx_PulseScaleX.Controls.Add(Me.Lbl_PulseScale_StepX)
        Me.Gbx_PulseScaleX.Controls.Add(Me.Txt_PulseScale_StepX)
        Me.Gbx_PulseScaleX.Controls.Add(Me.Lbl_PulseScale_UnitX)
        Me.Gbx_PulseScaleX.Controls.Add(Me.Lbl_PulseScale_PitchX)
        Me.Gbx_PulseScaleX.Location = New System.Drawing.Point(15, 25)
        Me.Gbx_PulseScaleX.Name = "Gbx_PulseScaleX"
        Me.Gbx_PulseScaleX.Size = New System.Drawing.Size(480, 190)
        Me.Gbx_PulseScaleX.TabIndex = 310
        Me.Gbx_PulseScaleX.TabStop = False
        Me.Gbx_PulseScaleX.Text = "X-axis pulse scale calculation"
        '
        'Lbl_PulseScaleX
        '
        Me.Lbl_PulseScaleX.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lbl_PulseScaleX.Location = New System.Drawing.Point(327, 113)
        Me.Lbl_PulseScaleX.Name = "Lbl_PulseScaleX"
        Me.Lbl_PulseScaleX.Size = New System.Drawing.Size(130, 18)
        Me.Lbl_PulseScaleX.TabIndex = 308
        Me.Lbl_PulseScaleX.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Lbl_PulseScaleX.Visible = False
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(312, 116)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(13, 13)
        Me.Label1.TabIndex = 306
        Me.Label1.Text = "＝"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label1.Visible = False
        '
        'Pnl_PulseScaleX
        '
        Me.Pnl_PulseScaleX.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pnl_PulseScaleX.Location = New System.Drawing.Point(167, 121)
        Me.Pnl_PulseScaleX.Name = "Pnl_PulseScaleX"
        Me.Pnl_PulseScaleX.Size = New System.Drawing.Size(140, 2)
        Me.Pnl_PulseScaleX.TabIndex = 304
        '
        'Lbl_PStep_Resolution_X
        '
        Me.Lbl_PStep_Resolution_X.AutoSize = True
        Me.Lbl_PStep_Resolution_X.Location = New System.Drawing.Point(358, 68)
        Me.Lbl_PStep_Resolution_X.Name = "Lbl_PStep_Resolution_X"
        Me.Lbl_PStep_Resolution_X.Size = New System.Drawing.Size(96, 13)
        Me.Lbl_PStep_Resolution_X.TabIndex = 302
        Me.Lbl_PStep_Resolution_X.Text = "Step Resolution"
        '
        'Txt_PulseScale_PitchX
        '
        Me.Txt_PulseScale_PitchX.Location = New System.Drawing.Point(180, 43)
        Me.Txt_PulseScale_PitchX.Name = "Txt_PulseScale_PitchX"
        Me.Txt_PulseScale_PitchX.Size = New System.Drawing.Size(115, 21)
        Me.Txt_PulseScale_PitchX.TabIndex = 0
        Me.Txt_PulseScale_PitchX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(298, 68)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(13, 13)
        Me.Label2.TabIndex = 299
        Me.Label2.Text = "Ｘ"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_PStepResolutionX
        '
        Me.Lbl_PStepResolutionX.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lbl_PStepResolutionX.Location = New System.Drawing.Point(311, 65)
        Me.Lbl_PStepResolutionX.Name = "Lbl_PStepResolutionX"
        Me.Lbl_PStepResolutionX.Size = New System.Drawing.Size(45, 20)
        Me.Lbl_PStepResolutionX.TabIndex = 298
        Me.Lbl_PStepResolutionX.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Btn_X_PulseScaleSet
        '
        Me.Btn_X_PulseScaleSet.Location = New System.Drawing.Point(205, 150)
        Me.Btn_X_PulseScaleSet.Name = "Btn_X_PulseScaleSet"
        Me.Btn_X_PulseScaleSet.Size = New System.Drawing.Size(70, 25)
        Me.Btn_X_PulseScaleSet.TabIndex = 296
        Me.Btn_X_PulseScaleSet.Text = "Set"
        Me.Btn_X_PulseScaleSet.UseVisualStyleBackColor = True
        '
        'Txt_PulseScaleNumerationX
        '
        Me.Txt_PulseScaleNumerationX.AcceptsReturn = True
        Me.Txt_PulseScaleNumerationX.BackColor = System.Drawing.SystemColors.Control
        Me.Txt_PulseScaleNumerationX.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Txt_PulseScaleNumerationX.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txt_PulseScaleNumerationX.ForeColor = System.Drawing.Color.Black
        Me.Txt_PulseScaleNumerationX.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.Txt_PulseScaleNumerationX.Location = New System.Drawing.Point(181, 99)
        Me.Txt_PulseScaleNumerationX.MaxLength = 10
        Me.Txt_PulseScaleNumerationX.Name = "Txt_PulseScaleNumerationX"
        Me.Txt_PulseScaleNumerationX.ReadOnly = True
        Me.Txt_PulseScaleNumerationX.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Txt_PulseScaleNumerationX.Size = New System.Drawing.Size(115, 21)
        Me.Txt_PulseScaleNumerationX.TabIndex = 290
        Me.Txt_PulseScaleNumerationX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Txt_PulseScaleDenominationX
        '
        Me.Txt_PulseScaleDenominationX.AcceptsReturn = True
        Me.Txt_PulseScaleDenominationX.BackColor = System.Drawing.SystemColors.Control
        Me.Txt_PulseScaleDenominationX.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Txt_PulseScaleDenominationX.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txt_PulseScaleDenominationX.ForeColor = System.Drawing.Color.Black
        Me.Txt_PulseScaleDenominationX.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.Txt_PulseScaleDenominationX.Location = New System.Drawing.Point(181, 124)
        Me.Txt_PulseScaleDenominationX.MaxLength = 10
        Me.Txt_PulseScaleDenominationX.Name = "Txt_PulseScaleDenominationX"
        Me.Txt_PulseScaleDenominationX.ReadOnly = True
        Me.Txt_PulseScaleDenominationX.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Txt_PulseScaleDenominationX.Size = New System.Drawing.Size(115, 21)
        Me.Txt_PulseScaleDenominationX.TabIndex = 292
        Me.Txt_PulseScaleDenominationX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Lbl_PulseScaleNumerationX
        '
        Me.Lbl_PulseScaleNumerationX.BackColor = System.Drawing.SystemColors.Control
        Me.Lbl_PulseScaleNumerationX.Cursor = System.Windows.Forms.Cursors.Default
        Me.Lbl_PulseScaleNumerationX.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_PulseScaleNumerationX.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Lbl_PulseScaleNumerationX.Location = New System.Drawing.Point(19, 99)
        Me.Lbl_PulseScaleNumerationX.Name = "Lbl_PulseScaleNumerationX"
        Me.Lbl_PulseScaleNumerationX.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Lbl_PulseScaleNumerationX.Size = New System.Drawing.Size(160, 20)
        Me.Lbl_PulseScaleNumerationX.TabIndex = 288
        Me.Lbl_PulseScaleNumerationX.Text = "Pulse Scale Numeration"
        Me.Lbl_PulseScaleNumerationX.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_PulseScaleDenominationX
        '
        Me.Lbl_PulseScaleDenominationX.BackColor = System.Drawing.SystemColors.Control
        Me.Lbl_PulseScaleDenominationX.Cursor = System.Windows.Forms.Cursors.Default
        Me.Lbl_PulseScaleDenominationX.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_PulseScaleDenominationX.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Lbl_PulseScaleDenominationX.Location = New System.Drawing.Point(19, 124)
        Me.Lbl_PulseScaleDenominationX.Name = "Lbl_PulseScaleDenominationX"
        Me.Lbl_PulseScaleDenominationX.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Lbl_PulseScaleDenominationX.Size = New System.Drawing.Size(160, 20)
        Me.Lbl_PulseScaleDenominationX.TabIndex = 289
        Me.Lbl_PulseScaleDenominationX.Text = "Pulse Scale Denomination"
        Me.Lbl_PulseScaleDenominationX.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Btn_X_PulseScaleCalculation
        '
        Me.Btn_X_PulseScaleCalculation.BackColor = System.Drawing.Color.Silver
        Me.Btn_X_PulseScaleCalculation.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_X_PulseScaleCalculation.ForeColor = System.Drawing.Color.Black
        Me.Btn_X_PulseScaleCalculation.Location = New System.Drawing.Point(133, 17)
        Me.Btn_X_PulseScaleCalculation.Name = "Btn_X_PulseScaleCalculation"
        Me.Btn_X_PulseScaleCalculation.Size = New System.Drawing.Size(215, 23)
        Me.Btn_X_PulseScaleCalculation.TabIndex = 284
        Me.Btn_X_PulseScaleCalculation.Text = "X-axis pulse scale calculation"
        Me.Btn_X_PulseScaleCalculation.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Btn_X_PulseScaleCalculation.UseVisualStyleBackColor = False
        '
        'Lbl_PulseScale_StepX
        '
        Me.Lbl_PulseScale_StepX.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_PulseScale_StepX.Location = New System.Drawing.Point(9, 69)
        Me.Lbl_PulseScale_StepX.Name = "Lbl_PulseScale_StepX"
        Me.Lbl_PulseScale_StepX.Size = New System.Drawing.Size(170, 15)
        Me.Lbl_PulseScale_StepX.TabIndex = 260
        Me.Lbl_PulseScale_StepX.Text = "Basic step number of motor"
        Me.Lbl_PulseScale_StepX.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Txt_PulseScale_StepX
        '
        Me.Txt_PulseScale_StepX.ForeColor = System.Drawing.Color.Black
        Me.Txt_PulseScale_StepX.Location = New System.Drawing.Point(180, 65)
        Me.Txt_PulseScale_StepX.Name = "Txt_PulseScale_StepX"
        Me.Txt_PulseScale_StepX.ReadOnly = True
        Me.Txt_PulseScale_StepX.Size = New System.Drawing.Size(115, 21)
        Me.Txt_PulseScale_StepX.TabIndex = 1
        Me.Txt_PulseScale_StepX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Lbl_PulseScale_UnitX
        '
        Me.Lbl_PulseScale_UnitX.BackColor = System.Drawing.SystemColors.Control
        Me.Lbl_PulseScale_UnitX.Cursor = System.Windows.Forms.Cursors.Default
        Me.Lbl_PulseScale_UnitX.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_PulseScale_UnitX.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Lbl_PulseScale_UnitX.Location = New System.Drawing.Point(295, 43)
        Me.Lbl_PulseScale_UnitX.Name = "Lbl_PulseScale_UnitX"
        Me.Lbl_PulseScale_UnitX.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Lbl_PulseScale_UnitX.Size = New System.Drawing.Size(47, 20)
        Me.Lbl_PulseScale_UnitX.TabIndex = 285
        Me.Lbl_PulseScale_UnitX.Text = "[pulse]"
        Me.Lbl_PulseScale_UnitX.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_PulseScale_PitchX
        '
        Me.Lbl_PulseScale_PitchX.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_PulseScale_PitchX.Location = New System.Drawing.Point(9, 39)
        Me.Lbl_PulseScale_PitchX.Name = "Lbl_PulseScale_PitchX"
        Me.Lbl_PulseScale_PitchX.Size = New System.Drawing.Size(170, 28)
        Me.Lbl_PulseScale_PitchX.TabIndex = 259
        Me.Lbl_PulseScale_PitchX.Text = "Moving distance of one rotation of motor"
        Me.Lbl_PulseScale_PitchX.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GcZoom1
        '
        Me.GcZoom1.AllowMouseWheelZoom = True
        Me.GcZoom1.InnerPanelLayoutMode = GrapeCity.Win.MultiTouch.InnerPanelLayoutMode.CenterLeftTop
        Me.GcZoom1.KeepAspectRatio = True
        Me.GcZoom1.ScrollIndicatorMode = GrapeCity.Win.MultiTouch.ScrollIndicatorMode.None
        Me.GcZoom1.Target = Me
        Me.GcZoom1.ZoomPreviewMode = GrapeCity.Win.MultiTouch.ZoomPreviewMode.Zoom
        Me.GcZoom1.ZoomSnapDistance = 0.01!
        '
        'BtnClose
        '
        Me.BtnClose.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnClose.Location = New System.Drawing.Point(930, 246)
        Me.BtnClose.Name = "BtnClose"
        Me.BtnClose.Size = New System.Drawing.Size(80, 30)
        Me.BtnClose.TabIndex = 284
        Me.BtnClose.Text = "Close"
        Me.BtnClose.UseVisualStyleBackColor = True
        '
        'FrmPulseScaleCalculation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1024, 282)
        Me.Controls.Add(Me.BtnClose)
        Me.Controls.Add(Me.Gbx_PulseScale)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "FrmPulseScaleCalculation"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Pulse scale calculation tool"
        Me.Gbx_PulseScale.ResumeLayout(False)
        Me.Gbx_PulseScaleY.ResumeLayout(False)
        Me.Gbx_PulseScaleY.PerformLayout()
        Me.Gbx_PulseScaleX.ResumeLayout(False)
        Me.Gbx_PulseScaleX.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Gbx_PulseScale As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_PulseScale_StepY As System.Windows.Forms.Label
    Friend WithEvents Lbl_PulseScale_PitchY As System.Windows.Forms.Label
    Public WithEvents Lbl_PulseScale_UnitX As System.Windows.Forms.Label
    Friend WithEvents Btn_X_PulseScaleCalculation As System.Windows.Forms.Button
    Friend WithEvents Btn_Y_PulseScaleCalculation As System.Windows.Forms.Button
    Friend WithEvents Txt_PulseScale_StepY As System.Windows.Forms.TextBox
    Friend WithEvents Txt_PulseScale_PitchY As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_PulseScale_StepX As System.Windows.Forms.Label
    Friend WithEvents Lbl_PulseScale_PitchX As System.Windows.Forms.Label
    Public WithEvents Lbl_PulseScale_UnitY As System.Windows.Forms.Label
    Friend WithEvents Txt_PulseScale_StepX As System.Windows.Forms.TextBox
    Friend WithEvents Txt_PulseScale_PitchX As System.Windows.Forms.TextBox
    Public WithEvents Lbl_PulseScaleNumerationX As System.Windows.Forms.Label
    Public WithEvents Lbl_PulseScaleDenominationX As System.Windows.Forms.Label
    Public WithEvents Lbl_PulseScaleNumerationY As System.Windows.Forms.Label
    Public WithEvents Lbl_PulseScaleDenominationY As System.Windows.Forms.Label
    Public WithEvents Txt_PulseScaleNumerationX As System.Windows.Forms.TextBox
    Public WithEvents Txt_PulseScaleNumerationY As System.Windows.Forms.TextBox
    Public WithEvents Txt_PulseScaleDenominationX As System.Windows.Forms.TextBox
    Public WithEvents Txt_PulseScaleDenominationY As System.Windows.Forms.TextBox
    Friend WithEvents Btn_Y_PulseScaleSet As System.Windows.Forms.Button
    Friend WithEvents Btn_X_PulseScaleSet As System.Windows.Forms.Button
    Friend WithEvents Lbl_PStepResolutionX As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_PStepResolutionY As System.Windows.Forms.Label
    Friend WithEvents Lbl_PStep_Resolution_Y As System.Windows.Forms.Label
    Friend WithEvents Lbl_PStep_Resolution_X As System.Windows.Forms.Label
    Friend WithEvents Pnl_PulseScaleX As System.Windows.Forms.Panel
    Friend WithEvents Pnl_PulseScaleY As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Lbl_PulseScaleY As System.Windows.Forms.Label
    Friend WithEvents Lbl_PulseScaleX As System.Windows.Forms.Label
    Friend WithEvents Gbx_PulseScaleY As System.Windows.Forms.GroupBox
    Friend WithEvents Gbx_PulseScaleX As System.Windows.Forms.GroupBox
    Private WithEvents GcZoom1 As GrapeCity.Win.MultiTouch.GcZoom
    Friend WithEvents BtnClose As System.Windows.Forms.Button
End Class
