<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucDalrodorBoard1st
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
        Me.btnCalc = New System.Windows.Forms.Button()
        Me.dtBirth = New System.Windows.Forms.DateTimePicker()
        Me.lblBirth = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.lblDWaveInner = New System.Windows.Forms.Label()
        Me.lblDWaveOuter = New System.Windows.Forms.Label()
        Me.lblWaveInner = New System.Windows.Forms.Label()
        Me.lblWaveOuter = New System.Windows.Forms.Label()
        Me.lblBaseWavePoint = New System.Windows.Forms.Label()
        Me.lblDStarMonth = New System.Windows.Forms.Label()
        Me.lblDStarYear = New System.Windows.Forms.Label()
        Me.lblStarMonth = New System.Windows.Forms.Label()
        Me.lblStarYear = New System.Windows.Forms.Label()
        Me.lblKyusei = New System.Windows.Forms.Label()
        Me.lblDEtoDay = New System.Windows.Forms.Label()
        Me.lblEtoDay = New System.Windows.Forms.Label()
        Me.lblDEtoMonth = New System.Windows.Forms.Label()
        Me.lblDEtoYear = New System.Windows.Forms.Label()
        Me.lblEtoMonth = New System.Windows.Forms.Label()
        Me.lblEtoYear = New System.Windows.Forms.Label()
        Me.lblEto = New System.Windows.Forms.Label()
        Me.picAll = New System.Windows.Forms.PictureBox()
        Me.picYear = New System.Windows.Forms.PictureBox()
        Me.btnDisplay = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.pnlGrpMain = New System.Windows.Forms.Panel()
        Me.picMain = New System.Windows.Forms.PictureBox()
        Me.picScale = New System.Windows.Forms.PictureBox()
        Me.picLine = New System.Windows.Forms.PictureBox()
        Me.pnlFrame = New System.Windows.Forms.Panel()
        Me.picLineAC = New System.Windows.Forms.PictureBox()
        Me.chkSync = New System.Windows.Forms.CheckBox()
        Me.btnUp = New System.Windows.Forms.Button()
        Me.btnDown = New System.Windows.Forms.Button()
        Me.lblStep = New System.Windows.Forms.Label()
        Me.lblDStepInner = New System.Windows.Forms.Label()
        Me.lblDStepOuter = New System.Windows.Forms.Label()
        Me.lblStepInner = New System.Windows.Forms.Label()
        Me.lblStepOuter = New System.Windows.Forms.Label()
        Me.btnKoyomi = New System.Windows.Forms.Button()
        Me.cmbType = New System.Windows.Forms.ComboBox()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnLoad = New System.Windows.Forms.Button()
        Me.lblCycle = New System.Windows.Forms.Label()
        Me.lblDCycle = New System.Windows.Forms.Label()
        Me.lblCycleGraph = New System.Windows.Forms.Label()
        Me.lblBirthTime = New System.Windows.Forms.Label()
        Me.dtBirthTime = New System.Windows.Forms.DateTimePicker()
        Me.lblType = New System.Windows.Forms.Label()
        Me.lblDZodiac = New System.Windows.Forms.Label()
        Me.lblDStarDay = New System.Windows.Forms.Label()
        Me.lblStarDay = New System.Windows.Forms.Label()
        Me.lblMoon = New System.Windows.Forms.Label()
        Me.lblDMoon = New System.Windows.Forms.Label()
        Me.lblZodiac = New System.Windows.Forms.Label()
        Me.btnReset = New System.Windows.Forms.Button()
        Me.picLineAL = New System.Windows.Forms.PictureBox()
        Me.picLineAR = New System.Windows.Forms.PictureBox()
        CType(Me.picAll, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picYear, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlGrpMain.SuspendLayout()
        CType(Me.picMain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picScale, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLine, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLineAC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLineAL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLineAR, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnCalc
        '
        Me.btnCalc.Location = New System.Drawing.Point(137, 87)
        Me.btnCalc.Name = "btnCalc"
        Me.btnCalc.Size = New System.Drawing.Size(115, 23)
        Me.btnCalc.TabIndex = 10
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
        Me.dtBirth.TabIndex = 4
        '
        'lblBirth
        '
        Me.lblBirth.AutoSize = True
        Me.lblBirth.Location = New System.Drawing.Point(17, 38)
        Me.lblBirth.Name = "lblBirth"
        Me.lblBirth.Size = New System.Drawing.Size(53, 12)
        Me.lblBirth.TabIndex = 3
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
        Me.lblDWaveInner.Location = New System.Drawing.Point(456, 7)
        Me.lblDWaveInner.Name = "lblDWaveInner"
        Me.lblDWaveInner.Size = New System.Drawing.Size(45, 20)
        Me.lblDWaveInner.TabIndex = 27
        Me.lblDWaveInner.Text = "？"
        Me.lblDWaveInner.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDWaveOuter
        '
        Me.lblDWaveOuter.BackColor = System.Drawing.Color.LightCyan
        Me.lblDWaveOuter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDWaveOuter.Location = New System.Drawing.Point(378, 7)
        Me.lblDWaveOuter.Name = "lblDWaveOuter"
        Me.lblDWaveOuter.Size = New System.Drawing.Size(45, 20)
        Me.lblDWaveOuter.TabIndex = 25
        Me.lblDWaveOuter.Text = "？"
        Me.lblDWaveOuter.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblWaveInner
        '
        Me.lblWaveInner.BackColor = System.Drawing.Color.LightGreen
        Me.lblWaveInner.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblWaveInner.Location = New System.Drawing.Point(422, 7)
        Me.lblWaveInner.Name = "lblWaveInner"
        Me.lblWaveInner.Size = New System.Drawing.Size(35, 20)
        Me.lblWaveInner.TabIndex = 26
        Me.lblWaveInner.Text = "内面"
        Me.lblWaveInner.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblWaveOuter
        '
        Me.lblWaveOuter.BackColor = System.Drawing.Color.LightSkyBlue
        Me.lblWaveOuter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblWaveOuter.Location = New System.Drawing.Point(344, 7)
        Me.lblWaveOuter.Name = "lblWaveOuter"
        Me.lblWaveOuter.Size = New System.Drawing.Size(35, 20)
        Me.lblWaveOuter.TabIndex = 24
        Me.lblWaveOuter.Text = "外面"
        Me.lblWaveOuter.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblBaseWavePoint
        '
        Me.lblBaseWavePoint.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBaseWavePoint.Location = New System.Drawing.Point(275, 7)
        Me.lblBaseWavePoint.Name = "lblBaseWavePoint"
        Me.lblBaseWavePoint.Size = New System.Drawing.Size(70, 20)
        Me.lblBaseWavePoint.TabIndex = 23
        Me.lblBaseWavePoint.Text = "基本波動点"
        Me.lblBaseWavePoint.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDStarMonth
        '
        Me.lblDStarMonth.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDStarMonth.Location = New System.Drawing.Point(133, 137)
        Me.lblDStarMonth.Name = "lblDStarMonth"
        Me.lblDStarMonth.Size = New System.Drawing.Size(60, 20)
        Me.lblDStarMonth.TabIndex = 15
        Me.lblDStarMonth.Text = "？"
        Me.lblDStarMonth.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDStarYear
        '
        Me.lblDStarYear.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDStarYear.Location = New System.Drawing.Point(74, 137)
        Me.lblDStarYear.Name = "lblDStarYear"
        Me.lblDStarYear.Size = New System.Drawing.Size(60, 20)
        Me.lblDStarYear.TabIndex = 13
        Me.lblDStarYear.Text = "？"
        Me.lblDStarYear.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblStarMonth
        '
        Me.lblStarMonth.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblStarMonth.Location = New System.Drawing.Point(133, 117)
        Me.lblStarMonth.Name = "lblStarMonth"
        Me.lblStarMonth.Size = New System.Drawing.Size(60, 21)
        Me.lblStarMonth.TabIndex = 14
        Me.lblStarMonth.Text = "月"
        Me.lblStarMonth.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblStarYear
        '
        Me.lblStarYear.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblStarYear.Location = New System.Drawing.Point(74, 117)
        Me.lblStarYear.Name = "lblStarYear"
        Me.lblStarYear.Size = New System.Drawing.Size(60, 21)
        Me.lblStarYear.TabIndex = 12
        Me.lblStarYear.Text = "年"
        Me.lblStarYear.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKyusei
        '
        Me.lblKyusei.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblKyusei.Location = New System.Drawing.Point(15, 117)
        Me.lblKyusei.Name = "lblKyusei"
        Me.lblKyusei.Size = New System.Drawing.Size(60, 40)
        Me.lblKyusei.TabIndex = 11
        Me.lblKyusei.Text = "九星"
        Me.lblKyusei.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDEtoDay
        '
        Me.lblDEtoDay.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDEtoDay.Location = New System.Drawing.Point(192, 187)
        Me.lblDEtoDay.Name = "lblDEtoDay"
        Me.lblDEtoDay.Size = New System.Drawing.Size(60, 20)
        Me.lblDEtoDay.TabIndex = 22
        Me.lblDEtoDay.Text = "？？"
        Me.lblDEtoDay.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblEtoDay
        '
        Me.lblEtoDay.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblEtoDay.Location = New System.Drawing.Point(192, 167)
        Me.lblEtoDay.Name = "lblEtoDay"
        Me.lblEtoDay.Size = New System.Drawing.Size(60, 21)
        Me.lblEtoDay.TabIndex = 21
        Me.lblEtoDay.Text = "日"
        Me.lblEtoDay.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDEtoMonth
        '
        Me.lblDEtoMonth.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDEtoMonth.Location = New System.Drawing.Point(133, 187)
        Me.lblDEtoMonth.Name = "lblDEtoMonth"
        Me.lblDEtoMonth.Size = New System.Drawing.Size(60, 20)
        Me.lblDEtoMonth.TabIndex = 20
        Me.lblDEtoMonth.Text = "？？"
        Me.lblDEtoMonth.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDEtoYear
        '
        Me.lblDEtoYear.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDEtoYear.Location = New System.Drawing.Point(74, 187)
        Me.lblDEtoYear.Name = "lblDEtoYear"
        Me.lblDEtoYear.Size = New System.Drawing.Size(60, 20)
        Me.lblDEtoYear.TabIndex = 18
        Me.lblDEtoYear.Text = "？？"
        Me.lblDEtoYear.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblEtoMonth
        '
        Me.lblEtoMonth.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblEtoMonth.Location = New System.Drawing.Point(133, 167)
        Me.lblEtoMonth.Name = "lblEtoMonth"
        Me.lblEtoMonth.Size = New System.Drawing.Size(60, 21)
        Me.lblEtoMonth.TabIndex = 19
        Me.lblEtoMonth.Text = "月"
        Me.lblEtoMonth.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblEtoYear
        '
        Me.lblEtoYear.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblEtoYear.Location = New System.Drawing.Point(74, 167)
        Me.lblEtoYear.Name = "lblEtoYear"
        Me.lblEtoYear.Size = New System.Drawing.Size(60, 21)
        Me.lblEtoYear.TabIndex = 17
        Me.lblEtoYear.Text = "年"
        Me.lblEtoYear.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblEto
        '
        Me.lblEto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblEto.Location = New System.Drawing.Point(15, 167)
        Me.lblEto.Name = "lblEto"
        Me.lblEto.Size = New System.Drawing.Size(60, 40)
        Me.lblEto.TabIndex = 16
        Me.lblEto.Text = "干支"
        Me.lblEto.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'picAll
        '
        Me.picAll.BackColor = System.Drawing.Color.Transparent
        Me.picAll.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picAll.Location = New System.Drawing.Point(946, 35)
        Me.picAll.Name = "picAll"
        Me.picAll.Size = New System.Drawing.Size(240, 50)
        Me.picAll.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picAll.TabIndex = 34
        Me.picAll.TabStop = False
        '
        'picYear
        '
        Me.picYear.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picYear.Location = New System.Drawing.Point(946, 110)
        Me.picYear.Name = "picYear"
        Me.picYear.Size = New System.Drawing.Size(240, 85)
        Me.picYear.TabIndex = 35
        Me.picYear.TabStop = False
        '
        'btnDisplay
        '
        Me.btnDisplay.Location = New System.Drawing.Point(946, 3)
        Me.btnDisplay.Name = "btnDisplay"
        Me.btnDisplay.Size = New System.Drawing.Size(75, 26)
        Me.btnDisplay.TabIndex = 39
        Me.btnDisplay.Text = "表示を隠す"
        Me.btnDisplay.UseVisualStyleBackColor = True
        '
        'btnDelete
        '
        Me.btnDelete.Location = New System.Drawing.Point(1095, 3)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(90, 26)
        Me.btnDelete.TabIndex = 42
        Me.btnDelete.Text = "パネルを削除"
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'pnlGrpMain
        '
        Me.pnlGrpMain.AutoScroll = True
        Me.pnlGrpMain.Controls.Add(Me.picMain)
        Me.pnlGrpMain.Location = New System.Drawing.Point(340, 35)
        Me.pnlGrpMain.Name = "pnlGrpMain"
        Me.pnlGrpMain.Size = New System.Drawing.Size(600, 200)
        Me.pnlGrpMain.TabIndex = 36
        '
        'picMain
        '
        Me.picMain.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picMain.Location = New System.Drawing.Point(0, 0)
        Me.picMain.Margin = New System.Windows.Forms.Padding(0)
        Me.picMain.Name = "picMain"
        Me.picMain.Size = New System.Drawing.Size(600, 178)
        Me.picMain.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picMain.TabIndex = 34
        Me.picMain.TabStop = False
        '
        'picScale
        '
        Me.picScale.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picScale.Location = New System.Drawing.Point(275, 35)
        Me.picScale.Name = "picScale"
        Me.picScale.Size = New System.Drawing.Size(65, 178)
        Me.picScale.TabIndex = 39
        Me.picScale.TabStop = False
        '
        'picLine
        '
        Me.picLine.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picLine.Location = New System.Drawing.Point(640, 33)
        Me.picLine.Name = "picLine"
        Me.picLine.Size = New System.Drawing.Size(2, 180)
        Me.picLine.TabIndex = 40
        Me.picLine.TabStop = False
        '
        'pnlFrame
        '
        Me.pnlFrame.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlFrame.Location = New System.Drawing.Point(946, 33)
        Me.pnlFrame.Name = "pnlFrame"
        Me.pnlFrame.Size = New System.Drawing.Size(37, 54)
        Me.pnlFrame.TabIndex = 37
        '
        'picLineAC
        '
        Me.picLineAC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picLineAC.Location = New System.Drawing.Point(964, 33)
        Me.picLineAC.Name = "picLineAC"
        Me.picLineAC.Size = New System.Drawing.Size(2, 54)
        Me.picLineAC.TabIndex = 42
        Me.picLineAC.TabStop = False
        '
        'chkSync
        '
        Me.chkSync.AutoSize = True
        Me.chkSync.Location = New System.Drawing.Point(846, 9)
        Me.chkSync.Name = "chkSync"
        Me.chkSync.Size = New System.Drawing.Size(94, 16)
        Me.chkSync.TabIndex = 35
        Me.chkSync.Text = "連動スクロール"
        Me.chkSync.UseVisualStyleBackColor = True
        '
        'btnUp
        '
        Me.btnUp.Location = New System.Drawing.Point(1030, 3)
        Me.btnUp.Name = "btnUp"
        Me.btnUp.Size = New System.Drawing.Size(26, 26)
        Me.btnUp.TabIndex = 40
        Me.btnUp.Text = "▲"
        Me.btnUp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnUp.UseVisualStyleBackColor = True
        '
        'btnDown
        '
        Me.btnDown.Location = New System.Drawing.Point(1060, 3)
        Me.btnDown.Name = "btnDown"
        Me.btnDown.Size = New System.Drawing.Size(26, 26)
        Me.btnDown.TabIndex = 41
        Me.btnDown.Text = "▼"
        Me.btnDown.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnDown.UseVisualStyleBackColor = True
        '
        'lblStep
        '
        Me.lblStep.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblStep.Location = New System.Drawing.Point(505, 7)
        Me.lblStep.Name = "lblStep"
        Me.lblStep.Size = New System.Drawing.Size(90, 20)
        Me.lblStep.TabIndex = 28
        Me.lblStep.Text = "????年のステップ"
        Me.lblStep.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDStepInner
        '
        Me.lblDStepInner.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDStepInner.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDStepInner.Location = New System.Drawing.Point(706, 7)
        Me.lblDStepInner.Name = "lblDStepInner"
        Me.lblDStepInner.Size = New System.Drawing.Size(45, 20)
        Me.lblDStepInner.TabIndex = 32
        Me.lblDStepInner.Text = "？"
        Me.lblDStepInner.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDStepOuter
        '
        Me.lblDStepOuter.BackColor = System.Drawing.Color.LightCyan
        Me.lblDStepOuter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDStepOuter.Location = New System.Drawing.Point(628, 7)
        Me.lblDStepOuter.Name = "lblDStepOuter"
        Me.lblDStepOuter.Size = New System.Drawing.Size(45, 20)
        Me.lblDStepOuter.TabIndex = 30
        Me.lblDStepOuter.Text = "？"
        Me.lblDStepOuter.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblStepInner
        '
        Me.lblStepInner.BackColor = System.Drawing.Color.LightGreen
        Me.lblStepInner.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblStepInner.Location = New System.Drawing.Point(672, 7)
        Me.lblStepInner.Name = "lblStepInner"
        Me.lblStepInner.Size = New System.Drawing.Size(35, 20)
        Me.lblStepInner.TabIndex = 31
        Me.lblStepInner.Text = "内面"
        Me.lblStepInner.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblStepOuter
        '
        Me.lblStepOuter.BackColor = System.Drawing.Color.LightSkyBlue
        Me.lblStepOuter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblStepOuter.Location = New System.Drawing.Point(594, 7)
        Me.lblStepOuter.Name = "lblStepOuter"
        Me.lblStepOuter.Size = New System.Drawing.Size(35, 20)
        Me.lblStepOuter.TabIndex = 29
        Me.lblStepOuter.Text = "外面"
        Me.lblStepOuter.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnKoyomi
        '
        Me.btnKoyomi.Location = New System.Drawing.Point(192, 58)
        Me.btnKoyomi.Name = "btnKoyomi"
        Me.btnKoyomi.Size = New System.Drawing.Size(60, 23)
        Me.btnKoyomi.TabIndex = 7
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
        Me.cmbType.TabIndex = 9
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(207, 5)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(45, 23)
        Me.btnSave.TabIndex = 2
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
        Me.lblCycle.Location = New System.Drawing.Point(750, 7)
        Me.lblCycle.Name = "lblCycle"
        Me.lblCycle.Size = New System.Drawing.Size(30, 20)
        Me.lblCycle.TabIndex = 33
        Me.lblCycle.Text = "単"
        Me.lblCycle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDCycle
        '
        Me.lblDCycle.BackColor = System.Drawing.Color.LightYellow
        Me.lblDCycle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDCycle.Location = New System.Drawing.Point(779, 7)
        Me.lblDCycle.Name = "lblDCycle"
        Me.lblDCycle.Size = New System.Drawing.Size(30, 20)
        Me.lblDCycle.TabIndex = 34
        Me.lblDCycle.Text = "？"
        Me.lblDCycle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCycleGraph
        '
        Me.lblCycleGraph.AutoSize = True
        Me.lblCycleGraph.Location = New System.Drawing.Point(946, 95)
        Me.lblCycleGraph.Name = "lblCycleGraph"
        Me.lblCycleGraph.Size = New System.Drawing.Size(53, 12)
        Me.lblCycleGraph.TabIndex = 38
        Me.lblCycleGraph.Text = "単年度運"
        '
        'lblBirthTime
        '
        Me.lblBirthTime.AutoSize = True
        Me.lblBirthTime.Location = New System.Drawing.Point(17, 63)
        Me.lblBirthTime.Name = "lblBirthTime"
        Me.lblBirthTime.Size = New System.Drawing.Size(53, 12)
        Me.lblBirthTime.TabIndex = 5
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
        Me.dtBirthTime.TabIndex = 6
        Me.dtBirthTime.Value = New Date(2000, 1, 1, 0, 0, 0, 0)
        '
        'lblType
        '
        Me.lblType.AutoSize = True
        Me.lblType.Location = New System.Drawing.Point(17, 92)
        Me.lblType.Name = "lblType"
        Me.lblType.Size = New System.Drawing.Size(29, 12)
        Me.lblType.TabIndex = 8
        Me.lblType.Text = "計算"
        '
        'lblDZodiac
        '
        Me.lblDZodiac.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDZodiac.Location = New System.Drawing.Point(192, 215)
        Me.lblDZodiac.Name = "lblDZodiac"
        Me.lblDZodiac.Size = New System.Drawing.Size(60, 20)
        Me.lblDZodiac.TabIndex = 43
        Me.lblDZodiac.Text = "？？？？"
        Me.lblDZodiac.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDStarDay
        '
        Me.lblDStarDay.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDStarDay.Location = New System.Drawing.Point(192, 137)
        Me.lblDStarDay.Name = "lblDStarDay"
        Me.lblDStarDay.Size = New System.Drawing.Size(60, 20)
        Me.lblDStarDay.TabIndex = 45
        Me.lblDStarDay.Text = "？？"
        Me.lblDStarDay.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblStarDay
        '
        Me.lblStarDay.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblStarDay.Location = New System.Drawing.Point(192, 117)
        Me.lblStarDay.Name = "lblStarDay"
        Me.lblStarDay.Size = New System.Drawing.Size(60, 21)
        Me.lblStarDay.TabIndex = 44
        Me.lblStarDay.Text = "日"
        Me.lblStarDay.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblMoon
        '
        Me.lblMoon.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMoon.Location = New System.Drawing.Point(15, 215)
        Me.lblMoon.Name = "lblMoon"
        Me.lblMoon.Size = New System.Drawing.Size(60, 20)
        Me.lblMoon.TabIndex = 46
        Me.lblMoon.Text = "月齢"
        Me.lblMoon.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDMoon
        '
        Me.lblDMoon.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDMoon.Location = New System.Drawing.Point(74, 215)
        Me.lblDMoon.Name = "lblDMoon"
        Me.lblDMoon.Size = New System.Drawing.Size(60, 20)
        Me.lblDMoon.TabIndex = 47
        Me.lblDMoon.Text = "？"
        Me.lblDMoon.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblZodiac
        '
        Me.lblZodiac.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblZodiac.Location = New System.Drawing.Point(133, 215)
        Me.lblZodiac.Name = "lblZodiac"
        Me.lblZodiac.Size = New System.Drawing.Size(60, 20)
        Me.lblZodiac.TabIndex = 48
        Me.lblZodiac.Text = "太陽星座"
        Me.lblZodiac.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnReset
        '
        Me.btnReset.Location = New System.Drawing.Point(138, 58)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(45, 23)
        Me.btnReset.TabIndex = 49
        Me.btnReset.Text = "Reset"
        Me.btnReset.UseVisualStyleBackColor = True
        '
        'picLineAL
        '
        Me.picLineAL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picLineAL.Location = New System.Drawing.Point(946, 33)
        Me.picLineAL.Name = "picLineAL"
        Me.picLineAL.Size = New System.Drawing.Size(2, 54)
        Me.picLineAL.TabIndex = 51
        Me.picLineAL.TabStop = False
        '
        'picLineAR
        '
        Me.picLineAR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picLineAR.Location = New System.Drawing.Point(982, 33)
        Me.picLineAR.Name = "picLineAR"
        Me.picLineAR.Size = New System.Drawing.Size(2, 54)
        Me.picLineAR.TabIndex = 52
        Me.picLineAR.TabStop = False
        '
        'ucDalrodorBoard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Controls.Add(Me.picLineAR)
        Me.Controls.Add(Me.picLineAL)
        Me.Controls.Add(Me.btnReset)
        Me.Controls.Add(Me.lblZodiac)
        Me.Controls.Add(Me.lblDMoon)
        Me.Controls.Add(Me.lblMoon)
        Me.Controls.Add(Me.lblDStarDay)
        Me.Controls.Add(Me.lblStarDay)
        Me.Controls.Add(Me.lblDZodiac)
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
        Me.Controls.Add(Me.lblStepInner)
        Me.Controls.Add(Me.lblStepOuter)
        Me.Controls.Add(Me.lblStep)
        Me.Controls.Add(Me.btnDown)
        Me.Controls.Add(Me.btnUp)
        Me.Controls.Add(Me.chkSync)
        Me.Controls.Add(Me.picLineAC)
        Me.Controls.Add(Me.picLine)
        Me.Controls.Add(Me.picScale)
        Me.Controls.Add(Me.pnlGrpMain)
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
        Me.Name = "ucDalrodorBoard"
        Me.Size = New System.Drawing.Size(1200, 250)
        CType(Me.picAll, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picYear, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlGrpMain.ResumeLayout(False)
        Me.pnlGrpMain.PerformLayout()
        CType(Me.picMain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picScale, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLine, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLineAC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLineAL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLineAR, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents pnlGrpMain As System.Windows.Forms.Panel
    Friend WithEvents picMain As System.Windows.Forms.PictureBox
    Friend WithEvents picScale As System.Windows.Forms.PictureBox
    Friend WithEvents picLine As System.Windows.Forms.PictureBox
    Friend WithEvents pnlFrame As System.Windows.Forms.Panel
    Friend WithEvents picLineAC As System.Windows.Forms.PictureBox
    Friend WithEvents chkSync As System.Windows.Forms.CheckBox
    Friend WithEvents btnUp As System.Windows.Forms.Button
    Friend WithEvents btnDown As System.Windows.Forms.Button
    Friend WithEvents lblStep As System.Windows.Forms.Label
    Friend WithEvents lblDStepInner As System.Windows.Forms.Label
    Friend WithEvents lblDStepOuter As System.Windows.Forms.Label
    Friend WithEvents lblStepInner As System.Windows.Forms.Label
    Friend WithEvents lblStepOuter As System.Windows.Forms.Label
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
    Friend WithEvents lblDZodiac As System.Windows.Forms.Label
    Friend WithEvents lblDStarDay As System.Windows.Forms.Label
    Friend WithEvents lblStarDay As System.Windows.Forms.Label
    Friend WithEvents lblMoon As System.Windows.Forms.Label
    Friend WithEvents lblDMoon As System.Windows.Forms.Label
    Friend WithEvents lblZodiac As System.Windows.Forms.Label
    Friend WithEvents btnReset As System.Windows.Forms.Button
    Friend WithEvents picLineAL As PictureBox
    Friend WithEvents picLineAR As PictureBox
End Class
