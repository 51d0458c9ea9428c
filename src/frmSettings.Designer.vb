<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSettings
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSettings))
        Me.grpColor = New System.Windows.Forms.GroupBox
        Me.lblDWaveInner3 = New System.Windows.Forms.Label
        Me.lblDWaveOuter3 = New System.Windows.Forms.Label
        Me.lblWaveInner3 = New System.Windows.Forms.Label
        Me.lblWaveOuter3 = New System.Windows.Forms.Label
        Me.lblDWaveInner2 = New System.Windows.Forms.Label
        Me.lblDWaveOuter2 = New System.Windows.Forms.Label
        Me.lblWaveInner2 = New System.Windows.Forms.Label
        Me.lblWaveOuter2 = New System.Windows.Forms.Label
        Me.rdoColor3 = New System.Windows.Forms.RadioButton
        Me.rdoColor2 = New System.Windows.Forms.RadioButton
        Me.rdoColor1 = New System.Windows.Forms.RadioButton
        Me.lblDWaveInner1 = New System.Windows.Forms.Label
        Me.lblDWaveOuter1 = New System.Windows.Forms.Label
        Me.lblWaveInner1 = New System.Windows.Forms.Label
        Me.lblWaveOuter1 = New System.Windows.Forms.Label
        Me.btnApply = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.grpDisp = New System.Windows.Forms.GroupBox
        Me.rdoZoom = New System.Windows.Forms.RadioButton
        Me.rdoNormal = New System.Windows.Forms.RadioButton
        Me.grpRank = New System.Windows.Forms.GroupBox
        Me.lblRankName = New System.Windows.Forms.Label
        Me.btnSetRank = New System.Windows.Forms.Button
        Me.txtRankCD = New System.Windows.Forms.TextBox
        Me.lblRankCD = New System.Windows.Forms.Label
        Me.grpColor.SuspendLayout()
        Me.grpDisp.SuspendLayout()
        Me.grpRank.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpColor
        '
        Me.grpColor.Controls.Add(Me.lblDWaveInner3)
        Me.grpColor.Controls.Add(Me.lblDWaveOuter3)
        Me.grpColor.Controls.Add(Me.lblWaveInner3)
        Me.grpColor.Controls.Add(Me.lblWaveOuter3)
        Me.grpColor.Controls.Add(Me.lblDWaveInner2)
        Me.grpColor.Controls.Add(Me.lblDWaveOuter2)
        Me.grpColor.Controls.Add(Me.lblWaveInner2)
        Me.grpColor.Controls.Add(Me.lblWaveOuter2)
        Me.grpColor.Controls.Add(Me.rdoColor3)
        Me.grpColor.Controls.Add(Me.rdoColor2)
        Me.grpColor.Controls.Add(Me.rdoColor1)
        Me.grpColor.Controls.Add(Me.lblDWaveInner1)
        Me.grpColor.Controls.Add(Me.lblDWaveOuter1)
        Me.grpColor.Controls.Add(Me.lblWaveInner1)
        Me.grpColor.Controls.Add(Me.lblWaveOuter1)
        Me.grpColor.Location = New System.Drawing.Point(12, 82)
        Me.grpColor.Name = "grpColor"
        Me.grpColor.Size = New System.Drawing.Size(280, 110)
        Me.grpColor.TabIndex = 0
        Me.grpColor.TabStop = False
        Me.grpColor.Text = "背景色"
        '
        'lblDWaveInner3
        '
        Me.lblDWaveInner3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDWaveInner3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDWaveInner3.Location = New System.Drawing.Point(217, 78)
        Me.lblDWaveInner3.Name = "lblDWaveInner3"
        Me.lblDWaveInner3.Size = New System.Drawing.Size(45, 20)
        Me.lblDWaveInner3.TabIndex = 62
        Me.lblDWaveInner3.Text = "？"
        Me.lblDWaveInner3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDWaveOuter3
        '
        Me.lblDWaveOuter3.BackColor = System.Drawing.Color.LightCyan
        Me.lblDWaveOuter3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDWaveOuter3.Location = New System.Drawing.Point(139, 78)
        Me.lblDWaveOuter3.Name = "lblDWaveOuter3"
        Me.lblDWaveOuter3.Size = New System.Drawing.Size(45, 20)
        Me.lblDWaveOuter3.TabIndex = 60
        Me.lblDWaveOuter3.Text = "？"
        Me.lblDWaveOuter3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblWaveInner3
        '
        Me.lblWaveInner3.BackColor = System.Drawing.Color.LightGreen
        Me.lblWaveInner3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblWaveInner3.Location = New System.Drawing.Point(183, 78)
        Me.lblWaveInner3.Name = "lblWaveInner3"
        Me.lblWaveInner3.Size = New System.Drawing.Size(35, 20)
        Me.lblWaveInner3.TabIndex = 61
        Me.lblWaveInner3.Text = "内面"
        Me.lblWaveInner3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblWaveOuter3
        '
        Me.lblWaveOuter3.BackColor = System.Drawing.Color.LightSkyBlue
        Me.lblWaveOuter3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblWaveOuter3.Location = New System.Drawing.Point(105, 78)
        Me.lblWaveOuter3.Name = "lblWaveOuter3"
        Me.lblWaveOuter3.Size = New System.Drawing.Size(35, 20)
        Me.lblWaveOuter3.TabIndex = 59
        Me.lblWaveOuter3.Text = "外面"
        Me.lblWaveOuter3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDWaveInner2
        '
        Me.lblDWaveInner2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDWaveInner2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDWaveInner2.Location = New System.Drawing.Point(217, 48)
        Me.lblDWaveInner2.Name = "lblDWaveInner2"
        Me.lblDWaveInner2.Size = New System.Drawing.Size(45, 20)
        Me.lblDWaveInner2.TabIndex = 58
        Me.lblDWaveInner2.Text = "？"
        Me.lblDWaveInner2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDWaveOuter2
        '
        Me.lblDWaveOuter2.BackColor = System.Drawing.Color.LightCyan
        Me.lblDWaveOuter2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDWaveOuter2.Location = New System.Drawing.Point(139, 48)
        Me.lblDWaveOuter2.Name = "lblDWaveOuter2"
        Me.lblDWaveOuter2.Size = New System.Drawing.Size(45, 20)
        Me.lblDWaveOuter2.TabIndex = 56
        Me.lblDWaveOuter2.Text = "？"
        Me.lblDWaveOuter2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblWaveInner2
        '
        Me.lblWaveInner2.BackColor = System.Drawing.Color.LightGreen
        Me.lblWaveInner2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblWaveInner2.Location = New System.Drawing.Point(183, 48)
        Me.lblWaveInner2.Name = "lblWaveInner2"
        Me.lblWaveInner2.Size = New System.Drawing.Size(35, 20)
        Me.lblWaveInner2.TabIndex = 57
        Me.lblWaveInner2.Text = "内面"
        Me.lblWaveInner2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblWaveOuter2
        '
        Me.lblWaveOuter2.BackColor = System.Drawing.Color.LightSkyBlue
        Me.lblWaveOuter2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblWaveOuter2.Location = New System.Drawing.Point(105, 48)
        Me.lblWaveOuter2.Name = "lblWaveOuter2"
        Me.lblWaveOuter2.Size = New System.Drawing.Size(35, 20)
        Me.lblWaveOuter2.TabIndex = 55
        Me.lblWaveOuter2.Text = "外面"
        Me.lblWaveOuter2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'rdoColor3
        '
        Me.rdoColor3.AutoSize = True
        Me.rdoColor3.Location = New System.Drawing.Point(20, 80)
        Me.rdoColor3.Name = "rdoColor3"
        Me.rdoColor3.Size = New System.Drawing.Size(68, 16)
        Me.rdoColor3.TabIndex = 54
        Me.rdoColor3.TabStop = True
        Me.rdoColor3.Text = "パターン３"
        Me.rdoColor3.UseVisualStyleBackColor = True
        '
        'rdoColor2
        '
        Me.rdoColor2.AutoSize = True
        Me.rdoColor2.Location = New System.Drawing.Point(20, 50)
        Me.rdoColor2.Name = "rdoColor2"
        Me.rdoColor2.Size = New System.Drawing.Size(68, 16)
        Me.rdoColor2.TabIndex = 53
        Me.rdoColor2.TabStop = True
        Me.rdoColor2.Text = "パターン２"
        Me.rdoColor2.UseVisualStyleBackColor = True
        '
        'rdoColor1
        '
        Me.rdoColor1.AutoSize = True
        Me.rdoColor1.Location = New System.Drawing.Point(20, 20)
        Me.rdoColor1.Name = "rdoColor1"
        Me.rdoColor1.Size = New System.Drawing.Size(68, 16)
        Me.rdoColor1.TabIndex = 52
        Me.rdoColor1.TabStop = True
        Me.rdoColor1.Text = "パターン１"
        Me.rdoColor1.UseVisualStyleBackColor = True
        '
        'lblDWaveInner1
        '
        Me.lblDWaveInner1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDWaveInner1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDWaveInner1.Location = New System.Drawing.Point(217, 18)
        Me.lblDWaveInner1.Name = "lblDWaveInner1"
        Me.lblDWaveInner1.Size = New System.Drawing.Size(45, 20)
        Me.lblDWaveInner1.TabIndex = 51
        Me.lblDWaveInner1.Text = "？"
        Me.lblDWaveInner1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDWaveOuter1
        '
        Me.lblDWaveOuter1.BackColor = System.Drawing.Color.LightCyan
        Me.lblDWaveOuter1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDWaveOuter1.Location = New System.Drawing.Point(139, 18)
        Me.lblDWaveOuter1.Name = "lblDWaveOuter1"
        Me.lblDWaveOuter1.Size = New System.Drawing.Size(45, 20)
        Me.lblDWaveOuter1.TabIndex = 49
        Me.lblDWaveOuter1.Text = "？"
        Me.lblDWaveOuter1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblWaveInner1
        '
        Me.lblWaveInner1.BackColor = System.Drawing.Color.LightGreen
        Me.lblWaveInner1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblWaveInner1.Location = New System.Drawing.Point(183, 18)
        Me.lblWaveInner1.Name = "lblWaveInner1"
        Me.lblWaveInner1.Size = New System.Drawing.Size(35, 20)
        Me.lblWaveInner1.TabIndex = 50
        Me.lblWaveInner1.Text = "内面"
        Me.lblWaveInner1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblWaveOuter1
        '
        Me.lblWaveOuter1.BackColor = System.Drawing.Color.LightSkyBlue
        Me.lblWaveOuter1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblWaveOuter1.Location = New System.Drawing.Point(105, 18)
        Me.lblWaveOuter1.Name = "lblWaveOuter1"
        Me.lblWaveOuter1.Size = New System.Drawing.Size(35, 20)
        Me.lblWaveOuter1.TabIndex = 48
        Me.lblWaveOuter1.Text = "外面"
        Me.lblWaveOuter1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnApply
        '
        Me.btnApply.Location = New System.Drawing.Point(120, 240)
        Me.btnApply.Name = "btnApply"
        Me.btnApply.Size = New System.Drawing.Size(60, 23)
        Me.btnApply.TabIndex = 1
        Me.btnApply.Text = "適用"
        Me.btnApply.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(217, 240)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(60, 23)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "キャンセル"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'grpDisp
        '
        Me.grpDisp.Controls.Add(Me.rdoZoom)
        Me.grpDisp.Controls.Add(Me.rdoNormal)
        Me.grpDisp.Location = New System.Drawing.Point(12, 200)
        Me.grpDisp.Name = "grpDisp"
        Me.grpDisp.Size = New System.Drawing.Size(280, 30)
        Me.grpDisp.TabIndex = 64
        Me.grpDisp.TabStop = False
        Me.grpDisp.Text = "表示サイズ"
        '
        'rdoZoom
        '
        Me.rdoZoom.AutoSize = True
        Me.rdoZoom.Location = New System.Drawing.Point(190, 10)
        Me.rdoZoom.Name = "rdoZoom"
        Me.rdoZoom.Size = New System.Drawing.Size(47, 16)
        Me.rdoZoom.TabIndex = 53
        Me.rdoZoom.TabStop = True
        Me.rdoZoom.Text = "拡大"
        Me.rdoZoom.UseVisualStyleBackColor = True
        '
        'rdoNormal
        '
        Me.rdoNormal.AutoSize = True
        Me.rdoNormal.Location = New System.Drawing.Point(110, 10)
        Me.rdoNormal.Name = "rdoNormal"
        Me.rdoNormal.Size = New System.Drawing.Size(47, 16)
        Me.rdoNormal.TabIndex = 52
        Me.rdoNormal.TabStop = True
        Me.rdoNormal.Text = "標準"
        Me.rdoNormal.UseVisualStyleBackColor = True
        '
        'grpRank
        '
        Me.grpRank.Controls.Add(Me.lblRankName)
        Me.grpRank.Controls.Add(Me.btnSetRank)
        Me.grpRank.Controls.Add(Me.txtRankCD)
        Me.grpRank.Controls.Add(Me.lblRankCD)
        Me.grpRank.Location = New System.Drawing.Point(12, 10)
        Me.grpRank.Name = "grpRank"
        Me.grpRank.Size = New System.Drawing.Size(280, 65)
        Me.grpRank.TabIndex = 65
        Me.grpRank.TabStop = False
        Me.grpRank.Text = "資格設定"
        '
        'lblRankName
        '
        Me.lblRankName.AutoSize = True
        Me.lblRankName.Location = New System.Drawing.Point(105, 44)
        Me.lblRankName.Name = "lblRankName"
        Me.lblRankName.Size = New System.Drawing.Size(53, 12)
        Me.lblRankName.TabIndex = 3
        Me.lblRankName.Text = "資格名称"
        '
        'btnSetRank
        '
        Me.btnSetRank.Location = New System.Drawing.Point(160, 15)
        Me.btnSetRank.Name = "btnSetRank"
        Me.btnSetRank.Size = New System.Drawing.Size(60, 23)
        Me.btnSetRank.TabIndex = 2
        Me.btnSetRank.Text = "登録"
        Me.btnSetRank.UseVisualStyleBackColor = True
        '
        'txtRankCD
        '
        Me.txtRankCD.Location = New System.Drawing.Point(105, 17)
        Me.txtRankCD.Name = "txtRankCD"
        Me.txtRankCD.Size = New System.Drawing.Size(45, 19)
        Me.txtRankCD.TabIndex = 1
        Me.txtRankCD.Text = "XXXX"
        '
        'lblRankCD
        '
        Me.lblRankCD.AutoSize = True
        Me.lblRankCD.Location = New System.Drawing.Point(35, 20)
        Me.lblRankCD.Name = "lblRankCD"
        Me.lblRankCD.Size = New System.Drawing.Size(56, 12)
        Me.lblRankCD.TabIndex = 0
        Me.lblRankCD.Text = "資格コード"
        '
        'frmSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(304, 271)
        Me.Controls.Add(Me.grpRank)
        Me.Controls.Add(Me.grpDisp)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnApply)
        Me.Controls.Add(Me.grpColor)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSettings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "設定"
        Me.grpColor.ResumeLayout(False)
        Me.grpColor.PerformLayout()
        Me.grpDisp.ResumeLayout(False)
        Me.grpDisp.PerformLayout()
        Me.grpRank.ResumeLayout(False)
        Me.grpRank.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpColor As System.Windows.Forms.GroupBox
    Friend WithEvents lblDWaveInner1 As System.Windows.Forms.Label
    Friend WithEvents lblDWaveOuter1 As System.Windows.Forms.Label
    Friend WithEvents lblWaveInner1 As System.Windows.Forms.Label
    Friend WithEvents lblWaveOuter1 As System.Windows.Forms.Label
    Friend WithEvents lblDWaveInner3 As System.Windows.Forms.Label
    Friend WithEvents lblDWaveOuter3 As System.Windows.Forms.Label
    Friend WithEvents lblWaveInner3 As System.Windows.Forms.Label
    Friend WithEvents lblWaveOuter3 As System.Windows.Forms.Label
    Friend WithEvents lblDWaveInner2 As System.Windows.Forms.Label
    Friend WithEvents lblDWaveOuter2 As System.Windows.Forms.Label
    Friend WithEvents lblWaveInner2 As System.Windows.Forms.Label
    Friend WithEvents lblWaveOuter2 As System.Windows.Forms.Label
    Friend WithEvents rdoColor3 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoColor2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoColor1 As System.Windows.Forms.RadioButton
    Friend WithEvents btnApply As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents grpDisp As System.Windows.Forms.GroupBox
    Friend WithEvents rdoZoom As System.Windows.Forms.RadioButton
    Friend WithEvents rdoNormal As System.Windows.Forms.RadioButton
    Friend WithEvents grpRank As System.Windows.Forms.GroupBox
    Friend WithEvents lblRankName As System.Windows.Forms.Label
    Friend WithEvents btnSetRank As System.Windows.Forms.Button
    Friend WithEvents txtRankCD As System.Windows.Forms.TextBox
    Friend WithEvents lblRankCD As System.Windows.Forms.Label
End Class
