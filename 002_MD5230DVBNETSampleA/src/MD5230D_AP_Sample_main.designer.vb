<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MD5230D_AP_Sample_main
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
        Me.Label6 = New System.Windows.Forms.Label
        Me.Btn_Wrt_SLP = New System.Windows.Forms.Button
        Me.Btn_Read_RLP = New System.Windows.Forms.Button
        Me.Lab_RLP_PositionX = New System.Windows.Forms.Label
        Me.Txt_SLP_PositionX = New System.Windows.Forms.TextBox
        Me.Txt_SLP_PositionY = New System.Windows.Forms.TextBox
        Me.Label_X = New System.Windows.Forms.Label
        Me.Label_Y = New System.Windows.Forms.Label
        Me.Lab_RLP_PositionY = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(56, 31)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(90, 14)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "論理位置"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Btn_Wrt_SLP
        '
        Me.Btn_Wrt_SLP.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Btn_Wrt_SLP.Location = New System.Drawing.Point(65, 48)
        Me.Btn_Wrt_SLP.Name = "Btn_Wrt_SLP"
        Me.Btn_Wrt_SLP.Size = New System.Drawing.Size(72, 23)
        Me.Btn_Wrt_SLP.TabIndex = 8
        Me.Btn_Wrt_SLP.Text = "書込み"
        Me.Btn_Wrt_SLP.UseVisualStyleBackColor = True
        '
        'Btn_Read_RLP
        '
        Me.Btn_Read_RLP.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Btn_Read_RLP.Location = New System.Drawing.Point(65, 95)
        Me.Btn_Read_RLP.Name = "Btn_Read_RLP"
        Me.Btn_Read_RLP.Size = New System.Drawing.Size(72, 23)
        Me.Btn_Read_RLP.TabIndex = 9
        Me.Btn_Read_RLP.Text = "読出し"
        Me.Btn_Read_RLP.UseVisualStyleBackColor = True
        '
        'Lab_RLP_PositionX
        '
        Me.Lab_RLP_PositionX.BackColor = System.Drawing.Color.White
        Me.Lab_RLP_PositionX.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lab_RLP_PositionX.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lab_RLP_PositionX.Location = New System.Drawing.Point(143, 97)
        Me.Lab_RLP_PositionX.Name = "Lab_RLP_PositionX"
        Me.Lab_RLP_PositionX.Size = New System.Drawing.Size(110, 20)
        Me.Lab_RLP_PositionX.TabIndex = 10
        Me.Lab_RLP_PositionX.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Txt_SLP_PositionX
        '
        Me.Txt_SLP_PositionX.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_SLP_PositionX.Location = New System.Drawing.Point(143, 50)
        Me.Txt_SLP_PositionX.MaxLength = 13
        Me.Txt_SLP_PositionX.Name = "Txt_SLP_PositionX"
        Me.Txt_SLP_PositionX.Size = New System.Drawing.Size(110, 19)
        Me.Txt_SLP_PositionX.TabIndex = 13
        Me.Txt_SLP_PositionX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Txt_SLP_PositionY
        '
        Me.Txt_SLP_PositionY.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_SLP_PositionY.Location = New System.Drawing.Point(265, 50)
        Me.Txt_SLP_PositionY.MaxLength = 13
        Me.Txt_SLP_PositionY.Name = "Txt_SLP_PositionY"
        Me.Txt_SLP_PositionY.Size = New System.Drawing.Size(110, 19)
        Me.Txt_SLP_PositionY.TabIndex = 14
        Me.Txt_SLP_PositionY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label_X
        '
        Me.Label_X.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_X.Location = New System.Drawing.Point(172, 31)
        Me.Label_X.Name = "Label_X"
        Me.Label_X.Size = New System.Drawing.Size(54, 16)
        Me.Label_X.TabIndex = 15
        Me.Label_X.Text = "Ｘ"
        Me.Label_X.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_Y
        '
        Me.Label_Y.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Y.Location = New System.Drawing.Point(297, 31)
        Me.Label_Y.Name = "Label_Y"
        Me.Label_Y.Size = New System.Drawing.Size(54, 16)
        Me.Label_Y.TabIndex = 16
        Me.Label_Y.Text = "Ｙ"
        Me.Label_Y.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lab_RLP_PositionY
        '
        Me.Lab_RLP_PositionY.BackColor = System.Drawing.Color.White
        Me.Lab_RLP_PositionY.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lab_RLP_PositionY.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lab_RLP_PositionY.Location = New System.Drawing.Point(265, 97)
        Me.Lab_RLP_PositionY.Name = "Lab_RLP_PositionY"
        Me.Lab_RLP_PositionY.Size = New System.Drawing.Size(110, 20)
        Me.Lab_RLP_PositionY.TabIndex = 17
        Me.Lab_RLP_PositionY.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'MD5230D_AP_Sample_main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(491, 159)
        Me.Controls.Add(Me.Lab_RLP_PositionY)
        Me.Controls.Add(Me.Label_Y)
        Me.Controls.Add(Me.Label_X)
        Me.Controls.Add(Me.Txt_SLP_PositionY)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Lab_RLP_PositionX)
        Me.Controls.Add(Me.Txt_SLP_PositionX)
        Me.Controls.Add(Me.Btn_Wrt_SLP)
        Me.Controls.Add(Me.Btn_Read_RLP)
        Me.MaximizeBox = False
        Me.Name = "MD5230D_AP_Sample_main"
        Me.Text = "MD5230D VB.NET Sample A"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Btn_Wrt_SLP As System.Windows.Forms.Button
    Friend WithEvents Btn_Read_RLP As System.Windows.Forms.Button
    Friend WithEvents Lab_RLP_PositionX As System.Windows.Forms.Label
    Friend WithEvents Txt_SLP_PositionX As System.Windows.Forms.TextBox
    Friend WithEvents Txt_SLP_PositionY As System.Windows.Forms.TextBox
    Friend WithEvents Label_X As System.Windows.Forms.Label
    Friend WithEvents Label_Y As System.Windows.Forms.Label
    Friend WithEvents Lab_RLP_PositionY As System.Windows.Forms.Label

End Class
