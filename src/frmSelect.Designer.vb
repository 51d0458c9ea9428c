<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelect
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSelect))
        Me.grpGroup = New System.Windows.Forms.GroupBox
        Me.chkGPrv = New System.Windows.Forms.CheckBox
        Me.chkGCmn = New System.Windows.Forms.CheckBox
        Me.cmbCategory = New System.Windows.Forms.ComboBox
        Me.lbxGroup = New System.Windows.Forms.ListBox
        Me.grpPerson = New System.Windows.Forms.GroupBox
        Me.rdoPKana = New System.Windows.Forms.RadioButton
        Me.rdoPReg = New System.Windows.Forms.RadioButton
        Me.chkPPrv = New System.Windows.Forms.CheckBox
        Me.chkPCmn = New System.Windows.Forms.CheckBox
        Me.lbxPerson = New System.Windows.Forms.ListBox
        Me.btnSelect = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.grpGroup.SuspendLayout()
        Me.grpPerson.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpGroup
        '
        Me.grpGroup.Controls.Add(Me.chkGPrv)
        Me.grpGroup.Controls.Add(Me.chkGCmn)
        Me.grpGroup.Controls.Add(Me.cmbCategory)
        Me.grpGroup.Controls.Add(Me.lbxGroup)
        Me.grpGroup.Location = New System.Drawing.Point(15, 10)
        Me.grpGroup.Name = "grpGroup"
        Me.grpGroup.Size = New System.Drawing.Size(140, 220)
        Me.grpGroup.TabIndex = 0
        Me.grpGroup.TabStop = False
        Me.grpGroup.Text = "グループ"
        '
        'chkGPrv
        '
        Me.chkGPrv.AutoSize = True
        Me.chkGPrv.Location = New System.Drawing.Point(10, 18)
        Me.chkGPrv.Name = "chkGPrv"
        Me.chkGPrv.Size = New System.Drawing.Size(60, 16)
        Me.chkGPrv.TabIndex = 0
        Me.chkGPrv.Text = "非公開"
        Me.chkGPrv.UseVisualStyleBackColor = True
        '
        'chkGCmn
        '
        Me.chkGCmn.AutoSize = True
        Me.chkGCmn.Location = New System.Drawing.Point(86, 18)
        Me.chkGCmn.Name = "chkGCmn"
        Me.chkGCmn.Size = New System.Drawing.Size(48, 16)
        Me.chkGCmn.TabIndex = 1
        Me.chkGCmn.Text = "公開"
        Me.chkGCmn.UseVisualStyleBackColor = True
        '
        'cmbCategory
        '
        Me.cmbCategory.FormattingEnabled = True
        Me.cmbCategory.Location = New System.Drawing.Point(10, 40)
        Me.cmbCategory.Name = "cmbCategory"
        Me.cmbCategory.Size = New System.Drawing.Size(120, 20)
        Me.cmbCategory.TabIndex = 2
        '
        'lbxGroup
        '
        Me.lbxGroup.FormattingEnabled = True
        Me.lbxGroup.ItemHeight = 12
        Me.lbxGroup.Location = New System.Drawing.Point(10, 63)
        Me.lbxGroup.Name = "lbxGroup"
        Me.lbxGroup.Size = New System.Drawing.Size(120, 148)
        Me.lbxGroup.TabIndex = 3
        '
        'grpPerson
        '
        Me.grpPerson.Controls.Add(Me.rdoPKana)
        Me.grpPerson.Controls.Add(Me.rdoPReg)
        Me.grpPerson.Controls.Add(Me.chkPPrv)
        Me.grpPerson.Controls.Add(Me.chkPCmn)
        Me.grpPerson.Controls.Add(Me.lbxPerson)
        Me.grpPerson.Location = New System.Drawing.Point(170, 10)
        Me.grpPerson.Name = "grpPerson"
        Me.grpPerson.Size = New System.Drawing.Size(140, 220)
        Me.grpPerson.TabIndex = 1
        Me.grpPerson.TabStop = False
        Me.grpPerson.Text = "お名前"
        '
        'rdoPKana
        '
        Me.rdoPKana.AutoSize = True
        Me.rdoPKana.Location = New System.Drawing.Point(75, 40)
        Me.rdoPKana.Name = "rdoPKana"
        Me.rdoPKana.Size = New System.Drawing.Size(55, 16)
        Me.rdoPKana.TabIndex = 3
        Me.rdoPKana.TabStop = True
        Me.rdoPKana.Text = "かな順"
        Me.rdoPKana.UseVisualStyleBackColor = True
        '
        'rdoPReg
        '
        Me.rdoPReg.AutoSize = True
        Me.rdoPReg.Location = New System.Drawing.Point(10, 40)
        Me.rdoPReg.Name = "rdoPReg"
        Me.rdoPReg.Size = New System.Drawing.Size(59, 16)
        Me.rdoPReg.TabIndex = 2
        Me.rdoPReg.Text = "登録順"
        Me.rdoPReg.UseVisualStyleBackColor = True
        '
        'chkPPrv
        '
        Me.chkPPrv.AutoSize = True
        Me.chkPPrv.Location = New System.Drawing.Point(10, 18)
        Me.chkPPrv.Name = "chkPPrv"
        Me.chkPPrv.Size = New System.Drawing.Size(60, 16)
        Me.chkPPrv.TabIndex = 0
        Me.chkPPrv.Text = "非公開"
        Me.chkPPrv.UseVisualStyleBackColor = True
        '
        'chkPCmn
        '
        Me.chkPCmn.AutoSize = True
        Me.chkPCmn.Location = New System.Drawing.Point(86, 18)
        Me.chkPCmn.Name = "chkPCmn"
        Me.chkPCmn.Size = New System.Drawing.Size(48, 16)
        Me.chkPCmn.TabIndex = 1
        Me.chkPCmn.Text = "公開"
        Me.chkPCmn.UseVisualStyleBackColor = True
        '
        'lbxPerson
        '
        Me.lbxPerson.FormattingEnabled = True
        Me.lbxPerson.ItemHeight = 12
        Me.lbxPerson.Location = New System.Drawing.Point(10, 63)
        Me.lbxPerson.Name = "lbxPerson"
        Me.lbxPerson.Size = New System.Drawing.Size(120, 148)
        Me.lbxPerson.TabIndex = 4
        '
        'btnSelect
        '
        Me.btnSelect.Location = New System.Drawing.Point(129, 235)
        Me.btnSelect.Name = "btnSelect"
        Me.btnSelect.Size = New System.Drawing.Size(65, 20)
        Me.btnSelect.TabIndex = 2
        Me.btnSelect.Text = "選択"
        Me.btnSelect.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(230, 235)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(65, 20)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "キャンセル"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'frmSelect
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(324, 261)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSelect)
        Me.Controls.Add(Me.grpPerson)
        Me.Controls.Add(Me.grpGroup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSelect"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "グループ・お名前選択"
        Me.TopMost = True
        Me.grpGroup.ResumeLayout(False)
        Me.grpGroup.PerformLayout()
        Me.grpPerson.ResumeLayout(False)
        Me.grpPerson.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpGroup As System.Windows.Forms.GroupBox
    Friend WithEvents lbxGroup As System.Windows.Forms.ListBox
    Friend WithEvents grpPerson As System.Windows.Forms.GroupBox
    Friend WithEvents lbxPerson As System.Windows.Forms.ListBox
    Friend WithEvents btnSelect As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents cmbCategory As System.Windows.Forms.ComboBox
    Friend WithEvents chkGPrv As System.Windows.Forms.CheckBox
    Friend WithEvents chkGCmn As System.Windows.Forms.CheckBox
    Friend WithEvents chkPPrv As System.Windows.Forms.CheckBox
    Friend WithEvents chkPCmn As System.Windows.Forms.CheckBox
    Friend WithEvents rdoPKana As System.Windows.Forms.RadioButton
    Friend WithEvents rdoPReg As System.Windows.Forms.RadioButton
End Class
