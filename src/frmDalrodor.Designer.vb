<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDalrodor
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDalrodor))
        Me.pnlControl = New System.Windows.Forms.Panel()
        Me.btnPrintScreen = New System.Windows.Forms.Button()
        Me.btnShow = New System.Windows.Forms.Button()
        Me.btnRemove = New System.Windows.Forms.Button()
        Me.lblSaveState = New System.Windows.Forms.Label()
        Me.btnLoad = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.btnKoyomi = New System.Windows.Forms.Button()
        Me.btnSync = New System.Windows.Forms.Button()
        Me.btnAddPanel = New System.Windows.Forms.Button()
        Me.flpMain = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnSettings = New System.Windows.Forms.Button()
        Me.uctDalrodor01 = New Dalrodor.ucDalrodorBoard()
        Me.pnlControl.SuspendLayout()
        Me.flpMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlControl
        '
        Me.pnlControl.Controls.Add(Me.btnPrintScreen)
        Me.pnlControl.Controls.Add(Me.btnShow)
        Me.pnlControl.Controls.Add(Me.btnRemove)
        Me.pnlControl.Controls.Add(Me.lblSaveState)
        Me.pnlControl.Controls.Add(Me.btnLoad)
        Me.pnlControl.Controls.Add(Me.btnSave)
        Me.pnlControl.Controls.Add(Me.txtName)
        Me.pnlControl.Controls.Add(Me.btnKoyomi)
        Me.pnlControl.Controls.Add(Me.btnSync)
        Me.pnlControl.Controls.Add(Me.btnAddPanel)
        Me.pnlControl.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlControl.Location = New System.Drawing.Point(0, 0)
        Me.pnlControl.Name = "pnlControl"
        Me.pnlControl.Size = New System.Drawing.Size(1224, 30)
        Me.pnlControl.TabIndex = 0
        '
        'btnPrintScreen
        '
        Me.btnPrintScreen.Location = New System.Drawing.Point(510, 7)
        Me.btnPrintScreen.Name = "btnPrintScreen"
        Me.btnPrintScreen.Size = New System.Drawing.Size(70, 23)
        Me.btnPrintScreen.TabIndex = 5
        Me.btnPrintScreen.Text = "画面印刷"
        Me.btnPrintScreen.UseVisualStyleBackColor = True
        '
        'btnShow
        '
        Me.btnShow.Location = New System.Drawing.Point(1015, 7)
        Me.btnShow.Name = "btnShow"
        Me.btnShow.Size = New System.Drawing.Size(80, 23)
        Me.btnShow.TabIndex = 8
        Me.btnShow.Text = "すべて縮小"
        Me.btnShow.UseVisualStyleBackColor = True
        '
        'btnRemove
        '
        Me.btnRemove.Location = New System.Drawing.Point(1104, 7)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(70, 23)
        Me.btnRemove.TabIndex = 9
        Me.btnRemove.Text = "すべて削除"
        Me.btnRemove.UseVisualStyleBackColor = True
        '
        'lblSaveState
        '
        Me.lblSaveState.AutoSize = True
        Me.lblSaveState.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSaveState.ForeColor = System.Drawing.Color.Red
        Me.lblSaveState.Location = New System.Drawing.Point(400, 13)
        Me.lblSaveState.Name = "lblSaveState"
        Me.lblSaveState.Size = New System.Drawing.Size(96, 12)
        Me.lblSaveState.TabIndex = 4
        Me.lblSaveState.Text = "保存されていません"
        Me.lblSaveState.Visible = False
        '
        'btnLoad
        '
        Me.btnLoad.Location = New System.Drawing.Point(140, 7)
        Me.btnLoad.Name = "btnLoad"
        Me.btnLoad.Size = New System.Drawing.Size(70, 23)
        Me.btnLoad.TabIndex = 1
        Me.btnLoad.Text = "グループ名"
        Me.btnLoad.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(347, 7)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(45, 23)
        Me.btnSave.TabIndex = 3
        Me.btnSave.Text = "保存"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'txtName
        '
        Me.txtName.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtName.Location = New System.Drawing.Point(215, 9)
        Me.txtName.MaxLength = 30
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(126, 19)
        Me.txtName.TabIndex = 2
        '
        'btnKoyomi
        '
        Me.btnKoyomi.Location = New System.Drawing.Point(690, 7)
        Me.btnKoyomi.Name = "btnKoyomi"
        Me.btnKoyomi.Size = New System.Drawing.Size(70, 23)
        Me.btnKoyomi.TabIndex = 6
        Me.btnKoyomi.Text = "暦情報"
        Me.btnKoyomi.UseVisualStyleBackColor = True
        '
        'btnSync
        '
        Me.btnSync.Location = New System.Drawing.Point(935, 7)
        Me.btnSync.Name = "btnSync"
        Me.btnSync.Size = New System.Drawing.Size(70, 23)
        Me.btnSync.TabIndex = 7
        Me.btnSync.Text = "すべて連動"
        Me.btnSync.UseVisualStyleBackColor = True
        '
        'btnAddPanel
        '
        Me.btnAddPanel.Location = New System.Drawing.Point(10, 7)
        Me.btnAddPanel.Name = "btnAddPanel"
        Me.btnAddPanel.Size = New System.Drawing.Size(85, 23)
        Me.btnAddPanel.TabIndex = 0
        Me.btnAddPanel.Text = "パネルを追加"
        Me.btnAddPanel.UseVisualStyleBackColor = True
        '
        'flpMain
        '
        Me.flpMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.flpMain.AutoScroll = True
        Me.flpMain.Controls.Add(Me.uctDalrodor01)
        Me.flpMain.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.flpMain.Location = New System.Drawing.Point(0, 31)
        Me.flpMain.Name = "flpMain"
        Me.flpMain.Size = New System.Drawing.Size(1220, 628)
        Me.flpMain.TabIndex = 0
        Me.flpMain.WrapContents = False
        '
        'btnSettings
        '
        Me.btnSettings.Location = New System.Drawing.Point(600, 7)
        Me.btnSettings.Name = "btnSettings"
        Me.btnSettings.Size = New System.Drawing.Size(70, 23)
        Me.btnSettings.TabIndex = 10
        Me.btnSettings.Text = "設定"
        Me.btnSettings.UseVisualStyleBackColor = True
        '
        'uctDalrodor01
        '
        Me.uctDalrodor01.BirthDay = New Date(2016, 9, 22, 11, 59, 18, 780)
        Me.uctDalrodor01.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.uctDalrodor01.CanDelete = True
        Me.uctDalrodor01.CanDown = False
        Me.uctDalrodor01.CanUp = False
        Me.uctDalrodor01.Certified = False
        Me.uctDalrodor01.Location = New System.Drawing.Point(10, 10)
        Me.uctDalrodor01.Margin = New System.Windows.Forms.Padding(10, 10, 0, 0)
        Me.uctDalrodor01.Name = "uctDalrodor01"
        Me.uctDalrodor01.PersonName = ""
        Me.uctDalrodor01.ShowGraph = True
        Me.uctDalrodor01.Size = New System.Drawing.Size(1180, 300)
        Me.uctDalrodor01.Sync = False
        Me.uctDalrodor01.TabIndex = 0
        '
        'frmDalrodor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1224, 661)
        Me.Controls.Add(Me.btnSettings)
        Me.Controls.Add(Me.flpMain)
        Me.Controls.Add(Me.pnlControl)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmDalrodor"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "天占易学　天命波動チェックツール"
        Me.pnlControl.ResumeLayout(False)
        Me.pnlControl.PerformLayout()
        Me.flpMain.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlControl As System.Windows.Forms.Panel
    Friend WithEvents btnAddPanel As System.Windows.Forms.Button
    Friend WithEvents flpMain As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents uctDalrodor01 As Dalrodor.ucDalrodorBoard
    Friend WithEvents btnSync As System.Windows.Forms.Button
    Friend WithEvents btnKoyomi As System.Windows.Forms.Button
    Friend WithEvents btnLoad As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents btnRemove As System.Windows.Forms.Button
    Friend WithEvents lblSaveState As System.Windows.Forms.Label
    Friend WithEvents btnShow As System.Windows.Forms.Button
    Friend WithEvents btnPrintScreen As System.Windows.Forms.Button
    Friend WithEvents btnSettings As System.Windows.Forms.Button

End Class
