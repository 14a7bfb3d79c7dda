<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmEncoderScaleCalculation
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmEncoderScaleCalculation))
        Me.Gbx_EncoderScale = New System.Windows.Forms.GroupBox()
        Me.Gbx_EncoderScaleY = New System.Windows.Forms.GroupBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Lbl_E_Y_Multiplication = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Lbl_EncoderScaleY = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Pnl_EncoderScaleY = New System.Windows.Forms.Panel()
        Me.Lbl_EStep_Resolution_Y = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Lbl_EStepResolutionY = New System.Windows.Forms.Label()
        Me.Btn_Y_EncoderScaleSet = New System.Windows.Forms.Button()
        Me.Lbl_EncoderScaleNumerationY = New System.Windows.Forms.Label()
        Me.Lbl_EncoderScaleDenominationY = New System.Windows.Forms.Label()
        Me.Txt_EncoderScaleNumerationY = New System.Windows.Forms.TextBox()
        Me.Txt_EncoderScaleDenominationY = New System.Windows.Forms.TextBox()
        Me.Lbl_EncoderScale_StepY = New System.Windows.Forms.Label()
        Me.Btn_Y_EncoderScaleCalculation = New System.Windows.Forms.Button()
        Me.Txt_EncoderScale_StepY = New System.Windows.Forms.TextBox()
        Me.Txt_EncoderScale_CountY = New System.Windows.Forms.TextBox()
        Me.Lbl_EncoderScale_CountY = New System.Windows.Forms.Label()
        Me.Gbx_EncoderScaleX = New System.Windows.Forms.GroupBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Lbl_E_X_Multiplication = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Lbl_EncoderScaleX = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Pnl_EncoderScaleX = New System.Windows.Forms.Panel()
        Me.Lbl_EStep_Resolution_X = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Lbl_EStepResolutionX = New System.Windows.Forms.Label()
        Me.Btn_X_EncoderScaleSet = New System.Windows.Forms.Button()
        Me.Txt_EncoderScaleNumerationX = New System.Windows.Forms.TextBox()
        Me.Txt_EncoderScaleDenominationX = New System.Windows.Forms.TextBox()
        Me.Lbl_EncoderScaleNumerationX = New System.Windows.Forms.Label()
        Me.Lbl_EncoderScaleDenominationX = New System.Windows.Forms.Label()
        Me.Btn_X_EncoderScaleCalculation = New System.Windows.Forms.Button()
        Me.Lbl_EncoderScale_StepX = New System.Windows.Forms.Label()
        Me.Txt_EncoderScale_StepX = New System.Windows.Forms.TextBox()
        Me.Txt_EncoderScale_CountX = New System.Windows.Forms.TextBox()
        Me.Lbl_EncoderScale_CountX = New System.Windows.Forms.Label()
        Me.BtnClose = New System.Windows.Forms.Button()
        Me.GcZoom1 = New GrapeCity.Win.MultiTouch.GcZoom(Me.components)
        Me.Gbx_EncoderScale.SuspendLayout()
        Me.Gbx_EncoderScaleY.SuspendLayout()
        Me.Gbx_EncoderScaleX.SuspendLayout()
        Me.SuspendLayout()
        '
        'Gbx_EncoderScale
        '
        Me.Gbx_EncoderScale.Controls.Add(Me.Gbx_EncoderScaleY)
        Me.Gbx_EncoderScale.Controls.Add(Me.Gbx_EncoderScaleX)
        Me.Gbx_EncoderScale.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Gbx_EncoderScale.Location = New System.Drawing.Point(12, 10)
        Me.Gbx_EncoderScale.Name = "Gbx_EncoderScale"
        Me.Gbx_EncoderScale.Size = New System.Drawing.Size(1000, 230)
        Me.Gbx_EncoderScale.TabIndex = 285
        Me.Gbx_EncoderScale.TabStop = False
        Me.Gbx_EncoderScale.Text = "Encoder scale calculation"
        '
        'Gbx_EncoderScaleY
        '
        Me.Gbx_EncoderScaleY.Controls.Add(Me.Label13)
        Me.Gbx_EncoderScaleY.Controls.Add(Me.Lbl_E_Y_Multiplication)
        Me.Gbx_EncoderScaleY.Controls.Add(Me.Label12)
        Me.Gbx_EncoderScaleY.Controls.Add(Me.Lbl_EncoderScaleY)
        Me.Gbx_EncoderScaleY.Controls.Add(Me.Label6)
        Me.Gbx_EncoderScaleY.Controls.Add(Me.Pnl_EncoderScaleY)
        Me.Gbx_EncoderScaleY.Controls.Add(Me.Lbl_EStep_Resolution_Y)
        Me.Gbx_EncoderScaleY.Controls.Add(Me.Label11)
        Me.Gbx_EncoderScaleY.Controls.Add(Me.Lbl_EStepResolutionY)
        Me.Gbx_EncoderScaleY.Controls.Add(Me.Btn_Y_EncoderScaleSet)
        Me.Gbx_EncoderScaleY.Controls.Add(Me.Lbl_EncoderScaleNumerationY)
        Me.Gbx_EncoderScaleY.Controls.Add(Me.Lbl_EncoderScaleDenominationY)
        Me.Gbx_EncoderScaleY.Controls.Add(Me.Txt_EncoderScaleNumerationY)
        Me.Gbx_EncoderScaleY.Controls.Add(Me.Txt_EncoderScaleDenominationY)
        Me.Gbx_EncoderScaleY.Controls.Add(Me.Lbl_EncoderScale_StepY)
        Me.Gbx_EncoderScaleY.Controls.Add(Me.Btn_Y_EncoderScaleCalculation)
        Me.Gbx_EncoderScaleY.Controls.Add(Me.Txt_EncoderScale_StepY)
        Me.Gbx_EncoderScaleY.Controls.Add(Me.Txt_EncoderScale_CountY)
        Me.Gbx_EncoderScaleY.Controls.Add(Me.Lbl_EncoderScale_CountY)
        Me.Gbx_EncoderScaleY.Location = New System.Drawing.Point(505, 25)
        Me.Gbx_EncoderScaleY.Name = "Gbx_EncoderScaleY"
        Me.Gbx_EncoderScaleY.Size = New System.Drawing.Size(480, 190)
        Me.Gbx_EncoderScaleY.TabIndex = 316
        Me.Gbx_EncoderScaleY.TabStop = False
        Me.Gbx_EncoderScaleY.Text = "Y-axis encoder scale calculation"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(311, 43)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(15, 20)
        Me.Label13.TabIndex = 315
        Me.Label13.Text = "4"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_E_Y_Multiplication
        '
        Me.Lbl_E_Y_Multiplication.Location = New System.Drawing.Point(323, 43)
        Me.Lbl_E_Y_Multiplication.Name = "Lbl_E_Y_Multiplication"
        Me.Lbl_E_Y_Multiplication.Size = New System.Drawing.Size(111, 20)
        Me.Lbl_E_Y_Multiplication.TabIndex = 317
        Me.Lbl_E_Y_Multiplication.Text = "Multiplication"
        Me.Lbl_E_Y_Multiplication.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(298, 47)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(13, 13)
        Me.Label12.TabIndex = 316
        Me.Label12.Text = "Ｘ"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_EncoderScaleY
        '
        Me.Lbl_EncoderScaleY.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lbl_EncoderScaleY.Location = New System.Drawing.Point(339, 113)
        Me.Lbl_EncoderScaleY.Name = "Lbl_EncoderScaleY"
        Me.Lbl_EncoderScaleY.Size = New System.Drawing.Size(130, 18)
        Me.Lbl_EncoderScaleY.TabIndex = 314
        Me.Lbl_EncoderScaleY.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Lbl_EncoderScaleY.Visible = False
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(324, 116)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(13, 13)
        Me.Label6.TabIndex = 312
        Me.Label6.Text = "＝"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label6.Visible = False
        '
        'Pnl_EncoderScaleY
        '
        Me.Pnl_EncoderScaleY.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pnl_EncoderScaleY.Location = New System.Drawing.Point(180, 121)
        Me.Pnl_EncoderScaleY.Name = "Pnl_EncoderScaleY"
        Me.Pnl_EncoderScaleY.Size = New System.Drawing.Size(140, 2)
        Me.Pnl_EncoderScaleY.TabIndex = 310
        '
        'Lbl_EStep_Resolution_Y
        '
        Me.Lbl_EStep_Resolution_Y.AutoEllipsis = True
        Me.Lbl_EStep_Resolution_Y.AutoSize = True
        Me.Lbl_EStep_Resolution_Y.Location = New System.Drawing.Point(358, 68)
        Me.Lbl_EStep_Resolution_Y.Name = "Lbl_EStep_Resolution_Y"
        Me.Lbl_EStep_Resolution_Y.Size = New System.Drawing.Size(96, 13)
        Me.Lbl_EStep_Resolution_Y.TabIndex = 308
        Me.Lbl_EStep_Resolution_Y.Text = "Step Resolution"
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(298, 68)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(13, 13)
        Me.Label11.TabIndex = 307
        Me.Label11.Text = "Ｘ"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_EStepResolutionY
        '
        Me.Lbl_EStepResolutionY.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lbl_EStepResolutionY.Location = New System.Drawing.Point(312, 65)
        Me.Lbl_EStepResolutionY.Name = "Lbl_EStepResolutionY"
        Me.Lbl_EStepResolutionY.Size = New System.Drawing.Size(45, 20)
        Me.Lbl_EStepResolutionY.TabIndex = 306
        Me.Lbl_EStepResolutionY.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Btn_Y_EncoderScaleSet
        '
        Me.Btn_Y_EncoderScaleSet.Location = New System.Drawing.Point(218, 151)
        Me.Btn_Y_EncoderScaleSet.Name = "Btn_Y_EncoderScaleSet"
        Me.Btn_Y_EncoderScaleSet.Size = New System.Drawing.Size(70, 25)
        Me.Btn_Y_EncoderScaleSet.TabIndex = 299
        Me.Btn_Y_EncoderScaleSet.Text = "Set"
        Me.Btn_Y_EncoderScaleSet.UseVisualStyleBackColor = True
        '
        'Lbl_EncoderScaleNumerationY
        '
        Me.Lbl_EncoderScaleNumerationY.BackColor = System.Drawing.SystemColors.Control
        Me.Lbl_EncoderScaleNumerationY.Cursor = System.Windows.Forms.Cursors.Default
        Me.Lbl_EncoderScaleNumerationY.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_EncoderScaleNumerationY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Lbl_EncoderScaleNumerationY.Location = New System.Drawing.Point(12, 99)
        Me.Lbl_EncoderScaleNumerationY.Name = "Lbl_EncoderScaleNumerationY"
        Me.Lbl_EncoderScaleNumerationY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Lbl_EncoderScaleNumerationY.Size = New System.Drawing.Size(179, 20)
        Me.Lbl_EncoderScaleNumerationY.TabIndex = 295
        Me.Lbl_EncoderScaleNumerationY.Text = "Encoder Scale Numeration"
        Me.Lbl_EncoderScaleNumerationY.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_EncoderScaleDenominationY
        '
        Me.Lbl_EncoderScaleDenominationY.BackColor = System.Drawing.SystemColors.Control
        Me.Lbl_EncoderScaleDenominationY.Cursor = System.Windows.Forms.Cursors.Default
        Me.Lbl_EncoderScaleDenominationY.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_EncoderScaleDenominationY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Lbl_EncoderScaleDenominationY.Location = New System.Drawing.Point(12, 124)
        Me.Lbl_EncoderScaleDenominationY.Name = "Lbl_EncoderScaleDenominationY"
        Me.Lbl_EncoderScaleDenominationY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Lbl_EncoderScaleDenominationY.Size = New System.Drawing.Size(179, 20)
        Me.Lbl_EncoderScaleDenominationY.TabIndex = 296
        Me.Lbl_EncoderScaleDenominationY.Text = "Encoder Scale Denomination"
        Me.Lbl_EncoderScaleDenominationY.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Txt_EncoderScaleNumerationY
        '
        Me.Txt_EncoderScaleNumerationY.AcceptsReturn = True
        Me.Txt_EncoderScaleNumerationY.BackColor = System.Drawing.SystemColors.Control
        Me.Txt_EncoderScaleNumerationY.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Txt_EncoderScaleNumerationY.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txt_EncoderScaleNumerationY.ForeColor = System.Drawing.Color.Black
        Me.Txt_EncoderScaleNumerationY.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.Txt_EncoderScaleNumerationY.Location = New System.Drawing.Point(193, 99)
        Me.Txt_EncoderScaleNumerationY.MaxLength = 6
        Me.Txt_EncoderScaleNumerationY.Name = "Txt_EncoderScaleNumerationY"
        Me.Txt_EncoderScaleNumerationY.ReadOnly = True
        Me.Txt_EncoderScaleNumerationY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Txt_EncoderScaleNumerationY.Size = New System.Drawing.Size(115, 21)
        Me.Txt_EncoderScaleNumerationY.TabIndex = 292
        Me.Txt_EncoderScaleNumerationY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Txt_EncoderScaleDenominationY
        '
        Me.Txt_EncoderScaleDenominationY.AcceptsReturn = True
        Me.Txt_EncoderScaleDenominationY.BackColor = System.Drawing.SystemColors.Control
        Me.Txt_EncoderScaleDenominationY.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Txt_EncoderScaleDenominationY.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txt_EncoderScaleDenominationY.ForeColor = System.Drawing.Color.Black
        Me.Txt_EncoderScaleDenominationY.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.Txt_EncoderScaleDenominationY.Location = New System.Drawing.Point(193, 124)
        Me.Txt_EncoderScaleDenominationY.MaxLength = 6
        Me.Txt_EncoderScaleDenominationY.Name = "Txt_EncoderScaleDenominationY"
        Me.Txt_EncoderScaleDenominationY.ReadOnly = True
        Me.Txt_EncoderScaleDenominationY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Txt_EncoderScaleDenominationY.Size = New System.Drawing.Size(115, 21)
        Me.Txt_EncoderScaleDenominationY.TabIndex = 294
        Me.Txt_EncoderScaleDenominationY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Lbl_EncoderScale_StepY
        '
        Me.Lbl_EncoderScale_StepY.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_EncoderScale_StepY.Location = New System.Drawing.Point(9, 69)
        Me.Lbl_EncoderScale_StepY.Name = "Lbl_EncoderScale_StepY"
        Me.Lbl_EncoderScale_StepY.Size = New System.Drawing.Size(170, 15)
        Me.Lbl_EncoderScale_StepY.TabIndex = 288
        Me.Lbl_EncoderScale_StepY.Text = "Basic step number of motor"
        Me.Lbl_EncoderScale_StepY.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Btn_Y_EncoderScaleCalculation
        '
        Me.Btn_Y_EncoderScaleCalculation.BackColor = System.Drawing.Color.Silver
        Me.Btn_Y_EncoderScaleCalculation.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Y_EncoderScaleCalculation.ForeColor = System.Drawing.Color.Black
        Me.Btn_Y_EncoderScaleCalculation.Location = New System.Drawing.Point(125, 17)
        Me.Btn_Y_EncoderScaleCalculation.Name = "Btn_Y_EncoderScaleCalculation"
        Me.Btn_Y_EncoderScaleCalculation.Size = New System.Drawing.Size(235, 23)
        Me.Btn_Y_EncoderScaleCalculation.TabIndex = 285
        Me.Btn_Y_EncoderScaleCalculation.Text = "Y-axis encoder scale calculation"
        Me.Btn_Y_EncoderScaleCalculation.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Btn_Y_EncoderScaleCalculation.UseVisualStyleBackColor = False
        '
        'Txt_EncoderScale_StepY
        '
        Me.Txt_EncoderScale_StepY.ForeColor = System.Drawing.Color.Black
        Me.Txt_EncoderScale_StepY.Location = New System.Drawing.Point(180, 65)
        Me.Txt_EncoderScale_StepY.Name = "Txt_EncoderScale_StepY"
        Me.Txt_EncoderScale_StepY.ReadOnly = True
        Me.Txt_EncoderScale_StepY.Size = New System.Drawing.Size(115, 21)
        Me.Txt_EncoderScale_StepY.TabIndex = 262
        Me.Txt_EncoderScale_StepY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Txt_EncoderScale_CountY
        '
        Me.Txt_EncoderScale_CountY.Location = New System.Drawing.Point(180, 43)
        Me.Txt_EncoderScale_CountY.Name = "Txt_EncoderScale_CountY"
        Me.Txt_EncoderScale_CountY.Size = New System.Drawing.Size(115, 21)
        Me.Txt_EncoderScale_CountY.TabIndex = 261
        Me.Txt_EncoderScale_CountY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Lbl_EncoderScale_CountY
        '
        Me.Lbl_EncoderScale_CountY.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_EncoderScale_CountY.Location = New System.Drawing.Point(9, 39)
        Me.Lbl_EncoderScale_CountY.Name = "Lbl_EncoderScale_CountY"
        Me.Lbl_EncoderScale_CountY.Size = New System.Drawing.Size(170, 28)
        Me.Lbl_EncoderScale_CountY.TabIndex = 287
        Me.Lbl_EncoderScale_CountY.Text = "Pulse number of one rotaion of encoder"
        Me.Lbl_EncoderScale_CountY.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Gbx_EncoderScaleX
        '
        Me.Gbx_EncoderScaleX.Controls.Add(Me.Label10)
        Me.Gbx_EncoderScaleX.Controls.Add(Me.Lbl_E_X_Multiplication)
        Me.Gbx_EncoderScaleX.Controls.Add(Me.Label9)
        Me.Gbx_EncoderScaleX.Controls.Add(Me.Lbl_EncoderScaleX)
        Me.Gbx_EncoderScaleX.Controls.Add(Me.Label5)
        Me.Gbx_EncoderScaleX.Controls.Add(Me.Pnl_EncoderScaleX)
        Me.Gbx_EncoderScaleX.Controls.Add(Me.Lbl_EStep_Resolution_X)
        Me.Gbx_EncoderScaleX.Controls.Add(Me.Label8)
        Me.Gbx_EncoderScaleX.Controls.Add(Me.Lbl_EStepResolutionX)
        Me.Gbx_EncoderScaleX.Controls.Add(Me.Btn_X_EncoderScaleSet)
        Me.Gbx_EncoderScaleX.Controls.Add(Me.Txt_EncoderScaleNumerationX)
        Me.Gbx_EncoderScaleX.Controls.Add(Me.Txt_EncoderScaleDenominationX)
        Me.Gbx_EncoderScaleX.Controls.Add(Me.Lbl_EncoderScaleNumerationX)
        Me.Gbx_EncoderScaleX.Controls.Add(Me.Lbl_EncoderScaleDenominationX)
        Me.Gbx_EncoderScaleX.Controls.Add(Me.Btn_X_EncoderScaleCalculation)
        Me.Gbx_EncoderScaleX.Controls.Add(Me.Lbl_EncoderScale_StepX)
        Me.Gbx_EncoderScaleX.Controls.Add(Me.Txt_EncoderScale_StepX)
        Me.Gbx_EncoderScaleX.Controls.Add(Me.Txt_EncoderScale_CountX)
        Me.Gbx_EncoderScaleX.Controls.Add(Me.Lbl_EncoderScale_CountX)
        Me.Gbx_EncoderScaleX.Location = New System.Drawing.Point(15, 25)
        Me.Gbx_EncoderScaleX.Name = "Gbx_EncoderScaleX"
        Me.Gbx_EncoderScaleX.Size = New System.Drawing.Size(480, 190)
        Me.Gbx_EncoderScaleX.TabIndex = 315
        Me.Gbx_EncoderScaleX.TabStop = False
        Me.Gbx_EncoderScaleX.Text = "X-axis encoder scale calculation"
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(311, 43)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(15, 20)
        Me.Label10.TabIndex = 314
        Me.Label10.Text = "4"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_E_X_Multiplication
        '
        Me.Lbl_E_X_Multiplication.Location = New System.Drawing.Point(323, 43)
        Me.Lbl_E_X_Multiplication.Name = "Lbl_E_X_Multiplication"
        Me.Lbl_E_X_Multiplication.Size = New System.Drawing.Size(111, 20)
        Me.Lbl_E_X_Multiplication.TabIndex = 316
        Me.Lbl_E_X_Multiplication.Text = "Multiplication"
        Me.Lbl_E_X_Multiplication.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(298, 47)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(13, 13)
        Me.Label9.TabIndex = 315
        Me.Label9.Text = "Ｘ"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_EncoderScaleX
        '
        Me.Lbl_EncoderScaleX.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lbl_EncoderScaleX.Location = New System.Drawing.Point(340, 113)
        Me.Lbl_EncoderScaleX.Name = "Lbl_EncoderScaleX"
        Me.Lbl_EncoderScaleX.Size = New System.Drawing.Size(130, 18)
        Me.Lbl_EncoderScaleX.TabIndex = 313
        Me.Lbl_EncoderScaleX.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Lbl_EncoderScaleX.Visible = False
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(325, 116)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(13, 13)
        Me.Label5.TabIndex = 311
        Me.Label5.Text = "＝"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label5.Visible = False
        '
        'Pnl_EncoderScaleX
        '
        Me.Pnl_EncoderScaleX.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pnl_EncoderScaleX.Location = New System.Drawing.Point(180, 121)
        Me.Pnl_EncoderScaleX.Name = "Pnl_EncoderScaleX"
        Me.Pnl_EncoderScaleX.Size = New System.Drawing.Size(140, 2)
        Me.Pnl_EncoderScaleX.TabIndex = 309
        '
        'Lbl_EStep_Resolution_X
        '
        Me.Lbl_EStep_Resolution_X.AutoEllipsis = True
        Me.Lbl_EStep_Resolution_X.AutoSize = True
        Me.Lbl_EStep_Resolution_X.Location = New System.Drawing.Point(358, 68)
        Me.Lbl_EStep_Resolution_X.Name = "Lbl_EStep_Resolution_X"
        Me.Lbl_EStep_Resolution_X.Size = New System.Drawing.Size(96, 13)
        Me.Lbl_EStep_Resolution_X.TabIndex = 305
        Me.Lbl_EStep_Resolution_X.Text = "Step Resolution"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(298, 68)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(13, 13)
        Me.Label8.TabIndex = 304
        Me.Label8.Text = "Ｘ"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_EStepResolutionX
        '
        Me.Lbl_EStepResolutionX.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lbl_EStepResolutionX.Location = New System.Drawing.Point(312, 65)
        Me.Lbl_EStepResolutionX.Name = "Lbl_EStepResolutionX"
        Me.Lbl_EStepResolutionX.Size = New System.Drawing.Size(45, 20)
        Me.Lbl_EStepResolutionX.TabIndex = 303
        Me.Lbl_EStepResolutionX.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Btn_X_EncoderScaleSet
        '
        Me.Btn_X_EncoderScaleSet.Location = New System.Drawing.Point(218, 150)
        Me.Btn_X_EncoderScaleSet.Name = "Btn_X_EncoderScaleSet"
        Me.Btn_X_EncoderScaleSet.Size = New System.Drawing.Size(70, 25)
        Me.Btn_X_EncoderScaleSet.TabIndex = 298
        Me.Btn_X_EncoderScaleSet.Text = "Set"
        Me.Btn_X_EncoderScaleSet.UseVisualStyleBackColor = True
        '
        'Txt_EncoderScaleNumerationX
        '
        Me.Txt_EncoderScaleNumerationX.AcceptsReturn = True
        Me.Txt_EncoderScaleNumerationX.BackColor = System.Drawing.SystemColors.Control
        Me.Txt_EncoderScaleNumerationX.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Txt_EncoderScaleNumerationX.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txt_EncoderScaleNumerationX.ForeColor = System.Drawing.Color.Black
        Me.Txt_EncoderScaleNumerationX.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.Txt_EncoderScaleNumerationX.Location = New System.Drawing.Point(194, 99)
        Me.Txt_EncoderScaleNumerationX.MaxLength = 6
        Me.Txt_EncoderScaleNumerationX.Name = "Txt_EncoderScaleNumerationX"
        Me.Txt_EncoderScaleNumerationX.ReadOnly = True
        Me.Txt_EncoderScaleNumerationX.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Txt_EncoderScaleNumerationX.Size = New System.Drawing.Size(115, 21)
        Me.Txt_EncoderScaleNumerationX.TabIndex = 291
        Me.Txt_EncoderScaleNumerationX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Txt_EncoderScaleDenominationX
        '
        Me.Txt_EncoderScaleDenominationX.AcceptsReturn = True
        Me.Txt_EncoderScaleDenominationX.BackColor = System.Drawing.SystemColors.Control
        Me.Txt_EncoderScaleDenominationX.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Txt_EncoderScaleDenominationX.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txt_EncoderScaleDenominationX.ForeColor = System.Drawing.Color.Black
        Me.Txt_EncoderScaleDenominationX.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.Txt_EncoderScaleDenominationX.Location = New System.Drawing.Point(194, 124)
        Me.Txt_EncoderScaleDenominationX.MaxLength = 10
        Me.Txt_EncoderScaleDenominationX.Name = "Txt_EncoderScaleDenominationX"
        Me.Txt_EncoderScaleDenominationX.ReadOnly = True
        Me.Txt_EncoderScaleDenominationX.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Txt_EncoderScaleDenominationX.Size = New System.Drawing.Size(115, 21)
        Me.Txt_EncoderScaleDenominationX.TabIndex = 293
        Me.Txt_EncoderScaleDenominationX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Lbl_EncoderScaleNumerationX
        '
        Me.Lbl_EncoderScaleNumerationX.BackColor = System.Drawing.SystemColors.Control
        Me.Lbl_EncoderScaleNumerationX.Cursor = System.Windows.Forms.Cursors.Default
        Me.Lbl_EncoderScaleNumerationX.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_EncoderScaleNumerationX.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Lbl_EncoderScaleNumerationX.Location = New System.Drawing.Point(13, 99)
        Me.Lbl_EncoderScaleNumerationX.Name = "Lbl_EncoderScaleNumerationX"
        Me.Lbl_EncoderScaleNumerationX.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Lbl_EncoderScaleNumerationX.Size = New System.Drawing.Size(179, 20)
        Me.Lbl_EncoderScaleNumerationX.TabIndex = 289
        Me.Lbl_EncoderScaleNumerationX.Text = "Encoder Scale Numeration"
        Me.Lbl_EncoderScaleNumerationX.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_EncoderScaleDenominationX
        '
        Me.Lbl_EncoderScaleDenominationX.BackColor = System.Drawing.SystemColors.Control
        Me.Lbl_EncoderScaleDenominationX.Cursor = System.Windows.Forms.Cursors.Default
        Me.Lbl_EncoderScaleDenominationX.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_EncoderScaleDenominationX.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Lbl_EncoderScaleDenominationX.Location = New System.Drawing.Point(13, 124)
        Me.Lbl_EncoderScaleDenominationX.Name = "Lbl_EncoderScaleDenominationX"
        Me.Lbl_EncoderScaleDenominationX.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Lbl_EncoderScaleDenominationX.Size = New System.Drawing.Size(179, 20)
        Me.Lbl_EncoderScaleDenominationX.TabIndex = 290
        Me.Lbl_EncoderScaleDenominationX.Text = "Encoder Scale Denomination"
        Me.Lbl_EncoderScaleDenominationX.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Btn_X_EncoderScaleCalculation
        '
        Me.Btn_X_EncoderScaleCalculation.BackColor = System.Drawing.Color.Silver
        Me.Btn_X_EncoderScaleCalculation.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_X_EncoderScaleCalculation.ForeColor = System.Drawing.Color.Black
        Me.Btn_X_EncoderScaleCalculation.Location = New System.Drawing.Point(125, 17)
        Me.Btn_X_EncoderScaleCalculation.Name = "Btn_X_EncoderScaleCalculation"
        Me.Btn_X_EncoderScaleCalculation.Size = New System.Drawing.Size(235, 23)
        Me.Btn_X_EncoderScaleCalculation.TabIndex = 286
        Me.Btn_X_EncoderScaleCalculation.Text = "X-axis encoder scale calculation"
        Me.Btn_X_EncoderScaleCalculation.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Btn_X_EncoderScaleCalculation.UseVisualStyleBackColor = False
        '
        'Lbl_EncoderScale_StepX
        '
        Me.Lbl_EncoderScale_StepX.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_EncoderScale_StepX.Location = New System.Drawing.Point(9, 69)
        Me.Lbl_EncoderScale_StepX.Name = "Lbl_EncoderScale_StepX"
        Me.Lbl_EncoderScale_StepX.Size = New System.Drawing.Size(170, 15)
        Me.Lbl_EncoderScale_StepX.TabIndex = 260
        Me.Lbl_EncoderScale_StepX.Text = "Basic step number of motor"
        Me.Lbl_EncoderScale_StepX.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Txt_EncoderScale_StepX
        '
        Me.Txt_EncoderScale_StepX.ForeColor = System.Drawing.Color.Black
        Me.Txt_EncoderScale_StepX.Location = New System.Drawing.Point(180, 65)
        Me.Txt_EncoderScale_StepX.Name = "Txt_EncoderScale_StepX"
        Me.Txt_EncoderScale_StepX.ReadOnly = True
        Me.Txt_EncoderScale_StepX.Size = New System.Drawing.Size(115, 21)
        Me.Txt_EncoderScale_StepX.TabIndex = 1
        Me.Txt_EncoderScale_StepX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Txt_EncoderScale_CountX
        '
        Me.Txt_EncoderScale_CountX.Location = New System.Drawing.Point(180, 43)
        Me.Txt_EncoderScale_CountX.Name = "Txt_EncoderScale_CountX"
        Me.Txt_EncoderScale_CountX.Size = New System.Drawing.Size(115, 21)
        Me.Txt_EncoderScale_CountX.TabIndex = 0
        Me.Txt_EncoderScale_CountX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Lbl_EncoderScale_CountX
        '
        Me.Lbl_EncoderScale_CountX.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_EncoderScale_CountX.Location = New System.Drawing.Point(9, 39)
        Me.Lbl_EncoderScale_CountX.Name = "Lbl_EncoderScale_CountX"
        Me.Lbl_EncoderScale_CountX.Size = New System.Drawing.Size(170, 28)
        Me.Lbl_EncoderScale_CountX.TabIndex = 259
        Me.Lbl_EncoderScale_CountX.Text = "Pulse number of one rotaion of encoder"
        Me.Lbl_EncoderScale_CountX.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtnClose
        '
        Me.BtnClose.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnClose.Location = New System.Drawing.Point(930, 246)
        Me.BtnClose.Name = "BtnClose"
        Me.BtnClose.Size = New System.Drawing.Size(80, 30)
        Me.BtnClose.TabIndex = 286
        Me.BtnClose.Text = "Close"
        Me.BtnClose.UseVisualStyleBackColor = True
        '
        'GcZoom1
        '
        Me.GcZoom1.AllowMouseWheelZoom = True
        Me.GcZoom1.InnerPanelLayoutMode = GrapeCity.Win.MultiTouch.InnerPanelLayoutMode.Padding
        Me.GcZoom1.KeepAspectRatio = True
        Me.GcZoom1.ScrollIndicatorMode = GrapeCity.Win.MultiTouch.ScrollIndicatorMode.Hide
        Me.GcZoom1.Target = Me
        Me.GcZoom1.ZoomPreviewMode = GrapeCity.Win.MultiTouch.ZoomPreviewMode.Effect
        Me.GcZoom1.ZoomSnapDistance = 0.01!
        '
        'FrmEncoderScaleCalculation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1024, 282)
        Me.Controls.Add(Me.BtnClose)
        Me.Controls.Add(Me.Gbx_EncoderScale)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmEncoderScaleCalculation"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Encoder scale calculation tool"
        Me.Gbx_EncoderScale.ResumeLayout(False)
        Me.Gbx_EncoderScaleY.ResumeLayout(False)
        Me.Gbx_EncoderScaleY.PerformLayout()
        Me.Gbx_EncoderScaleX.ResumeLayout(False)
        Me.Gbx_EncoderScaleX.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Gbx_EncoderScale As System.Windows.Forms.GroupBox
    Friend WithEvents Gbx_EncoderScaleY As System.Windows.Forms.GroupBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Lbl_E_Y_Multiplication As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Lbl_EncoderScaleY As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Pnl_EncoderScaleY As System.Windows.Forms.Panel
    Friend WithEvents Lbl_EStep_Resolution_Y As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Lbl_EStepResolutionY As System.Windows.Forms.Label
    Friend WithEvents Btn_Y_EncoderScaleSet As System.Windows.Forms.Button
    Public WithEvents Lbl_EncoderScaleNumerationY As System.Windows.Forms.Label
    Public WithEvents Lbl_EncoderScaleDenominationY As System.Windows.Forms.Label
    Public WithEvents Txt_EncoderScaleNumerationY As System.Windows.Forms.TextBox
    Public WithEvents Txt_EncoderScaleDenominationY As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_EncoderScale_StepY As System.Windows.Forms.Label
    Friend WithEvents Lbl_EncoderScale_CountY As System.Windows.Forms.Label
    Friend WithEvents Btn_Y_EncoderScaleCalculation As System.Windows.Forms.Button
    Friend WithEvents Txt_EncoderScale_StepY As System.Windows.Forms.TextBox
    Friend WithEvents Txt_EncoderScale_CountY As System.Windows.Forms.TextBox
    Friend WithEvents Gbx_EncoderScaleX As System.Windows.Forms.GroupBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Lbl_E_X_Multiplication As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Lbl_EncoderScaleX As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Pnl_EncoderScaleX As System.Windows.Forms.Panel
    Friend WithEvents Lbl_EStep_Resolution_X As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Lbl_EStepResolutionX As System.Windows.Forms.Label
    Friend WithEvents Btn_X_EncoderScaleSet As System.Windows.Forms.Button
    Public WithEvents Txt_EncoderScaleNumerationX As System.Windows.Forms.TextBox
    Public WithEvents Txt_EncoderScaleDenominationX As System.Windows.Forms.TextBox
    Public WithEvents Lbl_EncoderScaleNumerationX As System.Windows.Forms.Label
    Public WithEvents Lbl_EncoderScaleDenominationX As System.Windows.Forms.Label
    Friend WithEvents Btn_X_EncoderScaleCalculation As System.Windows.Forms.Button
    Friend WithEvents Lbl_EncoderScale_StepX As System.Windows.Forms.Label
    Friend WithEvents Lbl_EncoderScale_CountX As System.Windows.Forms.Label
    Friend WithEvents Txt_EncoderScale_StepX As System.Windows.Forms.TextBox
    Friend WithEvents Txt_EncoderScale_CountX As System.Windows.Forms.TextBox
    Friend WithEvents BtnClose As System.Windows.Forms.Button
    Private WithEvents GcZoom1 As GrapeCity.Win.MultiTouch.GcZoom
End Class
