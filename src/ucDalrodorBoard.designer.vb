<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucDalrodorBoard
    Inherits System.Windows.Forms.UserControl

    'UserControl はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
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
        Me.btnCalc = New System.Windows.Forms.Button
        Me.dtBirth = New System.Windows.Forms.DateTimePicker
        Me.lblBirth = New System.Windows.Forms.Label
        Me.txtName = New System.Windows.Forms.TextBox
        Me.lblDWaveInner = New System.Windows.Forms.Label
        Me.lblDWaveOuter = New System.Windows.Forms.Label
        Me.lblWaveInner = New System.Windows.Forms.Label
        Me.lblWaveOuter = New System.Windows.Forms.Label
        Me.lblBaseWavePoint = New System.Windows.Forms.Label
        Me.lblDStarMonth = New System.Windows.Forms.Label
        Me.lblDStarYear = New System.Windows.Forms.Label
        Me.lblStarMonth = New System.Windows.Forms.Label
        Me.lblStarYear = New System.Windows.Forms.Label
        Me.lblKyusei = New System.Windows.Forms.Label
        Me.lblDEtoDay = New System.Windows.Forms.Label
        Me.lblEtoDay = New System.Windows.Forms.Label
        Me.lblDEtoMonth = New System.Windows.Forms.Label
        Me.lblDEtoYear = New System.Windows.Forms.Label
        Me.lblEtoMonth = New System.Windows.Forms.Label
        Me.lblEtoYear = New System.Windows.Forms.Label
        Me.lblEto = New System.Windows.Forms.Label
        Me.picAll = New System.Windows.Forms.PictureBox
        Me.picYear = New System.Windows.Forms.PictureBox
        Me.btnDisplay = New System.Windows.Forms.Button
        Me.btnDelete = New System.Windows.Forms.Button
        Me.pnlGrpZoom = New System.Windows.Forms.Panel
        Me.picZoom = New System.Windows.Forms.PictureBox
        Me.picScale = New System.Windows.Forms.PictureBox
        Me.picLineZC = New System.Windows.Forms.PictureBox
        Me.pnlFrame = New System.Windows.Forms.Panel
        Me.picLineAC = New System.Windows.Forms.PictureBox
        Me.chkSync = New System.Windows.Forms.CheckBox
        Me.btnUp = New System.Windows.Forms.Button
        Me.btnDown = New System.Windows.Forms.Button
        Me.lblStep = New System.Windows.Forms.Label
        Me.lblDStepInner = New System.Windows.Forms.Label
        Me.lblDStepOuter = New System.Windows.Forms.Label
        Me.btnKoyomi = New System.Windows.Forms.Button
        Me.cmbType = New System.Windows.Forms.ComboBox
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnLoad = New System.Windows.Forms.Button
        Me.lblCycle = New System.Windows.Forms.Label
        Me.lblDCycle = New System.Windows.Forms.Label
        Me.lblCycleGraph = New System.Windows.Forms.Label
        Me.lblBirthTime = New System.Windows.Forms.Label
        Me.dtBirthTime = New System.Windows.Forms.DateTimePicker
        Me.lblType = New System.Windows.Forms.Label
        Me.lblDSunZodiac = New System.Windows.Forms.Label
        Me.lblDStarDay = New System.Windows.Forms.Label
        Me.lblStarDay = New System.Windows.Forms.Label
        Me.lblMoon = New System.Windows.Forms.Label
        Me.lblDMoonAge = New System.Windows.Forms.Label
        Me.lblZodiac = New System.Windows.Forms.Label
        Me.btnReset = New System.Windows.Forms.Button
        Me.picLineAL = New System.Windows.Forms.PictureBox
        Me.picLineAR = New System.Windows.Forms.PictureBox
        Me.lblAge = New System.Windows.Forms.Label
        Me.chkShowIn = New System.Windows.Forms.CheckBox
        Me.txtEvent = New System.Windows.Forms.TextBox
        Me.lblEvent = New System.Windows.Forms.Label
        Me.btnUpdate = New System.Windows.Forms.Button
        Me.btnRewind = New System.Windows.Forms.Button
        Me.lstYear = New System.Windows.Forms.ListBox
        Me.lblDSunLongitude = New System.Windows.Forms.Label
        Me.lblSun = New System.Windows.Forms.Label
        Me.lblDMoonZodiac = New System.Windows.Forms.Label
        Me.lblDMoonLongitude = New System.Windows.Forms.Label
        Me.lblLongitude = New System.Windows.Forms.Label
        Me.lblMoonAge = New System.Windows.Forms.Label
        Me.lblDMoonAgeQuarter = New System.Windows.Forms.Label
        Me.btnUnlock = New System.Windows.Forms.Button
        Me.lblDSekki = New System.Windows.Forms.Label
        Me.lblDMoonAgeFull = New System.Windows.Forms.Label
        Me.lblMoonAgeQuarter = New System.Windows.Forms.Label
        Me.lblMoonAgeFull = New System.Windows.Forms.Label
        Me.lblSaveState = New System.Windows.Forms.Label
        Me.chkAutoSave = New System.Windows.Forms.CheckBox
        Me.lblDDiff = New System.Windows.Forms.Label
        Me.lblDiff = New System.Windows.Forms.Label
        Me.lblRelation = New System.Windows.Forms.Label
        Me.lblUpside = New System.Windows.Forms.Label
        Me.lblDDownside = New System.Windows.Forms.Label
        Me.lblDUpside = New System.Windows.Forms.Label
        Me.lblDownside = New System.Windows.Forms.Label
        Me.pnlEvents = New System.Windows.Forms.Panel
        Me.btnEventsSwitch = New System.Windows.Forms.Button
        Me.picYearWave = New System.Windows.Forms.PictureBox
        Me.lblYear = New System.Windows.Forms.Label
        CType(Me.picAll, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picYear, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlGrpZoom.SuspendLayout()
        CType(Me.picZoom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picScale, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLineZC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLineAC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLineAL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLineAR, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlEvents.SuspendLayout()
        CType(Me.picYearWave, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnCalc
        '
        Me.btnCalc.Location = New System.Drawing.Point(136, 87)
        Me.btnCalc.Name = "btnCalc"
        Me.btnCalc.Size = New System.Drawing.Size(75, 32)
        Me.btnCalc.TabIndex = 9
        Me.btnCalc.Text = "基本波動点を表示"
        Me.btnCalc.UseVisualStyleBackColor = True
        '
        'dtBirth
        '
        Me.dtBirth.CustomFormat = "yyyy年MM月dd日 (dddd)"
        Me.dtBirth.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtBirth.Location = New System.Drawing.Point(75, 33)
        Me.dtBirth.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.dtBirth.Name = "dtBirth"
        Me.dtBirth.Size = New System.Drawing.Size(177, 19)
        Me.dtBirth.TabIndex = 3
        '
        'lblBirth
        '
        Me.lblBirth.AutoSize = True
        Me.lblBirth.Location = New System.Drawing.Point(17, 38)
        Me.lblBirth.Name = "lblBirth"
        Me.lblBirth.Size = New System.Drawing.Size(53, 12)
        Me.lblBirth.TabIndex = 2
        Me.lblBirth.Text = "生年月日"
        '
        'txtName
        '
        Me.txtName.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtName.Location = New System.Drawing.Point(75, 7)
        Me.txtName.MaxLength = 30
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(126, 19)
        Me.txtName.TabIndex = 1
        '
        'lblDWaveInner
        '
        Me.lblDWaveInner.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDWaveInner.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDWaveInner.Location = New System.Drawing.Point(447, 7)
        Me.lblDWaveInner.Name = "lblDWaveInner"
        Me.lblDWaveInner.Size = New System.Drawing.Size(45, 20)
        Me.lblDWaveInner.TabIndex = 47
        Me.lblDWaveInner.Text = "？"
        Me.lblDWaveInner.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDWaveOuter
        '
        Me.lblDWaveOuter.BackColor = System.Drawing.Color.LightCyan
        Me.lblDWaveOuter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDWaveOuter.Location = New System.Drawing.Point(369, 7)
        Me.lblDWaveOuter.Name = "lblDWaveOuter"
        Me.lblDWaveOuter.Size = New System.Drawing.Size(45, 20)
        Me.lblDWaveOuter.TabIndex = 45
        Me.lblDWaveOuter.Text = "？"
        Me.lblDWaveOuter.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblWaveInner
        '
        Me.lblWaveInner.BackColor = System.Drawing.Color.LightGreen
        Me.lblWaveInner.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblWaveInner.Location = New System.Drawing.Point(413, 7)
        Me.lblWaveInner.Name = "lblWaveInner"
        Me.lblWaveInner.Size = New System.Drawing.Size(35, 20)
        Me.lblWaveInner.TabIndex = 46
        Me.lblWaveInner.Text = "内面"
        Me.lblWaveInner.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblWaveOuter
        '
        Me.lblWaveOuter.BackColor = System.Drawing.Color.LightSkyBlue
        Me.lblWaveOuter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblWaveOuter.Location = New System.Drawing.Point(335, 7)
        Me.lblWaveOuter.Name = "lblWaveOuter"
        Me.lblWaveOuter.Size = New System.Drawing.Size(35, 20)
        Me.lblWaveOuter.TabIndex = 44
        Me.lblWaveOuter.Text = "外面"
        Me.lblWaveOuter.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblBaseWavePoint
        '
        Me.lblBaseWavePoint.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBaseWavePoint.Location = New System.Drawing.Point(266, 7)
        Me.lblBaseWavePoint.Name = "lblBaseWavePoint"
        Me.lblBaseWavePoint.Size = New System.Drawing.Size(70, 20)
        Me.lblBaseWavePoint.TabIndex = 43
        Me.lblBaseWavePoint.Text = "基本波動点"
        Me.lblBaseWavePoint.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDStarMonth
        '
        Me.lblDStarMonth.BackColor = System.Drawing.Color.GhostWhite
        Me.lblDStarMonth.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDStarMonth.Location = New System.Drawing.Point(133, 152)
        Me.lblDStarMonth.Name = "lblDStarMonth"
        Me.lblDStarMonth.Size = New System.Drawing.Size(60, 20)
        Me.lblDStarMonth.TabIndex = 18
        Me.lblDStarMonth.Text = "？"
        Me.lblDStarMonth.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDStarYear
        '
        Me.lblDStarYear.BackColor = System.Drawing.Color.GhostWhite
        Me.lblDStarYear.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDStarYear.Location = New System.Drawing.Point(74, 152)
        Me.lblDStarYear.Name = "lblDStarYear"
        Me.lblDStarYear.Size = New System.Drawing.Size(60, 20)
        Me.lblDStarYear.TabIndex = 16
        Me.lblDStarYear.Text = "？"
        Me.lblDStarYear.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblStarMonth
        '
        Me.lblStarMonth.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblStarMonth.Location = New System.Drawing.Point(133, 132)
        Me.lblStarMonth.Name = "lblStarMonth"
        Me.lblStarMonth.Size = New System.Drawing.Size(60, 21)
        Me.lblStarMonth.TabIndex = 17
        Me.lblStarMonth.Text = "月"
        Me.lblStarMonth.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblStarYear
        '
        Me.lblStarYear.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblStarYear.Location = New System.Drawing.Point(74, 132)
        Me.lblStarYear.Name = "lblStarYear"
        Me.lblStarYear.Size = New System.Drawing.Size(60, 21)
        Me.lblStarYear.TabIndex = 15
        Me.lblStarYear.Text = "年"
        Me.lblStarYear.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKyusei
        '
        Me.lblKyusei.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblKyusei.Location = New System.Drawing.Point(15, 132)
        Me.lblKyusei.Name = "lblKyusei"
        Me.lblKyusei.Size = New System.Drawing.Size(60, 40)
        Me.lblKyusei.TabIndex = 14
        Me.lblKyusei.Text = "九星"
        Me.lblKyusei.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDEtoDay
        '
        Me.lblDEtoDay.BackColor = System.Drawing.Color.GhostWhite
        Me.lblDEtoDay.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDEtoDay.Location = New System.Drawing.Point(192, 202)
        Me.lblDEtoDay.Name = "lblDEtoDay"
        Me.lblDEtoDay.Size = New System.Drawing.Size(60, 20)
        Me.lblDEtoDay.TabIndex = 27
        Me.lblDEtoDay.Text = "？？"
        Me.lblDEtoDay.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblEtoDay
        '
        Me.lblEtoDay.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblEtoDay.Location = New System.Drawing.Point(192, 182)
        Me.lblEtoDay.Name = "lblEtoDay"
        Me.lblEtoDay.Size = New System.Drawing.Size(60, 21)
        Me.lblEtoDay.TabIndex = 26
        Me.lblEtoDay.Text = "日"
        Me.lblEtoDay.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDEtoMonth
        '
        Me.lblDEtoMonth.BackColor = System.Drawing.Color.GhostWhite
        Me.lblDEtoMonth.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDEtoMonth.Location = New System.Drawing.Point(133, 202)
        Me.lblDEtoMonth.Name = "lblDEtoMonth"
        Me.lblDEtoMonth.Size = New System.Drawing.Size(60, 20)
        Me.lblDEtoMonth.TabIndex = 25
        Me.lblDEtoMonth.Text = "？？"
        Me.lblDEtoMonth.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDEtoYear
        '
        Me.lblDEtoYear.BackColor = System.Drawing.Color.GhostWhite
        Me.lblDEtoYear.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDEtoYear.Location = New System.Drawing.Point(74, 202)
        Me.lblDEtoYear.Name = "lblDEtoYear"
        Me.lblDEtoYear.Size = New System.Drawing.Size(60, 20)
        Me.lblDEtoYear.TabIndex = 23
        Me.lblDEtoYear.Text = "？？"
        Me.lblDEtoYear.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblEtoMonth
        '
        Me.lblEtoMonth.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblEtoMonth.Location = New System.Drawing.Point(133, 182)
        Me.lblEtoMonth.Name = "lblEtoMonth"
        Me.lblEtoMonth.Size = New System.Drawing.Size(60, 21)
        Me.lblEtoMonth.TabIndex = 24
        Me.lblEtoMonth.Text = "月"
        Me.lblEtoMonth.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblEtoYear
        '
        Me.lblEtoYear.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblEtoYear.Location = New System.Drawing.Point(74, 182)
        Me.lblEtoYear.Name = "lblEtoYear"
        Me.lblEtoYear.Size = New System.Drawing.Size(60, 21)
        Me.lblEtoYear.TabIndex = 22
        Me.lblEtoYear.Text = "年"
        Me.lblEtoYear.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblEto
        '
        Me.lblEto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblEto.Location = New System.Drawing.Point(15, 182)
        Me.lblEto.Name = "lblEto"
        Me.lblEto.Size = New System.Drawing.Size(60, 40)
        Me.lblEto.TabIndex = 21
        Me.lblEto.Text = "干支"
        Me.lblEto.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'picAll
        '
        Me.picAll.BackColor = System.Drawing.Color.White
        Me.picAll.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picAll.Location = New System.Drawing.Point(290, 123)
        Me.picAll.Name = "picAll"
        Me.picAll.Size = New System.Drawing.Size(465, 145)
        Me.picAll.TabIndex = 34
        Me.picAll.TabStop = False
        '
        'picYear
        '
        Me.picYear.BackColor = System.Drawing.Color.White
        Me.picYear.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picYear.Location = New System.Drawing.Point(515, 35)
        Me.picYear.Name = "picYear"
        Me.picYear.Size = New System.Drawing.Size(240, 85)
        Me.picYear.TabIndex = 35
        Me.picYear.TabStop = False
        '
        'btnDisplay
        '
        Me.btnDisplay.Location = New System.Drawing.Point(986, 3)
        Me.btnDisplay.Name = "btnDisplay"
        Me.btnDisplay.Size = New System.Drawing.Size(55, 26)
        Me.btnDisplay.TabIndex = 72
        Me.btnDisplay.Text = "縮小"
        Me.btnDisplay.UseVisualStyleBackColor = True
        '
        'btnDelete
        '
        Me.btnDelete.Location = New System.Drawing.Point(1092, 3)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(70, 26)
        Me.btnDelete.TabIndex = 75
        Me.btnDelete.Text = "パネル削除"
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'pnlGrpZoom
        '
        Me.pnlGrpZoom.AutoScroll = True
        Me.pnlGrpZoom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlGrpZoom.Controls.Add(Me.picZoom)
        Me.pnlGrpZoom.Location = New System.Drawing.Point(832, 35)
        Me.pnlGrpZoom.Name = "pnlGrpZoom"
        Me.pnlGrpZoom.Size = New System.Drawing.Size(330, 250)
        Me.pnlGrpZoom.TabIndex = 68
        '
        'picZoom
        '
        Me.picZoom.BackColor = System.Drawing.Color.White
        Me.picZoom.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picZoom.Location = New System.Drawing.Point(0, 0)
        Me.picZoom.Margin = New System.Windows.Forms.Padding(0)
        Me.picZoom.Name = "picZoom"
        Me.picZoom.Size = New System.Drawing.Size(330, 230)
        Me.picZoom.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picZoom.TabIndex = 34
        Me.picZoom.TabStop = False
        '
        'picScale
        '
        Me.picScale.BackColor = System.Drawing.Color.White
        Me.picScale.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picScale.Location = New System.Drawing.Point(767, 35)
        Me.picScale.Name = "picScale"
        Me.picScale.Size = New System.Drawing.Size(65, 233)
        Me.picScale.TabIndex = 39
        Me.picScale.TabStop = False
        '
        'picLineZC
        '
        Me.picLineZC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picLineZC.Location = New System.Drawing.Point(997, 33)
        Me.picLineZC.Name = "picLineZC"
        Me.picLineZC.Size = New System.Drawing.Size(2, 235)
        Me.picLineZC.TabIndex = 40
        Me.picLineZC.TabStop = False
        '
        'pnlFrame
        '
        Me.pnlFrame.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlFrame.Location = New System.Drawing.Point(290, 121)
        Me.pnlFrame.Name = "pnlFrame"
        Me.pnlFrame.Size = New System.Drawing.Size(39, 149)
        Me.pnlFrame.TabIndex = 67
        '
        'picLineAC
        '
        Me.picLineAC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picLineAC.Location = New System.Drawing.Point(309, 121)
        Me.picLineAC.Name = "picLineAC"
        Me.picLineAC.Size = New System.Drawing.Size(2, 149)
        Me.picLineAC.TabIndex = 42
        Me.picLineAC.TabStop = False
        '
        'chkSync
        '
        Me.chkSync.AutoSize = True
        Me.chkSync.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkSync.Location = New System.Drawing.Point(925, 5)
        Me.chkSync.Name = "chkSync"
        Me.chkSync.Size = New System.Drawing.Size(57, 26)
        Me.chkSync.TabIndex = 71
        Me.chkSync.Text = "連動" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ｽｸﾛｰﾙ"
        Me.chkSync.UseVisualStyleBackColor = True
        '
        'btnUp
        '
        Me.btnUp.Location = New System.Drawing.Point(1042, 3)
        Me.btnUp.Name = "btnUp"
        Me.btnUp.Size = New System.Drawing.Size(25, 26)
        Me.btnUp.TabIndex = 73
        Me.btnUp.Text = "▲"
        Me.btnUp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnUp.UseVisualStyleBackColor = True
        '
        'btnDown
        '
        Me.btnDown.Location = New System.Drawing.Point(1066, 3)
        Me.btnDown.Name = "btnDown"
        Me.btnDown.Size = New System.Drawing.Size(25, 26)
        Me.btnDown.TabIndex = 74
        Me.btnDown.Text = "▼"
        Me.btnDown.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnDown.UseVisualStyleBackColor = True
        '
        'lblStep
        '
        Me.lblStep.BackColor = System.Drawing.Color.GhostWhite
        Me.lblStep.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblStep.Location = New System.Drawing.Point(671, 7)
        Me.lblStep.Name = "lblStep"
        Me.lblStep.Size = New System.Drawing.Size(45, 20)
        Me.lblStep.TabIndex = 55
        Me.lblStep.Text = "????年"
        Me.lblStep.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDStepInner
        '
        Me.lblDStepInner.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDStepInner.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDStepInner.Location = New System.Drawing.Point(870, 7)
        Me.lblDStepInner.Name = "lblDStepInner"
        Me.lblDStepInner.Size = New System.Drawing.Size(45, 20)
        Me.lblDStepInner.TabIndex = 60
        Me.lblDStepInner.Text = "？"
        Me.lblDStepInner.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDStepOuter
        '
        Me.lblDStepOuter.BackColor = System.Drawing.Color.LightCyan
        Me.lblDStepOuter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDStepOuter.Location = New System.Drawing.Point(826, 7)
        Me.lblDStepOuter.Name = "lblDStepOuter"
        Me.lblDStepOuter.Size = New System.Drawing.Size(45, 20)
        Me.lblDStepOuter.TabIndex = 59
        Me.lblDStepOuter.Text = "？"
        Me.lblDStepOuter.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnKoyomi
        '
        Me.btnKoyomi.Location = New System.Drawing.Point(192, 58)
        Me.btnKoyomi.Name = "btnKoyomi"
        Me.btnKoyomi.Size = New System.Drawing.Size(60, 23)
        Me.btnKoyomi.TabIndex = 12
        Me.btnKoyomi.Text = "暦情報"
        Me.btnKoyomi.UseVisualStyleBackColor = True
        '
        'cmbType
        '
        Me.cmbType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbType.FormattingEnabled = True
        Me.cmbType.Items.AddRange(New Object() {"標準", "厳密"})
        Me.cmbType.Location = New System.Drawing.Point(50, 89)
        Me.cmbType.Name = "cmbType"
        Me.cmbType.Size = New System.Drawing.Size(80, 20)
        Me.cmbType.TabIndex = 8
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(207, 5)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(45, 23)
        Me.btnSave.TabIndex = 11
        Me.btnSave.Text = "保存"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnLoad
        '
        Me.btnLoad.Location = New System.Drawing.Point(10, 5)
        Me.btnLoad.Name = "btnLoad"
        Me.btnLoad.Size = New System.Drawing.Size(60, 23)
        Me.btnLoad.TabIndex = 0
        Me.btnLoad.Text = "お名前"
        Me.btnLoad.UseVisualStyleBackColor = True
        '
        'lblCycle
        '
        Me.lblCycle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCycle.Location = New System.Drawing.Point(753, 7)
        Me.lblCycle.Name = "lblCycle"
        Me.lblCycle.Size = New System.Drawing.Size(55, 20)
        Me.lblCycle.TabIndex = 57
        Me.lblCycle.Text = "単年度運"
        Me.lblCycle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDCycle
        '
        Me.lblDCycle.BackColor = System.Drawing.Color.LightYellow
        Me.lblDCycle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDCycle.Location = New System.Drawing.Point(807, 7)
        Me.lblDCycle.Name = "lblDCycle"
        Me.lblDCycle.Size = New System.Drawing.Size(20, 20)
        Me.lblDCycle.TabIndex = 58
        Me.lblDCycle.Text = "？"
        Me.lblDCycle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCycleGraph
        '
        Me.lblCycleGraph.AutoSize = True
        Me.lblCycleGraph.BackColor = System.Drawing.Color.White
        Me.lblCycleGraph.Location = New System.Drawing.Point(520, 40)
        Me.lblCycleGraph.Name = "lblCycleGraph"
        Me.lblCycleGraph.Size = New System.Drawing.Size(53, 12)
        Me.lblCycleGraph.TabIndex = 69
        Me.lblCycleGraph.Text = "単年度運"
        '
        'lblBirthTime
        '
        Me.lblBirthTime.AutoSize = True
        Me.lblBirthTime.Location = New System.Drawing.Point(17, 63)
        Me.lblBirthTime.Name = "lblBirthTime"
        Me.lblBirthTime.Size = New System.Drawing.Size(53, 12)
        Me.lblBirthTime.TabIndex = 4
        Me.lblBirthTime.Text = "出生時刻"
        '
        'dtBirthTime
        '
        Me.dtBirthTime.CustomFormat = ""
        Me.dtBirthTime.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtBirthTime.Location = New System.Drawing.Point(75, 60)
        Me.dtBirthTime.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.dtBirthTime.MinDate = New Date(1873, 1, 13, 0, 0, 0, 0)
        Me.dtBirthTime.Name = "dtBirthTime"
        Me.dtBirthTime.ShowUpDown = True
        Me.dtBirthTime.Size = New System.Drawing.Size(66, 19)
        Me.dtBirthTime.TabIndex = 5
        Me.dtBirthTime.Value = New Date(2000, 1, 1, 0, 0, 0, 0)
        '
        'lblType
        '
        Me.lblType.AutoSize = True
        Me.lblType.Location = New System.Drawing.Point(17, 92)
        Me.lblType.Name = "lblType"
        Me.lblType.Size = New System.Drawing.Size(29, 12)
        Me.lblType.TabIndex = 7
        Me.lblType.Text = "計算"
        '
        'lblDSunZodiac
        '
        Me.lblDSunZodiac.BackColor = System.Drawing.Color.GhostWhite
        Me.lblDSunZodiac.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDSunZodiac.Location = New System.Drawing.Point(192, 251)
        Me.lblDSunZodiac.Name = "lblDSunZodiac"
        Me.lblDSunZodiac.Size = New System.Drawing.Size(60, 20)
        Me.lblDSunZodiac.TabIndex = 41
        Me.lblDSunZodiac.Text = "？？？？"
        Me.lblDSunZodiac.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDStarDay
        '
        Me.lblDStarDay.BackColor = System.Drawing.Color.GhostWhite
        Me.lblDStarDay.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDStarDay.Location = New System.Drawing.Point(192, 152)
        Me.lblDStarDay.Name = "lblDStarDay"
        Me.lblDStarDay.Size = New System.Drawing.Size(60, 20)
        Me.lblDStarDay.TabIndex = 20
        Me.lblDStarDay.Text = "？？"
        Me.lblDStarDay.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblStarDay
        '
        Me.lblStarDay.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblStarDay.Location = New System.Drawing.Point(192, 132)
        Me.lblStarDay.Name = "lblStarDay"
        Me.lblStarDay.Size = New System.Drawing.Size(60, 21)
        Me.lblStarDay.TabIndex = 19
        Me.lblStarDay.Text = "日"
        Me.lblStarDay.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblMoon
        '
        Me.lblMoon.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMoon.Location = New System.Drawing.Point(104, 270)
        Me.lblMoon.Name = "lblMoon"
        Me.lblMoon.Size = New System.Drawing.Size(45, 20)
        Me.lblMoon.TabIndex = 36
        Me.lblMoon.Text = "月"
        Me.lblMoon.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDMoonAge
        '
        Me.lblDMoonAge.BackColor = System.Drawing.Color.GhostWhite
        Me.lblDMoonAge.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDMoonAge.Location = New System.Drawing.Point(59, 232)
        Me.lblDMoonAge.Name = "lblDMoonAge"
        Me.lblDMoonAge.Size = New System.Drawing.Size(35, 20)
        Me.lblDMoonAge.TabIndex = 29
        Me.lblDMoonAge.Text = "？"
        Me.lblDMoonAge.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblZodiac
        '
        Me.lblZodiac.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblZodiac.Location = New System.Drawing.Point(192, 232)
        Me.lblZodiac.Name = "lblZodiac"
        Me.lblZodiac.Size = New System.Drawing.Size(60, 20)
        Me.lblZodiac.TabIndex = 40
        Me.lblZodiac.Text = "星座"
        Me.lblZodiac.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnReset
        '
        Me.btnReset.Location = New System.Drawing.Point(138, 58)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(45, 23)
        Me.btnReset.TabIndex = 6
        Me.btnReset.Text = "Reset"
        Me.btnReset.UseVisualStyleBackColor = True
        '
        'picLineAL
        '
        Me.picLineAL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picLineAL.Location = New System.Drawing.Point(290, 121)
        Me.picLineAL.Name = "picLineAL"
        Me.picLineAL.Size = New System.Drawing.Size(2, 149)
        Me.picLineAL.TabIndex = 51
        Me.picLineAL.TabStop = False
        '
        'picLineAR
        '
        Me.picLineAR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picLineAR.Location = New System.Drawing.Point(328, 121)
        Me.picLineAR.Name = "picLineAR"
        Me.picLineAR.Size = New System.Drawing.Size(2, 149)
        Me.picLineAR.TabIndex = 52
        Me.picLineAR.TabStop = False
        '
        'lblAge
        '
        Me.lblAge.BackColor = System.Drawing.Color.GhostWhite
        Me.lblAge.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblAge.Location = New System.Drawing.Point(715, 7)
        Me.lblAge.Name = "lblAge"
        Me.lblAge.Size = New System.Drawing.Size(39, 20)
        Me.lblAge.TabIndex = 56
        Me.lblAge.Text = "???歳"
        Me.lblAge.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkShowIn
        '
        Me.chkShowIn.AutoSize = True
        Me.chkShowIn.Location = New System.Drawing.Point(290, 275)
        Me.chkShowIn.Name = "chkShowIn"
        Me.chkShowIn.Size = New System.Drawing.Size(105, 16)
        Me.chkShowIn.TabIndex = 70
        Me.chkShowIn.Text = "内面波動を表示"
        Me.chkShowIn.UseVisualStyleBackColor = True
        '
        'txtEvent
        '
        Me.txtEvent.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtEvent.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtEvent.Location = New System.Drawing.Point(93, 25)
        Me.txtEvent.MaxLength = 1000
        Me.txtEvent.Multiline = True
        Me.txtEvent.Name = "txtEvent"
        Me.txtEvent.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtEvent.Size = New System.Drawing.Size(180, 110)
        Me.txtEvent.TabIndex = 63
        '
        'lblEvent
        '
        Me.lblEvent.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.lblEvent.Location = New System.Drawing.Point(5, 2)
        Me.lblEvent.Name = "lblEvent"
        Me.lblEvent.Size = New System.Drawing.Size(15, 63)
        Me.lblEvent.TabIndex = 61
        Me.lblEvent.Text = "出来事メモ"
        Me.lblEvent.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnUpdate
        '
        Me.btnUpdate.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnUpdate.Location = New System.Drawing.Point(93, 5)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(45, 17)
        Me.btnUpdate.TabIndex = 64
        Me.btnUpdate.Text = "更新"
        Me.btnUpdate.UseVisualStyleBackColor = True
        '
        'btnRewind
        '
        Me.btnRewind.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnRewind.Location = New System.Drawing.Point(143, 5)
        Me.btnRewind.Name = "btnRewind"
        Me.btnRewind.Size = New System.Drawing.Size(45, 17)
        Me.btnRewind.TabIndex = 65
        Me.btnRewind.Text = "戻す"
        Me.btnRewind.UseVisualStyleBackColor = True
        '
        'lstYear
        '
        Me.lstYear.FormattingEnabled = True
        Me.lstYear.IntegralHeight = False
        Me.lstYear.ItemHeight = 12
        Me.lstYear.Location = New System.Drawing.Point(28, 5)
        Me.lstYear.Name = "lstYear"
        Me.lstYear.ScrollAlwaysVisible = True
        Me.lstYear.Size = New System.Drawing.Size(60, 130)
        Me.lstYear.TabIndex = 62
        '
        'lblDSunLongitude
        '
        Me.lblDSunLongitude.BackColor = System.Drawing.Color.GhostWhite
        Me.lblDSunLongitude.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDSunLongitude.Location = New System.Drawing.Point(148, 251)
        Me.lblDSunLongitude.Name = "lblDSunLongitude"
        Me.lblDSunLongitude.Size = New System.Drawing.Size(45, 20)
        Me.lblDSunLongitude.TabIndex = 38
        Me.lblDSunLongitude.Text = "？"
        Me.lblDSunLongitude.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSun
        '
        Me.lblSun.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSun.Location = New System.Drawing.Point(104, 251)
        Me.lblSun.Name = "lblSun"
        Me.lblSun.Size = New System.Drawing.Size(45, 20)
        Me.lblSun.TabIndex = 35
        Me.lblSun.Text = "太陽"
        Me.lblSun.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDMoonZodiac
        '
        Me.lblDMoonZodiac.BackColor = System.Drawing.Color.GhostWhite
        Me.lblDMoonZodiac.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDMoonZodiac.Location = New System.Drawing.Point(192, 270)
        Me.lblDMoonZodiac.Name = "lblDMoonZodiac"
        Me.lblDMoonZodiac.Size = New System.Drawing.Size(60, 20)
        Me.lblDMoonZodiac.TabIndex = 42
        Me.lblDMoonZodiac.Text = "？？？？"
        Me.lblDMoonZodiac.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDMoonLongitude
        '
        Me.lblDMoonLongitude.BackColor = System.Drawing.Color.GhostWhite
        Me.lblDMoonLongitude.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDMoonLongitude.Location = New System.Drawing.Point(148, 270)
        Me.lblDMoonLongitude.Name = "lblDMoonLongitude"
        Me.lblDMoonLongitude.Size = New System.Drawing.Size(45, 20)
        Me.lblDMoonLongitude.TabIndex = 39
        Me.lblDMoonLongitude.Text = "？"
        Me.lblDMoonLongitude.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLongitude
        '
        Me.lblLongitude.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLongitude.Location = New System.Drawing.Point(148, 232)
        Me.lblLongitude.Name = "lblLongitude"
        Me.lblLongitude.Size = New System.Drawing.Size(45, 20)
        Me.lblLongitude.TabIndex = 37
        Me.lblLongitude.Text = "視黄経"
        Me.lblLongitude.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblMoonAge
        '
        Me.lblMoonAge.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMoonAge.Location = New System.Drawing.Point(15, 232)
        Me.lblMoonAge.Name = "lblMoonAge"
        Me.lblMoonAge.Size = New System.Drawing.Size(45, 20)
        Me.lblMoonAge.TabIndex = 28
        Me.lblMoonAge.Text = "月齢"
        Me.lblMoonAge.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDMoonAgeQuarter
        '
        Me.lblDMoonAgeQuarter.BackColor = System.Drawing.Color.GhostWhite
        Me.lblDMoonAgeQuarter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDMoonAgeQuarter.Location = New System.Drawing.Point(59, 251)
        Me.lblDMoonAgeQuarter.Name = "lblDMoonAgeQuarter"
        Me.lblDMoonAgeQuarter.Size = New System.Drawing.Size(35, 20)
        Me.lblDMoonAgeQuarter.TabIndex = 31
        Me.lblDMoonAgeQuarter.Text = "？"
        Me.lblDMoonAgeQuarter.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnUnlock
        '
        Me.btnUnlock.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnUnlock.Location = New System.Drawing.Point(217, 87)
        Me.btnUnlock.Name = "btnUnlock"
        Me.btnUnlock.Size = New System.Drawing.Size(35, 32)
        Me.btnUnlock.TabIndex = 10
        Me.btnUnlock.Text = "ロック解除"
        Me.btnUnlock.UseVisualStyleBackColor = True
        '
        'lblDSekki
        '
        Me.lblDSekki.BackColor = System.Drawing.Color.GhostWhite
        Me.lblDSekki.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDSekki.Location = New System.Drawing.Point(104, 232)
        Me.lblDSekki.Name = "lblDSekki"
        Me.lblDSekki.Size = New System.Drawing.Size(45, 20)
        Me.lblDSekki.TabIndex = 34
        Me.lblDSekki.Text = "節気"
        Me.lblDSekki.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDMoonAgeFull
        '
        Me.lblDMoonAgeFull.BackColor = System.Drawing.Color.GhostWhite
        Me.lblDMoonAgeFull.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDMoonAgeFull.Location = New System.Drawing.Point(59, 270)
        Me.lblDMoonAgeFull.Name = "lblDMoonAgeFull"
        Me.lblDMoonAgeFull.Size = New System.Drawing.Size(35, 20)
        Me.lblDMoonAgeFull.TabIndex = 33
        Me.lblDMoonAgeFull.Text = "？"
        Me.lblDMoonAgeFull.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblMoonAgeQuarter
        '
        Me.lblMoonAgeQuarter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMoonAgeQuarter.Font = New System.Drawing.Font("MS UI Gothic", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMoonAgeQuarter.Location = New System.Drawing.Point(15, 251)
        Me.lblMoonAgeQuarter.Name = "lblMoonAgeQuarter"
        Me.lblMoonAgeQuarter.Size = New System.Drawing.Size(45, 20)
        Me.lblMoonAgeQuarter.TabIndex = 30
        Me.lblMoonAgeQuarter.Text = "朔望基準"
        Me.lblMoonAgeQuarter.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblMoonAgeFull
        '
        Me.lblMoonAgeFull.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMoonAgeFull.Font = New System.Drawing.Font("MS UI Gothic", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMoonAgeFull.Location = New System.Drawing.Point(15, 270)
        Me.lblMoonAgeFull.Name = "lblMoonAgeFull"
        Me.lblMoonAgeFull.Size = New System.Drawing.Size(45, 20)
        Me.lblMoonAgeFull.TabIndex = 32
        Me.lblMoonAgeFull.Text = "満月基準"
        Me.lblMoonAgeFull.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSaveState
        '
        Me.lblSaveState.AutoSize = True
        Me.lblSaveState.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSaveState.ForeColor = System.Drawing.Color.Red
        Me.lblSaveState.Location = New System.Drawing.Point(29, 112)
        Me.lblSaveState.Name = "lblSaveState"
        Me.lblSaveState.Size = New System.Drawing.Size(89, 11)
        Me.lblSaveState.TabIndex = 13
        Me.lblSaveState.Text = "保存されていません"
        Me.lblSaveState.Visible = False
        '
        'chkAutoSave
        '
        Me.chkAutoSave.AutoSize = True
        Me.chkAutoSave.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkAutoSave.Location = New System.Drawing.Point(208, 7)
        Me.chkAutoSave.Name = "chkAutoSave"
        Me.chkAutoSave.Size = New System.Drawing.Size(68, 15)
        Me.chkAutoSave.TabIndex = 66
        Me.chkAutoSave.Text = "自動保存"
        Me.chkAutoSave.UseVisualStyleBackColor = True
        '
        'lblDDiff
        '
        Me.lblDDiff.BackColor = System.Drawing.Color.LavenderBlush
        Me.lblDDiff.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDDiff.Location = New System.Drawing.Point(515, 7)
        Me.lblDDiff.Name = "lblDDiff"
        Me.lblDDiff.Size = New System.Drawing.Size(40, 20)
        Me.lblDDiff.TabIndex = 49
        Me.lblDDiff.Text = "？"
        Me.lblDDiff.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDiff
        '
        Me.lblDiff.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDiff.Location = New System.Drawing.Point(491, 7)
        Me.lblDiff.Name = "lblDiff"
        Me.lblDiff.Size = New System.Drawing.Size(25, 20)
        Me.lblDiff.TabIndex = 48
        Me.lblDiff.Text = "差"
        Me.lblDiff.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblRelation
        '
        Me.lblRelation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRelation.Location = New System.Drawing.Point(595, 7)
        Me.lblRelation.Name = "lblRelation"
        Me.lblRelation.Size = New System.Drawing.Size(35, 20)
        Me.lblRelation.TabIndex = 52
        Me.lblRelation.Text = "関係"
        Me.lblRelation.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblUpside
        '
        Me.lblUpside.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblUpside.Location = New System.Drawing.Point(562, 7)
        Me.lblUpside.Name = "lblUpside"
        Me.lblUpside.Size = New System.Drawing.Size(15, 20)
        Me.lblUpside.TabIndex = 50
        Me.lblUpside.Text = "↑"
        Me.lblUpside.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDDownside
        '
        Me.lblDDownside.BackColor = System.Drawing.Color.Lavender
        Me.lblDDownside.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDDownside.Location = New System.Drawing.Point(629, 7)
        Me.lblDDownside.Name = "lblDDownside"
        Me.lblDDownside.Size = New System.Drawing.Size(20, 20)
        Me.lblDDownside.TabIndex = 53
        Me.lblDDownside.Text = "－"
        Me.lblDDownside.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDUpside
        '
        Me.lblDUpside.BackColor = System.Drawing.Color.Lavender
        Me.lblDUpside.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDUpside.Location = New System.Drawing.Point(576, 7)
        Me.lblDUpside.Name = "lblDUpside"
        Me.lblDUpside.Size = New System.Drawing.Size(20, 20)
        Me.lblDUpside.TabIndex = 51
        Me.lblDUpside.Text = "－"
        Me.lblDUpside.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDownside
        '
        Me.lblDownside.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDownside.Location = New System.Drawing.Point(648, 7)
        Me.lblDownside.Name = "lblDownside"
        Me.lblDownside.Size = New System.Drawing.Size(15, 20)
        Me.lblDownside.TabIndex = 54
        Me.lblDownside.Text = "↓"
        Me.lblDownside.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlEvents
        '
        Me.pnlEvents.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.pnlEvents.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlEvents.Controls.Add(Me.btnEventsSwitch)
        Me.pnlEvents.Controls.Add(Me.lstYear)
        Me.pnlEvents.Controls.Add(Me.lblEvent)
        Me.pnlEvents.Controls.Add(Me.txtEvent)
        Me.pnlEvents.Controls.Add(Me.btnUpdate)
        Me.pnlEvents.Controls.Add(Me.btnRewind)
        Me.pnlEvents.Controls.Add(Me.chkAutoSave)
        Me.pnlEvents.Location = New System.Drawing.Point(11, 125)
        Me.pnlEvents.Name = "pnlEvents"
        Me.pnlEvents.Size = New System.Drawing.Size(280, 140)
        Me.pnlEvents.TabIndex = 76
        '
        'btnEventsSwitch
        '
        Me.btnEventsSwitch.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnEventsSwitch.Location = New System.Drawing.Point(2, 64)
        Me.btnEventsSwitch.Name = "btnEventsSwitch"
        Me.btnEventsSwitch.Size = New System.Drawing.Size(20, 72)
        Me.btnEventsSwitch.TabIndex = 67
        Me.btnEventsSwitch.Text = "→閉じる→"
        Me.btnEventsSwitch.UseVisualStyleBackColor = True
        '
        'picYearWave
        '
        Me.picYearWave.BackColor = System.Drawing.Color.White
        Me.picYearWave.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picYearWave.Location = New System.Drawing.Point(265, 35)
        Me.picYearWave.Name = "picYearWave"
        Me.picYearWave.Size = New System.Drawing.Size(250, 85)
        Me.picYearWave.TabIndex = 77
        Me.picYearWave.TabStop = False
        '
        'lblYear
        '
        Me.lblYear.AutoSize = True
        Me.lblYear.BackColor = System.Drawing.Color.White
        Me.lblYear.Location = New System.Drawing.Point(270, 40)
        Me.lblYear.Name = "lblYear"
        Me.lblYear.Size = New System.Drawing.Size(140, 12)
        Me.lblYear.TabIndex = 79
        Me.lblYear.Text = "????年のプラス域・マイナス域"
        '
        'ucDalrodorBoard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Controls.Add(Me.lblYear)
        Me.Controls.Add(Me.picYearWave)
        Me.Controls.Add(Me.pnlEvents)
        Me.Controls.Add(Me.lblDownside)
        Me.Controls.Add(Me.lblDUpside)
        Me.Controls.Add(Me.lblDDownside)
        Me.Controls.Add(Me.lblUpside)
        Me.Controls.Add(Me.lblRelation)
        Me.Controls.Add(Me.lblDDiff)
        Me.Controls.Add(Me.lblDiff)
        Me.Controls.Add(Me.lblSaveState)
        Me.Controls.Add(Me.lblMoonAgeFull)
        Me.Controls.Add(Me.lblMoonAgeQuarter)
        Me.Controls.Add(Me.lblDMoonAgeFull)
        Me.Controls.Add(Me.lblDSekki)
        Me.Controls.Add(Me.btnUnlock)
        Me.Controls.Add(Me.lblDMoonAgeQuarter)
        Me.Controls.Add(Me.lblMoonAge)
        Me.Controls.Add(Me.lblLongitude)
        Me.Controls.Add(Me.lblDMoonLongitude)
        Me.Controls.Add(Me.lblDSunLongitude)
        Me.Controls.Add(Me.lblSun)
        Me.Controls.Add(Me.lblDMoonZodiac)
        Me.Controls.Add(Me.chkShowIn)
        Me.Controls.Add(Me.lblAge)
        Me.Controls.Add(Me.picLineAR)
        Me.Controls.Add(Me.picLineAL)
        Me.Controls.Add(Me.btnReset)
        Me.Controls.Add(Me.lblZodiac)
        Me.Controls.Add(Me.lblDMoonAge)
        Me.Controls.Add(Me.lblMoon)
        Me.Controls.Add(Me.lblDStarDay)
        Me.Controls.Add(Me.lblStarDay)
        Me.Controls.Add(Me.lblDSunZodiac)
        Me.Controls.Add(Me.lblType)
        Me.Controls.Add(Me.dtBirthTime)
        Me.Controls.Add(Me.lblBirthTime)
        Me.Controls.Add(Me.lblCycleGraph)
        Me.Controls.Add(Me.lblDCycle)
        Me.Controls.Add(Me.lblCycle)
        Me.Controls.Add(Me.btnLoad)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.cmbType)
        Me.Controls.Add(Me.btnKoyomi)
        Me.Controls.Add(Me.lblDStepInner)
        Me.Controls.Add(Me.lblDStepOuter)
        Me.Controls.Add(Me.lblStep)
        Me.Controls.Add(Me.btnDown)
        Me.Controls.Add(Me.btnUp)
        Me.Controls.Add(Me.picLineAC)
        Me.Controls.Add(Me.picLineZC)
        Me.Controls.Add(Me.picScale)
        Me.Controls.Add(Me.pnlGrpZoom)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnDisplay)
        Me.Controls.Add(Me.picYear)
        Me.Controls.Add(Me.picAll)
        Me.Controls.Add(Me.lblDEtoDay)
        Me.Controls.Add(Me.lblEtoDay)
        Me.Controls.Add(Me.lblDEtoMonth)
        Me.Controls.Add(Me.lblDEtoYear)
        Me.Controls.Add(Me.lblEtoMonth)
        Me.Controls.Add(Me.lblEtoYear)
        Me.Controls.Add(Me.lblEto)
        Me.Controls.Add(Me.lblDStarMonth)
        Me.Controls.Add(Me.lblDStarYear)
        Me.Controls.Add(Me.lblStarMonth)
        Me.Controls.Add(Me.lblStarYear)
        Me.Controls.Add(Me.lblKyusei)
        Me.Controls.Add(Me.lblDWaveInner)
        Me.Controls.Add(Me.lblDWaveOuter)
        Me.Controls.Add(Me.lblWaveInner)
        Me.Controls.Add(Me.lblWaveOuter)
        Me.Controls.Add(Me.lblBaseWavePoint)
        Me.Controls.Add(Me.btnCalc)
        Me.Controls.Add(Me.dtBirth)
        Me.Controls.Add(Me.lblBirth)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.pnlFrame)
        Me.Controls.Add(Me.chkSync)
        Me.Name = "ucDalrodorBoard"
        Me.Size = New System.Drawing.Size(1180, 300)
        CType(Me.picAll, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picYear, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlGrpZoom.ResumeLayout(False)
        Me.pnlGrpZoom.PerformLayout()
        CType(Me.picZoom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picScale, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLineZC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLineAC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLineAL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLineAR, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlEvents.ResumeLayout(False)
        Me.pnlEvents.PerformLayout()
        CType(Me.picYearWave, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnCalc As System.Windows.Forms.Button
    Friend WithEvents dtBirth As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblBirth As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents lblDWaveInner As System.Windows.Forms.Label
    Friend WithEvents lblDWaveOuter As System.Windows.Forms.Label
    Friend WithEvents lblWaveInner As System.Windows.Forms.Label
    Friend WithEvents lblWaveOuter As System.Windows.Forms.Label
    Friend WithEvents lblBaseWavePoint As System.Windows.Forms.Label
    Friend WithEvents lblDStarMonth As System.Windows.Forms.Label
    Friend WithEvents lblDStarYear As System.Windows.Forms.Label
    Friend WithEvents lblStarMonth As System.Windows.Forms.Label
    Friend WithEvents lblStarYear As System.Windows.Forms.Label
    Friend WithEvents lblKyusei As System.Windows.Forms.Label
    Friend WithEvents lblDEtoDay As System.Windows.Forms.Label
    Friend WithEvents lblEtoDay As System.Windows.Forms.Label
    Friend WithEvents lblDEtoMonth As System.Windows.Forms.Label
    Friend WithEvents lblDEtoYear As System.Windows.Forms.Label
    Friend WithEvents lblEtoMonth As System.Windows.Forms.Label
    Friend WithEvents lblEtoYear As System.Windows.Forms.Label
    Friend WithEvents lblEto As System.Windows.Forms.Label
    Friend WithEvents picAll As System.Windows.Forms.PictureBox
    Friend WithEvents picYear As System.Windows.Forms.PictureBox
    Friend WithEvents btnDisplay As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents pnlGrpZoom As System.Windows.Forms.Panel
    Friend WithEvents picZoom As System.Windows.Forms.PictureBox
    Friend WithEvents picScale As System.Windows.Forms.PictureBox
    Friend WithEvents picLineZC As System.Windows.Forms.PictureBox
    Friend WithEvents pnlFrame As System.Windows.Forms.Panel
    Friend WithEvents picLineAC As System.Windows.Forms.PictureBox
    Friend WithEvents chkSync As System.Windows.Forms.CheckBox
    Friend WithEvents btnUp As System.Windows.Forms.Button
    Friend WithEvents btnDown As System.Windows.Forms.Button
    Friend WithEvents lblStep As System.Windows.Forms.Label
    Friend WithEvents lblDStepInner As System.Windows.Forms.Label
    Friend WithEvents lblDStepOuter As System.Windows.Forms.Label
    Friend WithEvents btnKoyomi As System.Windows.Forms.Button
    Friend WithEvents cmbType As System.Windows.Forms.ComboBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnLoad As System.Windows.Forms.Button
    Friend WithEvents lblCycle As System.Windows.Forms.Label
    Friend WithEvents lblDCycle As System.Windows.Forms.Label
    Friend WithEvents lblCycleGraph As System.Windows.Forms.Label
    Friend WithEvents lblBirthTime As System.Windows.Forms.Label
    Friend WithEvents dtBirthTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblType As System.Windows.Forms.Label
    Friend WithEvents lblDSunZodiac As System.Windows.Forms.Label
    Friend WithEvents lblDStarDay As System.Windows.Forms.Label
    Friend WithEvents lblStarDay As System.Windows.Forms.Label
    Friend WithEvents lblMoon As System.Windows.Forms.Label
    Friend WithEvents lblDMoonAge As System.Windows.Forms.Label
    Friend WithEvents lblZodiac As System.Windows.Forms.Label
    Friend WithEvents btnReset As System.Windows.Forms.Button
    Friend WithEvents picLineAL As System.Windows.Forms.PictureBox
    Friend WithEvents picLineAR As System.Windows.Forms.PictureBox
    Friend WithEvents lblAge As System.Windows.Forms.Label
    Friend WithEvents chkShowIn As System.Windows.Forms.CheckBox
    Friend WithEvents txtEvent As System.Windows.Forms.TextBox
    Friend WithEvents lblEvent As System.Windows.Forms.Label
    Friend WithEvents btnUpdate As System.Windows.Forms.Button
    Friend WithEvents btnRewind As System.Windows.Forms.Button
    Friend WithEvents lstYear As System.Windows.Forms.ListBox
    Friend WithEvents lblDSunLongitude As System.Windows.Forms.Label
    Friend WithEvents lblSun As System.Windows.Forms.Label
    Friend WithEvents lblDMoonZodiac As System.Windows.Forms.Label
    Friend WithEvents lblDMoonLongitude As System.Windows.Forms.Label
    Friend WithEvents lblLongitude As System.Windows.Forms.Label
    Friend WithEvents lblMoonAge As System.Windows.Forms.Label
    Friend WithEvents lblDMoonAgeQuarter As System.Windows.Forms.Label
    Friend WithEvents btnUnlock As System.Windows.Forms.Button
    Friend WithEvents lblDSekki As System.Windows.Forms.Label
    Friend WithEvents lblDMoonAgeFull As System.Windows.Forms.Label
    Friend WithEvents lblMoonAgeQuarter As System.Windows.Forms.Label
    Friend WithEvents lblMoonAgeFull As System.Windows.Forms.Label
    Friend WithEvents lblSaveState As System.Windows.Forms.Label
    Friend WithEvents chkAutoSave As System.Windows.Forms.CheckBox
    Friend WithEvents lblDDiff As System.Windows.Forms.Label
    Friend WithEvents lblDiff As System.Windows.Forms.Label
    Friend WithEvents lblRelation As System.Windows.Forms.Label
    Friend WithEvents lblUpside As System.Windows.Forms.Label
    Friend WithEvents lblDDownside As System.Windows.Forms.Label
    Friend WithEvents lblDUpside As System.Windows.Forms.Label
    Friend WithEvents lblDownside As System.Windows.Forms.Label
    Friend WithEvents pnlEvents As System.Windows.Forms.Panel
    Friend WithEvents btnEventsSwitch As System.Windows.Forms.Button
    Friend WithEvents picYearWave As System.Windows.Forms.PictureBox
    Friend WithEvents lblYear As System.Windows.Forms.Label

End Class
