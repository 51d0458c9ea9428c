<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSavePerson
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSavePerson))
		Me.txtName = New System.Windows.Forms.TextBox
		Me.grpPrevInfo = New System.Windows.Forms.GroupBox
		Me.lblBUpdate = New System.Windows.Forms.Label
		Me.dtBUpdate = New System.Windows.Forms.DateTimePicker
		Me.lblBRegist = New System.Windows.Forms.Label
		Me.dtBRegist = New System.Windows.Forms.DateTimePicker
		Me.chkBShowInside = New System.Windows.Forms.CheckBox
		Me.lblBKana = New System.Windows.Forms.Label
		Me.txtBKana = New System.Windows.Forms.TextBox
		Me.lblBType = New System.Windows.Forms.Label
		Me.cmbBType = New System.Windows.Forms.ComboBox
		Me.lblBName = New System.Windows.Forms.Label
		Me.lblBBirth = New System.Windows.Forms.Label
		Me.dtBBirth = New System.Windows.Forms.DateTimePicker
		Me.txtBName = New System.Windows.Forms.TextBox
		Me.dtBirth = New System.Windows.Forms.DateTimePicker
		Me.lblBirth = New System.Windows.Forms.Label
		Me.lblName = New System.Windows.Forms.Label
		Me.lblType = New System.Windows.Forms.Label
		Me.cmbType = New System.Windows.Forms.ComboBox
		Me.lblKana = New System.Windows.Forms.Label
		Me.txtKana = New System.Windows.Forms.TextBox
		Me.lblMemo = New System.Windows.Forms.Label
		Me.txtMemo = New System.Windows.Forms.TextBox
		Me.btnSave = New System.Windows.Forms.Button
		Me.btnSaveOverwrite = New System.Windows.Forms.Button
		Me.btnCancel = New System.Windows.Forms.Button
		Me.chkPCmn = New System.Windows.Forms.CheckBox
		Me.chkShowInside = New System.Windows.Forms.CheckBox
		Me.grpPrevInfo.SuspendLayout()
		Me.SuspendLayout()
		'
		'txtName
		'
		Me.txtName.Enabled = False
		Me.txtName.ImeMode = System.Windows.Forms.ImeMode.Hiragana
		Me.txtName.Location = New System.Drawing.Point(72, 12)
		Me.txtName.MaxLength = 30
		Me.txtName.Name = "txtName"
		Me.txtName.Size = New System.Drawing.Size(126, 19)
		Me.txtName.TabIndex = 1
		'
		'grpPrevInfo
		'
		Me.grpPrevInfo.Controls.Add(Me.lblBUpdate)
		Me.grpPrevInfo.Controls.Add(Me.dtBUpdate)
		Me.grpPrevInfo.Controls.Add(Me.lblBRegist)
		Me.grpPrevInfo.Controls.Add(Me.dtBRegist)
		Me.grpPrevInfo.Controls.Add(Me.chkBShowInside)
		Me.grpPrevInfo.Controls.Add(Me.lblBKana)
		Me.grpPrevInfo.Controls.Add(Me.txtBKana)
		Me.grpPrevInfo.Controls.Add(Me.lblBType)
		Me.grpPrevInfo.Controls.Add(Me.cmbBType)
		Me.grpPrevInfo.Controls.Add(Me.lblBName)
		Me.grpPrevInfo.Controls.Add(Me.lblBBirth)
		Me.grpPrevInfo.Controls.Add(Me.dtBBirth)
		Me.grpPrevInfo.Controls.Add(Me.txtBName)
		Me.grpPrevInfo.Location = New System.Drawing.Point(12, 113)
		Me.grpPrevInfo.Name = "grpPrevInfo"
		Me.grpPrevInfo.Size = New System.Drawing.Size(455, 100)
		Me.grpPrevInfo.TabIndex = 15
		Me.grpPrevInfo.TabStop = False
		Me.grpPrevInfo.Text = "変更前情報"
		'
		'lblBUpdate
		'
		Me.lblBUpdate.AutoSize = True
		Me.lblBUpdate.Location = New System.Drawing.Point(197, 73)
		Me.lblBUpdate.Name = "lblBUpdate"
		Me.lblBUpdate.Size = New System.Drawing.Size(53, 12)
		Me.lblBUpdate.TabIndex = 11
		Me.lblBUpdate.Text = "更新日時"
		'
		'dtBUpdate
		'
		Me.dtBUpdate.CustomFormat = "yyyy/MM/dd HH:mm"
		Me.dtBUpdate.Enabled = False
		Me.dtBUpdate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
		Me.dtBUpdate.Location = New System.Drawing.Point(253, 70)
		Me.dtBUpdate.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
		Me.dtBUpdate.Name = "dtBUpdate"
		Me.dtBUpdate.Size = New System.Drawing.Size(126, 19)
		Me.dtBUpdate.TabIndex = 12
		'
		'lblBRegist
		'
		Me.lblBRegist.AutoSize = True
		Me.lblBRegist.Location = New System.Drawing.Point(5, 73)
		Me.lblBRegist.Name = "lblBRegist"
		Me.lblBRegist.Size = New System.Drawing.Size(53, 12)
		Me.lblBRegist.TabIndex = 9
		Me.lblBRegist.Text = "登録日時"
		'
		'dtBRegist
		'
		Me.dtBRegist.CustomFormat = "yyyy/MM/dd HH:mm"
		Me.dtBRegist.Enabled = False
		Me.dtBRegist.Format = System.Windows.Forms.DateTimePickerFormat.Custom
		Me.dtBRegist.Location = New System.Drawing.Point(61, 70)
		Me.dtBRegist.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
		Me.dtBRegist.Name = "dtBRegist"
		Me.dtBRegist.Size = New System.Drawing.Size(126, 19)
		Me.dtBRegist.TabIndex = 10
		'
		'chkBShowInside
		'
		Me.chkBShowInside.AutoSize = True
		Me.chkBShowInside.Enabled = False
		Me.chkBShowInside.Location = New System.Drawing.Point(350, 47)
		Me.chkBShowInside.Name = "chkBShowInside"
		Me.chkBShowInside.Size = New System.Drawing.Size(96, 16)
		Me.chkBShowInside.TabIndex = 8
		Me.chkBShowInside.Text = "内面波動表示"
		Me.chkBShowInside.UseVisualStyleBackColor = True
		'
		'lblBKana
		'
		Me.lblBKana.AutoSize = True
		Me.lblBKana.Location = New System.Drawing.Point(13, 48)
		Me.lblBKana.Name = "lblBKana"
		Me.lblBKana.Size = New System.Drawing.Size(45, 12)
		Me.lblBKana.TabIndex = 2
		Me.lblBKana.Text = "よみがな"
		'
		'txtBKana
		'
		Me.txtBKana.Enabled = False
		Me.txtBKana.ImeMode = System.Windows.Forms.ImeMode.Hiragana
		Me.txtBKana.Location = New System.Drawing.Point(61, 45)
		Me.txtBKana.MaxLength = 30
		Me.txtBKana.Name = "txtBKana"
		Me.txtBKana.Size = New System.Drawing.Size(126, 19)
		Me.txtBKana.TabIndex = 3
		'
		'lblBType
		'
		Me.lblBType.AutoSize = True
		Me.lblBType.Location = New System.Drawing.Point(221, 48)
		Me.lblBType.Name = "lblBType"
		Me.lblBType.Size = New System.Drawing.Size(29, 12)
		Me.lblBType.TabIndex = 6
		Me.lblBType.Text = "計算"
		'
		'cmbBType
		'
		Me.cmbBType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbBType.Enabled = False
		Me.cmbBType.FormattingEnabled = True
		Me.cmbBType.Items.AddRange(New Object() {"標準", "厳密"})
		Me.cmbBType.Location = New System.Drawing.Point(254, 45)
		Me.cmbBType.Name = "cmbBType"
		Me.cmbBType.Size = New System.Drawing.Size(80, 20)
		Me.cmbBType.TabIndex = 7
		'
		'lblBName
		'
		Me.lblBName.AutoSize = True
		Me.lblBName.Location = New System.Drawing.Point(19, 23)
		Me.lblBName.Name = "lblBName"
		Me.lblBName.Size = New System.Drawing.Size(39, 12)
		Me.lblBName.TabIndex = 0
		Me.lblBName.Text = "お名前"
		'
		'lblBBirth
		'
		Me.lblBBirth.AutoSize = True
		Me.lblBBirth.Location = New System.Drawing.Point(198, 23)
		Me.lblBBirth.Name = "lblBBirth"
		Me.lblBBirth.Size = New System.Drawing.Size(53, 12)
		Me.lblBBirth.TabIndex = 4
		Me.lblBBirth.Text = "生年月日"
		'
		'dtBBirth
		'
		Me.dtBBirth.CustomFormat = "yyyy年MM月dd日 (ddd) HH:mm"
		Me.dtBBirth.Enabled = False
		Me.dtBBirth.Format = System.Windows.Forms.DateTimePickerFormat.Custom
		Me.dtBBirth.Location = New System.Drawing.Point(254, 20)
		Me.dtBBirth.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
		Me.dtBBirth.Name = "dtBBirth"
		Me.dtBBirth.Size = New System.Drawing.Size(177, 19)
		Me.dtBBirth.TabIndex = 5
		'
		'txtBName
		'
		Me.txtBName.Enabled = False
		Me.txtBName.ImeMode = System.Windows.Forms.ImeMode.Hiragana
		Me.txtBName.Location = New System.Drawing.Point(61, 20)
		Me.txtBName.MaxLength = 30
		Me.txtBName.Name = "txtBName"
		Me.txtBName.Size = New System.Drawing.Size(126, 19)
		Me.txtBName.TabIndex = 1
		'
		'dtBirth
		'
		Me.dtBirth.CustomFormat = "yyyy年MM月dd日 (ddd) HH:mm"
		Me.dtBirth.Enabled = False
		Me.dtBirth.Format = System.Windows.Forms.DateTimePickerFormat.Custom
		Me.dtBirth.Location = New System.Drawing.Point(265, 12)
		Me.dtBirth.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
		Me.dtBirth.Name = "dtBirth"
		Me.dtBirth.Size = New System.Drawing.Size(177, 19)
		Me.dtBirth.TabIndex = 5
		'
		'lblBirth
		'
		Me.lblBirth.AutoSize = True
		Me.lblBirth.Location = New System.Drawing.Point(209, 15)
		Me.lblBirth.Name = "lblBirth"
		Me.lblBirth.Size = New System.Drawing.Size(53, 12)
		Me.lblBirth.TabIndex = 4
		Me.lblBirth.Text = "生年月日"
		'
		'lblName
		'
		Me.lblName.AutoSize = True
		Me.lblName.Location = New System.Drawing.Point(30, 15)
		Me.lblName.Name = "lblName"
		Me.lblName.Size = New System.Drawing.Size(39, 12)
		Me.lblName.TabIndex = 0
		Me.lblName.Text = "お名前"
		'
		'lblType
		'
		Me.lblType.AutoSize = True
		Me.lblType.Location = New System.Drawing.Point(232, 40)
		Me.lblType.Name = "lblType"
		Me.lblType.Size = New System.Drawing.Size(29, 12)
		Me.lblType.TabIndex = 6
		Me.lblType.Text = "計算"
		'
		'cmbType
		'
		Me.cmbType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbType.Enabled = False
		Me.cmbType.FormattingEnabled = True
		Me.cmbType.Items.AddRange(New Object() {"標準", "厳密"})
		Me.cmbType.Location = New System.Drawing.Point(265, 37)
		Me.cmbType.Name = "cmbType"
		Me.cmbType.Size = New System.Drawing.Size(80, 20)
		Me.cmbType.TabIndex = 7
		'
		'lblKana
		'
		Me.lblKana.AutoSize = True
		Me.lblKana.Location = New System.Drawing.Point(24, 40)
		Me.lblKana.Name = "lblKana"
		Me.lblKana.Size = New System.Drawing.Size(45, 12)
		Me.lblKana.TabIndex = 2
		Me.lblKana.Text = "よみがな"
		'
		'txtKana
		'
		Me.txtKana.ImeMode = System.Windows.Forms.ImeMode.Hiragana
		Me.txtKana.Location = New System.Drawing.Point(72, 37)
		Me.txtKana.MaxLength = 30
		Me.txtKana.Name = "txtKana"
		Me.txtKana.Size = New System.Drawing.Size(126, 19)
		Me.txtKana.TabIndex = 3
		'
		'lblMemo
		'
		Me.lblMemo.AutoSize = True
		Me.lblMemo.Location = New System.Drawing.Point(46, 66)
		Me.lblMemo.Name = "lblMemo"
		Me.lblMemo.Size = New System.Drawing.Size(22, 12)
		Me.lblMemo.TabIndex = 9
		Me.lblMemo.Text = "メモ"
		'
		'txtMemo
		'
		Me.txtMemo.ImeMode = System.Windows.Forms.ImeMode.Hiragana
		Me.txtMemo.Location = New System.Drawing.Point(72, 63)
		Me.txtMemo.MaxLength = 500
		Me.txtMemo.Multiline = True
		Me.txtMemo.Name = "txtMemo"
		Me.txtMemo.Size = New System.Drawing.Size(395, 44)
		Me.txtMemo.TabIndex = 10
		'
		'btnSave
		'
		Me.btnSave.Location = New System.Drawing.Point(485, 40)
		Me.btnSave.Name = "btnSave"
		Me.btnSave.Size = New System.Drawing.Size(120, 23)
		Me.btnSave.TabIndex = 12
		Me.btnSave.Text = "保存"
		Me.btnSave.UseVisualStyleBackColor = True
		'
		'btnSaveOverwrite
		'
		Me.btnSaveOverwrite.Location = New System.Drawing.Point(485, 80)
		Me.btnSaveOverwrite.Name = "btnSaveOverwrite"
		Me.btnSaveOverwrite.Size = New System.Drawing.Size(120, 23)
		Me.btnSaveOverwrite.TabIndex = 13
		Me.btnSaveOverwrite.Text = "上書き保存"
		Me.btnSaveOverwrite.UseVisualStyleBackColor = True
		'
		'btnCancel
		'
		Me.btnCancel.Location = New System.Drawing.Point(485, 155)
		Me.btnCancel.Name = "btnCancel"
		Me.btnCancel.Size = New System.Drawing.Size(120, 23)
		Me.btnCancel.TabIndex = 14
		Me.btnCancel.Text = "キャンセル"
		Me.btnCancel.UseVisualStyleBackColor = True
		'
		'chkPCmn
		'
		Me.chkPCmn.AutoSize = True
		Me.chkPCmn.Location = New System.Drawing.Point(480, 11)
		Me.chkPCmn.Name = "chkPCmn"
		Me.chkPCmn.Size = New System.Drawing.Size(141, 16)
		Me.chkPCmn.TabIndex = 11
		Me.chkPCmn.Text = "公開情報として保存する"
		Me.chkPCmn.UseVisualStyleBackColor = True
		'
		'chkShowInside
		'
		Me.chkShowInside.AutoSize = True
		Me.chkShowInside.Enabled = False
		Me.chkShowInside.Location = New System.Drawing.Point(362, 39)
		Me.chkShowInside.Name = "chkShowInside"
		Me.chkShowInside.Size = New System.Drawing.Size(96, 16)
		Me.chkShowInside.TabIndex = 8
		Me.chkShowInside.Text = "内面波動表示"
		Me.chkShowInside.UseVisualStyleBackColor = True
		'
		'frmSavePerson
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(624, 221)
		Me.Controls.Add(Me.chkShowInside)
		Me.Controls.Add(Me.chkPCmn)
		Me.Controls.Add(Me.btnCancel)
		Me.Controls.Add(Me.btnSaveOverwrite)
		Me.Controls.Add(Me.btnSave)
		Me.Controls.Add(Me.lblMemo)
		Me.Controls.Add(Me.txtMemo)
		Me.Controls.Add(Me.lblKana)
		Me.Controls.Add(Me.txtKana)
		Me.Controls.Add(Me.lblType)
		Me.Controls.Add(Me.cmbType)
		Me.Controls.Add(Me.lblName)
		Me.Controls.Add(Me.lblBirth)
		Me.Controls.Add(Me.dtBirth)
		Me.Controls.Add(Me.grpPrevInfo)
		Me.Controls.Add(Me.txtName)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmSavePerson"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "個人情報保存"
		Me.grpPrevInfo.ResumeLayout(False)
		Me.grpPrevInfo.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents txtName As System.Windows.Forms.TextBox
	Friend WithEvents grpPrevInfo As System.Windows.Forms.GroupBox
	Friend WithEvents dtBirth As System.Windows.Forms.DateTimePicker
	Friend WithEvents lblBirth As System.Windows.Forms.Label
	Friend WithEvents lblName As System.Windows.Forms.Label
	Friend WithEvents lblType As System.Windows.Forms.Label
	Friend WithEvents cmbType As System.Windows.Forms.ComboBox
	Friend WithEvents lblBKana As System.Windows.Forms.Label
	Friend WithEvents txtBKana As System.Windows.Forms.TextBox
	Friend WithEvents lblBType As System.Windows.Forms.Label
	Friend WithEvents cmbBType As System.Windows.Forms.ComboBox
	Friend WithEvents lblBName As System.Windows.Forms.Label
	Friend WithEvents lblBBirth As System.Windows.Forms.Label
	Friend WithEvents dtBBirth As System.Windows.Forms.DateTimePicker
	Friend WithEvents txtBName As System.Windows.Forms.TextBox
	Friend WithEvents lblKana As System.Windows.Forms.Label
	Friend WithEvents txtKana As System.Windows.Forms.TextBox
	Friend WithEvents lblMemo As System.Windows.Forms.Label
	Friend WithEvents txtMemo As System.Windows.Forms.TextBox
	Friend WithEvents btnSave As System.Windows.Forms.Button
	Friend WithEvents btnSaveOverwrite As System.Windows.Forms.Button
	Friend WithEvents btnCancel As System.Windows.Forms.Button
	Friend WithEvents chkPCmn As System.Windows.Forms.CheckBox
	Friend WithEvents lblBUpdate As System.Windows.Forms.Label
	Friend WithEvents dtBUpdate As System.Windows.Forms.DateTimePicker
	Friend WithEvents lblBRegist As System.Windows.Forms.Label
	Friend WithEvents dtBRegist As System.Windows.Forms.DateTimePicker
	Friend WithEvents chkBShowInside As System.Windows.Forms.CheckBox
	Friend WithEvents chkShowInside As System.Windows.Forms.CheckBox
End Class
