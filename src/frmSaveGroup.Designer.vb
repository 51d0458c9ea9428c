<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSaveGroup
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSaveGroup))
        Me.txtName = New System.Windows.Forms.TextBox
        Me.grpPrevInfo = New System.Windows.Forms.GroupBox
        Me.lblBType = New System.Windows.Forms.Label
        Me.lblBUpdate = New System.Windows.Forms.Label
        Me.dtBUpdate = New System.Windows.Forms.DateTimePicker
        Me.lblBRegist = New System.Windows.Forms.Label
        Me.dtBRegist = New System.Windows.Forms.DateTimePicker
        Me.lblBCategory = New System.Windows.Forms.Label
        Me.cmbBCategory = New System.Windows.Forms.ComboBox
        Me.lblBName = New System.Windows.Forms.Label
        Me.txtBName = New System.Windows.Forms.TextBox
        Me.lblName = New System.Windows.Forms.Label
        Me.lblCategory = New System.Windows.Forms.Label
        Me.cmbCategory = New System.Windows.Forms.ComboBox
        Me.lblMemo = New System.Windows.Forms.Label
        Me.txtMemo = New System.Windows.Forms.TextBox
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnSaveOverwrite = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.chkGCmn = New System.Windows.Forms.CheckBox
        Me.lblMembers = New System.Windows.Forms.Label
        Me.clbMembersList = New System.Windows.Forms.CheckedListBox
        Me.lblType = New System.Windows.Forms.Label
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
        Me.grpPrevInfo.Controls.Add(Me.lblBType)
        Me.grpPrevInfo.Controls.Add(Me.lblBUpdate)
        Me.grpPrevInfo.Controls.Add(Me.dtBUpdate)
        Me.grpPrevInfo.Controls.Add(Me.lblBRegist)
        Me.grpPrevInfo.Controls.Add(Me.dtBRegist)
        Me.grpPrevInfo.Controls.Add(Me.lblBCategory)
        Me.grpPrevInfo.Controls.Add(Me.cmbBCategory)
        Me.grpPrevInfo.Controls.Add(Me.lblBName)
        Me.grpPrevInfo.Controls.Add(Me.txtBName)
        Me.grpPrevInfo.Location = New System.Drawing.Point(12, 125)
        Me.grpPrevInfo.Name = "grpPrevInfo"
        Me.grpPrevInfo.Size = New System.Drawing.Size(458, 80)
        Me.grpPrevInfo.TabIndex = 13
        Me.grpPrevInfo.TabStop = False
        Me.grpPrevInfo.Text = "変更前情報"
        '
        'lblBType
        '
        Me.lblBType.AutoSize = True
        Me.lblBType.Location = New System.Drawing.Point(193, 48)
        Me.lblBType.Name = "lblBType"
        Me.lblBType.Size = New System.Drawing.Size(41, 12)
        Me.lblBType.TabIndex = 4
        Me.lblBType.Text = "非公開"
        '
        'lblBUpdate
        '
        Me.lblBUpdate.AutoSize = True
        Me.lblBUpdate.Location = New System.Drawing.Point(259, 49)
        Me.lblBUpdate.Name = "lblBUpdate"
        Me.lblBUpdate.Size = New System.Drawing.Size(53, 12)
        Me.lblBUpdate.TabIndex = 7
        Me.lblBUpdate.Text = "更新日時"
        '
        'dtBUpdate
        '
        Me.dtBUpdate.CustomFormat = "yyyy/MM/dd HH:mm"
        Me.dtBUpdate.Enabled = False
        Me.dtBUpdate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtBUpdate.Location = New System.Drawing.Point(315, 46)
        Me.dtBUpdate.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.dtBUpdate.Name = "dtBUpdate"
        Me.dtBUpdate.Size = New System.Drawing.Size(126, 19)
        Me.dtBUpdate.TabIndex = 8
        '
        'lblBRegist
        '
        Me.lblBRegist.AutoSize = True
        Me.lblBRegist.Location = New System.Drawing.Point(259, 26)
        Me.lblBRegist.Name = "lblBRegist"
        Me.lblBRegist.Size = New System.Drawing.Size(53, 12)
        Me.lblBRegist.TabIndex = 5
        Me.lblBRegist.Text = "登録日時"
        '
        'dtBRegist
        '
        Me.dtBRegist.CustomFormat = "yyyy/MM/dd HH:mm"
        Me.dtBRegist.Enabled = False
        Me.dtBRegist.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtBRegist.Location = New System.Drawing.Point(315, 23)
        Me.dtBRegist.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.dtBRegist.Name = "dtBRegist"
        Me.dtBRegist.Size = New System.Drawing.Size(126, 19)
        Me.dtBRegist.TabIndex = 6
        '
        'lblBCategory
        '
        Me.lblBCategory.AutoSize = True
        Me.lblBCategory.Location = New System.Drawing.Point(9, 48)
        Me.lblBCategory.Name = "lblBCategory"
        Me.lblBCategory.Size = New System.Drawing.Size(49, 12)
        Me.lblBCategory.TabIndex = 2
        Me.lblBCategory.Text = "カテゴリー"
        '
        'cmbBCategory
        '
        Me.cmbBCategory.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBCategory.Enabled = False
        Me.cmbBCategory.FormattingEnabled = True
        Me.cmbBCategory.Items.AddRange(New Object() {"標準", "厳密"})
        Me.cmbBCategory.Location = New System.Drawing.Point(61, 45)
        Me.cmbBCategory.Name = "cmbBCategory"
        Me.cmbBCategory.Size = New System.Drawing.Size(126, 20)
        Me.cmbBCategory.TabIndex = 3
        '
        'lblBName
        '
        Me.lblBName.AutoSize = True
        Me.lblBName.Location = New System.Drawing.Point(3, 23)
        Me.lblBName.Name = "lblBName"
        Me.lblBName.Size = New System.Drawing.Size(55, 12)
        Me.lblBName.TabIndex = 0
        Me.lblBName.Text = "グループ名"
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
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.Location = New System.Drawing.Point(14, 15)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(55, 12)
        Me.lblName.TabIndex = 0
        Me.lblName.Text = "グループ名"
        '
        'lblCategory
        '
        Me.lblCategory.AutoSize = True
        Me.lblCategory.Location = New System.Drawing.Point(20, 40)
        Me.lblCategory.Name = "lblCategory"
        Me.lblCategory.Size = New System.Drawing.Size(49, 12)
        Me.lblCategory.TabIndex = 2
        Me.lblCategory.Text = "カテゴリー"
        '
        'cmbCategory
        '
        Me.cmbCategory.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCategory.FormattingEnabled = True
        Me.cmbCategory.Items.AddRange(New Object() {"標準", "厳密"})
        Me.cmbCategory.Location = New System.Drawing.Point(72, 37)
        Me.cmbCategory.Name = "cmbCategory"
        Me.cmbCategory.Size = New System.Drawing.Size(126, 20)
        Me.cmbCategory.TabIndex = 3
        '
        'lblMemo
        '
        Me.lblMemo.AutoSize = True
        Me.lblMemo.Location = New System.Drawing.Point(46, 66)
        Me.lblMemo.Name = "lblMemo"
        Me.lblMemo.Size = New System.Drawing.Size(22, 12)
        Me.lblMemo.TabIndex = 5
        Me.lblMemo.Text = "メモ"
        '
        'txtMemo
        '
        Me.txtMemo.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtMemo.Location = New System.Drawing.Point(72, 63)
        Me.txtMemo.MaxLength = 500
        Me.txtMemo.Multiline = True
        Me.txtMemo.Name = "txtMemo"
        Me.txtMemo.Size = New System.Drawing.Size(207, 40)
        Me.txtMemo.TabIndex = 6
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(485, 40)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(120, 23)
        Me.btnSave.TabIndex = 10
        Me.btnSave.Text = "保存"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnSaveOverwrite
        '
        Me.btnSaveOverwrite.Location = New System.Drawing.Point(485, 80)
        Me.btnSaveOverwrite.Name = "btnSaveOverwrite"
        Me.btnSaveOverwrite.Size = New System.Drawing.Size(120, 23)
        Me.btnSaveOverwrite.TabIndex = 11
        Me.btnSaveOverwrite.Text = "上書き保存"
        Me.btnSaveOverwrite.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(485, 160)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(120, 23)
        Me.btnCancel.TabIndex = 12
        Me.btnCancel.Text = "キャンセル"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'chkGCmn
        '
        Me.chkGCmn.AutoSize = True
        Me.chkGCmn.Location = New System.Drawing.Point(480, 11)
        Me.chkGCmn.Name = "chkGCmn"
        Me.chkGCmn.Size = New System.Drawing.Size(141, 16)
        Me.chkGCmn.TabIndex = 9
        Me.chkGCmn.Text = "公開情報として保存する"
        Me.chkGCmn.UseVisualStyleBackColor = True
        '
        'lblMembers
        '
        Me.lblMembers.AutoSize = True
        Me.lblMembers.Location = New System.Drawing.Point(300, 15)
        Me.lblMembers.Name = "lblMembers"
        Me.lblMembers.Size = New System.Drawing.Size(65, 12)
        Me.lblMembers.TabIndex = 7
        Me.lblMembers.Text = "登録者リスト"
        '
        'clbMembersList
        '
        Me.clbMembersList.FormattingEnabled = True
        Me.clbMembersList.Location = New System.Drawing.Point(300, 30)
        Me.clbMembersList.Name = "clbMembersList"
        Me.clbMembersList.Size = New System.Drawing.Size(170, 88)
        Me.clbMembersList.TabIndex = 8
        '
        'lblType
        '
        Me.lblType.AutoSize = True
        Me.lblType.Location = New System.Drawing.Point(205, 40)
        Me.lblType.Name = "lblType"
        Me.lblType.Size = New System.Drawing.Size(41, 12)
        Me.lblType.TabIndex = 4
        Me.lblType.Text = "非公開"
        '
        'frmSaveGroup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(624, 211)
        Me.Controls.Add(Me.lblType)
        Me.Controls.Add(Me.clbMembersList)
        Me.Controls.Add(Me.lblMembers)
        Me.Controls.Add(Me.chkGCmn)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSaveOverwrite)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.lblMemo)
        Me.Controls.Add(Me.txtMemo)
        Me.Controls.Add(Me.lblCategory)
        Me.Controls.Add(Me.cmbCategory)
        Me.Controls.Add(Me.lblName)
        Me.Controls.Add(Me.grpPrevInfo)
        Me.Controls.Add(Me.txtName)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSaveGroup"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "グループ情報保存"
        Me.grpPrevInfo.ResumeLayout(False)
        Me.grpPrevInfo.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents grpPrevInfo As System.Windows.Forms.GroupBox
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents lblCategory As System.Windows.Forms.Label
    Friend WithEvents cmbCategory As System.Windows.Forms.ComboBox
    Friend WithEvents lblBCategory As System.Windows.Forms.Label
    Friend WithEvents cmbBCategory As System.Windows.Forms.ComboBox
    Friend WithEvents lblBName As System.Windows.Forms.Label
    Friend WithEvents txtBName As System.Windows.Forms.TextBox
    Friend WithEvents lblMemo As System.Windows.Forms.Label
    Friend WithEvents txtMemo As System.Windows.Forms.TextBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnSaveOverwrite As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents chkGCmn As System.Windows.Forms.CheckBox
    Friend WithEvents lblBUpdate As System.Windows.Forms.Label
    Friend WithEvents dtBUpdate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblBRegist As System.Windows.Forms.Label
    Friend WithEvents dtBRegist As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblMembers As System.Windows.Forms.Label
    Friend WithEvents clbMembersList As System.Windows.Forms.CheckedListBox
    Friend WithEvents lblBType As System.Windows.Forms.Label
    Friend WithEvents lblType As System.Windows.Forms.Label
End Class
