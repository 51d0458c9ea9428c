<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCertify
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCertify))
        Me.lblIDKey = New System.Windows.Forms.Label()
        Me.lblCertify = New System.Windows.Forms.Label()
        Me.txtCertifiedKey = New System.Windows.Forms.TextBox()
        Me.btnCertify = New System.Windows.Forms.Button()
        Me.btnUseTry = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.txtIDKey = New System.Windows.Forms.TextBox()
        Me.lblIDKeyEnd = New System.Windows.Forms.Label()
        Me.lblLimit = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lblIDKey
        '
        Me.lblIDKey.AutoSize = True
        Me.lblIDKey.Location = New System.Drawing.Point(15, 15)
        Me.lblIDKey.Name = "lblIDKey"
        Me.lblIDKey.Size = New System.Drawing.Size(105, 12)
        Me.lblIDKey.TabIndex = 0
        Me.lblIDKey.Text = "このＰＣの識別キーは"
        '
        'lblCertify
        '
        Me.lblCertify.AutoSize = True
        Me.lblCertify.Location = New System.Drawing.Point(15, 75)
        Me.lblCertify.Name = "lblCertify"
        Me.lblCertify.Size = New System.Drawing.Size(141, 12)
        Me.lblCertify.TabIndex = 2
        Me.lblCertify.Text = "認証キーを入力してください。"
        '
        'txtCertifiedKey
        '
        Me.txtCertifiedKey.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtCertifiedKey.Location = New System.Drawing.Point(15, 90)
        Me.txtCertifiedKey.Margin = New System.Windows.Forms.Padding(9, 3, 3, 3)
        Me.txtCertifiedKey.Name = "txtCertifiedKey"
        Me.txtCertifiedKey.Size = New System.Drawing.Size(380, 26)
        Me.txtCertifiedKey.TabIndex = 3
        Me.txtCertifiedKey.Text = "XXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXX"
        Me.txtCertifiedKey.WordWrap = False
        '
        'btnCertify
        '
        Me.btnCertify.Location = New System.Drawing.Point(405, 90)
        Me.btnCertify.Name = "btnCertify"
        Me.btnCertify.Size = New System.Drawing.Size(50, 25)
        Me.btnCertify.TabIndex = 4
        Me.btnCertify.Text = "登録"
        Me.btnCertify.UseVisualStyleBackColor = True
        '
        'btnUseTry
        '
        Me.btnUseTry.Location = New System.Drawing.Point(15, 125)
        Me.btnUseTry.Name = "btnUseTry"
        Me.btnUseTry.Size = New System.Drawing.Size(140, 25)
        Me.btnUseTry.TabIndex = 5
        Me.btnUseTry.Text = "体験版として使用する"
        Me.btnUseTry.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(275, 125)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(120, 25)
        Me.btnClose.TabIndex = 6
        Me.btnClose.Text = "起動しないで終了"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'txtIDKey
        '
        Me.txtIDKey.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtIDKey.Location = New System.Drawing.Point(15, 35)
        Me.txtIDKey.Margin = New System.Windows.Forms.Padding(9, 3, 3, 3)
        Me.txtIDKey.Name = "txtIDKey"
        Me.txtIDKey.ReadOnly = True
        Me.txtIDKey.Size = New System.Drawing.Size(380, 26)
        Me.txtIDKey.TabIndex = 7
        Me.txtIDKey.Text = "XXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXX"
        Me.txtIDKey.WordWrap = False
        '
        'lblIDKeyEnd
        '
        Me.lblIDKeyEnd.AutoSize = True
        Me.lblIDKeyEnd.Location = New System.Drawing.Point(405, 44)
        Me.lblIDKeyEnd.Name = "lblIDKeyEnd"
        Me.lblIDKeyEnd.Size = New System.Drawing.Size(33, 12)
        Me.lblIDKeyEnd.TabIndex = 8
        Me.lblIDKeyEnd.Text = "です。"
        '
        'lblLimit
        '
        Me.lblLimit.AutoSize = True
        Me.lblLimit.Location = New System.Drawing.Point(160, 131)
        Me.lblLimit.Name = "lblLimit"
        Me.lblLimit.Size = New System.Drawing.Size(95, 12)
        Me.lblLimit.TabIndex = 9
        Me.lblLimit.Text = "あとnn回使用可能"
        '
        'frmCertify
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(464, 161)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblLimit)
        Me.Controls.Add(Me.lblIDKeyEnd)
        Me.Controls.Add(Me.txtIDKey)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnUseTry)
        Me.Controls.Add(Me.btnCertify)
        Me.Controls.Add(Me.txtCertifiedKey)
        Me.Controls.Add(Me.lblCertify)
        Me.Controls.Add(Me.lblIDKey)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmCertify"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "認証キー登録"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblIDKey As System.Windows.Forms.Label
    Friend WithEvents lblCertify As System.Windows.Forms.Label
    Friend WithEvents txtCertifiedKey As System.Windows.Forms.TextBox
    Friend WithEvents btnCertify As System.Windows.Forms.Button
    Friend WithEvents btnUseTry As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents txtIDKey As System.Windows.Forms.TextBox
    Friend WithEvents lblIDKeyEnd As System.Windows.Forms.Label
    Friend WithEvents lblLimit As System.Windows.Forms.Label
End Class
