<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKoyomi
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
        Dim DataGridViewCellStyle41 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle42 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle43 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle44 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle45 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle46 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle47 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle48 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle49 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle50 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle51 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle52 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmKoyomi))
        Me.grdDayInfo = New System.Windows.Forms.DataGridView
        Me.colLong = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colZodiac = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colSekki = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colYear = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colMonth = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colDay = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colYoubi = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colWaveOuter = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colYearKyusei = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colMonthKyusei = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colDayKyusei = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colYearEto = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colMonthEto = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colDayEto = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colMoonZodiac = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colMoonAge = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colMoonAgeQuarter = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colMoonAgeFull = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.cmbMonth = New System.Windows.Forms.ComboBox
        Me.tbrYear = New System.Windows.Forms.TrackBar
        Me.btnExec = New System.Windows.Forms.Button
        Me.txtYear = New System.Windows.Forms.TextBox
        Me.lblYear = New System.Windows.Forms.Label
        Me.lblMax = New System.Windows.Forms.Label
        Me.lblMin = New System.Windows.Forms.Label
        Me.lblMonth = New System.Windows.Forms.Label
        Me.lblMid = New System.Windows.Forms.Label
        Me.lbl2000 = New System.Windows.Forms.Label
        Me.lbl1800 = New System.Windows.Forms.Label
        Me.cmbType = New System.Windows.Forms.ComboBox
        Me.btnPrev = New System.Windows.Forms.Button
        Me.btnNext = New System.Windows.Forms.Button
        CType(Me.grdDayInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbrYear, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout
        '
        'grdDayInfo
        '
        Me.grdDayInfo.AllowUserToAddRows = false
        Me.grdDayInfo.AllowUserToDeleteRows = false
        Me.grdDayInfo.AllowUserToResizeColumns = false
        Me.grdDayInfo.AllowUserToResizeRows = false
        Me.grdDayInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right,System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle41.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle41.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle41.Font = New System.Drawing.Font("MS UI Gothic", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        DataGridViewCellStyle41.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle41.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle41.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle41.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdDayInfo.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle41
        Me.grdDayInfo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdDayInfo.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colLong, Me.colZodiac, Me.colSekki, Me.colYear, Me.colMonth, Me.colDay, Me.colYoubi, Me.colWaveOuter, Me.colYearKyusei, Me.colMonthKyusei, Me.colDayKyusei, Me.colYearEto, Me.colMonthEto, Me.colDayEto, Me.colMoonZodiac, Me.colMoonAge, Me.colMoonAgeQuarter, Me.colMoonAgeFull})
        Me.grdDayInfo.Location = New System.Drawing.Point(12, 50)
        Me.grdDayInfo.Name = "grdDayInfo"
        Me.grdDayInfo.ReadOnly = true
        Me.grdDayInfo.RowHeadersVisible = false
        Me.grdDayInfo.RowTemplate.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.grdDayInfo.RowTemplate.Height = 16
        Me.grdDayInfo.RowTemplate.ReadOnly = true
        Me.grdDayInfo.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdDayInfo.Size = New System.Drawing.Size(880, 520)
        Me.grdDayInfo.TabIndex = 9
        '
        'colLong
        '
        Me.colLong.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.colLong.Frozen = true
        Me.colLong.HeaderText = "太陽視黄経"
        Me.colLong.Name = "colLong"
        Me.colLong.ReadOnly = true
        Me.colLong.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colLong.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colLong.Width = 72
        '
        'colZodiac
        '
        Me.colZodiac.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.colZodiac.Frozen = true
        Me.colZodiac.HeaderText = "太陽星座"
        Me.colZodiac.Name = "colZodiac"
        Me.colZodiac.ReadOnly = true
        Me.colZodiac.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colZodiac.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colZodiac.Width = 60
        '
        'colSekki
        '
        Me.colSekki.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.colSekki.Frozen = true
        Me.colSekki.HeaderText = "二十四節気"
        Me.colSekki.Name = "colSekki"
        Me.colSekki.ReadOnly = true
        Me.colSekki.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colSekki.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colSekki.Width = 72
        '
        'colYear
        '
        Me.colYear.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle42.BackColor = System.Drawing.Color.MistyRose
        Me.colYear.DefaultCellStyle = DataGridViewCellStyle42
        Me.colYear.Frozen = true
        Me.colYear.HeaderText = "西暦"
        Me.colYear.Name = "colYear"
        Me.colYear.ReadOnly = true
        Me.colYear.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colYear.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colYear.Width = 40
        '
        'colMonth
        '
        Me.colMonth.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle43.BackColor = System.Drawing.Color.MistyRose
        Me.colMonth.DefaultCellStyle = DataGridViewCellStyle43
        Me.colMonth.Frozen = true
        Me.colMonth.HeaderText = "月"
        Me.colMonth.Name = "colMonth"
        Me.colMonth.ReadOnly = true
        Me.colMonth.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colMonth.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colMonth.Width = 30
        '
        'colDay
        '
        Me.colDay.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle44.BackColor = System.Drawing.Color.MistyRose
        Me.colDay.DefaultCellStyle = DataGridViewCellStyle44
        Me.colDay.Frozen = true
        Me.colDay.HeaderText = "日"
        Me.colDay.Name = "colDay"
        Me.colDay.ReadOnly = true
        Me.colDay.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colDay.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colDay.Width = 30
        '
        'colYoubi
        '
        Me.colYoubi.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle45.BackColor = System.Drawing.Color.MistyRose
        Me.colYoubi.DefaultCellStyle = DataGridViewCellStyle45
        Me.colYoubi.Frozen = true
        Me.colYoubi.HeaderText = "曜"
        Me.colYoubi.Name = "colYoubi"
        Me.colYoubi.ReadOnly = true
        Me.colYoubi.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colYoubi.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colYoubi.Width = 30
        '
        'colWaveOuter
        '
        Me.colWaveOuter.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle46.BackColor = System.Drawing.Color.Aqua
        Me.colWaveOuter.DefaultCellStyle = DataGridViewCellStyle46
        Me.colWaveOuter.Frozen = true
        Me.colWaveOuter.HeaderText = "基本波動点"
        Me.colWaveOuter.Name = "colWaveOuter"
        Me.colWaveOuter.ReadOnly = true
        Me.colWaveOuter.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colWaveOuter.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colWaveOuter.Width = 72
        '
        'colYearKyusei
        '
        Me.colYearKyusei.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle47.BackColor = System.Drawing.Color.AliceBlue
        Me.colYearKyusei.DefaultCellStyle = DataGridViewCellStyle47
        Me.colYearKyusei.Frozen = true
        Me.colYearKyusei.HeaderText = "年の九星"
        Me.colYearKyusei.Name = "colYearKyusei"
        Me.colYearKyusei.ReadOnly = true
        Me.colYearKyusei.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colYearKyusei.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colYearKyusei.Width = 60
        '
        'colMonthKyusei
        '
        Me.colMonthKyusei.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle48.BackColor = System.Drawing.Color.AliceBlue
        Me.colMonthKyusei.DefaultCellStyle = DataGridViewCellStyle48
        Me.colMonthKyusei.Frozen = true
        Me.colMonthKyusei.HeaderText = "月の九星"
        Me.colMonthKyusei.Name = "colMonthKyusei"
        Me.colMonthKyusei.ReadOnly = true
        Me.colMonthKyusei.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colMonthKyusei.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colMonthKyusei.Width = 60
        '
        'colDayKyusei
        '
        Me.colDayKyusei.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle49.BackColor = System.Drawing.Color.AliceBlue
        Me.colDayKyusei.DefaultCellStyle = DataGridViewCellStyle49
        Me.colDayKyusei.Frozen = true
        Me.colDayKyusei.HeaderText = "日の九星"
        Me.colDayKyusei.Name = "colDayKyusei"
        Me.colDayKyusei.ReadOnly = true
        Me.colDayKyusei.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colDayKyusei.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colDayKyusei.Width = 60
        '
        'colYearEto
        '
        Me.colYearEto.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle50.BackColor = System.Drawing.Color.Linen
        Me.colYearEto.DefaultCellStyle = DataGridViewCellStyle50
        Me.colYearEto.Frozen = true
        Me.colYearEto.HeaderText = "年干支"
        Me.colYearEto.Name = "colYearEto"
        Me.colYearEto.ReadOnly = true
        Me.colYearEto.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colYearEto.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colYearEto.Width = 47
        '
        'colMonthEto
        '
        Me.colMonthEto.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle51.BackColor = System.Drawing.Color.Linen
        Me.colMonthEto.DefaultCellStyle = DataGridViewCellStyle51
        Me.colMonthEto.Frozen = true
        Me.colMonthEto.HeaderText = "月干支"
        Me.colMonthEto.Name = "colMonthEto"
        Me.colMonthEto.ReadOnly = true
        Me.colMonthEto.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colMonthEto.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colMonthEto.Width = 47
        '
        'colDayEto
        '
        Me.colDayEto.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle52.BackColor = System.Drawing.Color.Linen
        Me.colDayEto.DefaultCellStyle = DataGridViewCellStyle52
        Me.colDayEto.Frozen = true
        Me.colDayEto.HeaderText = "日干支"
        Me.colDayEto.Name = "colDayEto"
        Me.colDayEto.ReadOnly = true
        Me.colDayEto.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colDayEto.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colDayEto.Width = 47
        '
        'colMoonZodiac
        '
        Me.colMoonZodiac.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.colMoonZodiac.Frozen = true
        Me.colMoonZodiac.HeaderText = "月星座"
        Me.colMoonZodiac.Name = "colMoonZodiac"
        Me.colMoonZodiac.ReadOnly = true
        Me.colMoonZodiac.Width = 47
        '
        'colMoonAge
        '
        Me.colMoonAge.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.colMoonAge.Frozen = true
        Me.colMoonAge.HeaderText = "月齢"
        Me.colMoonAge.Name = "colMoonAge"
        Me.colMoonAge.ReadOnly = true
        Me.colMoonAge.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colMoonAge.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colMoonAge.Width = 34
        '
        'colMoonAgeQuarter
        '
        Me.colMoonAgeQuarter.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.colMoonAgeQuarter.Frozen = true
        Me.colMoonAgeQuarter.HeaderText = "朔望基準"
        Me.colMoonAgeQuarter.Name = "colMoonAgeQuarter"
        Me.colMoonAgeQuarter.ReadOnly = true
        Me.colMoonAgeQuarter.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colMoonAgeQuarter.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colMoonAgeQuarter.Width = 34
        '
        'colMoonAgeFull
        '
        Me.colMoonAgeFull.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.colMoonAgeFull.Frozen = true
        Me.colMoonAgeFull.HeaderText = "満月基準"
        Me.colMoonAgeFull.Name = "colMoonAgeFull"
        Me.colMoonAgeFull.ReadOnly = true
        Me.colMoonAgeFull.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colMoonAgeFull.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colMoonAgeFull.Width = 34
        '
        'cmbMonth
        '
        Me.cmbMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMonth.FormattingEnabled = true
        Me.cmbMonth.Items.AddRange(New Object() {"01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12"})
        Me.cmbMonth.Location = New System.Drawing.Point(569, 15)
        Me.cmbMonth.MaxDropDownItems = 12
        Me.cmbMonth.Name = "cmbMonth"
        Me.cmbMonth.Size = New System.Drawing.Size(38, 20)
        Me.cmbMonth.TabIndex = 3
        '
        'tbrYear
        '
        Me.tbrYear.LargeChange = 50
        Me.tbrYear.Location = New System.Drawing.Point(4, 4)
        Me.tbrYear.Maximum = 2100
        Me.tbrYear.Minimum = 1100
        Me.tbrYear.Name = "tbrYear"
        Me.tbrYear.Size = New System.Drawing.Size(500, 45)
        Me.tbrYear.TabIndex = 0
        Me.tbrYear.TickFrequency = 10
        Me.tbrYear.Value = 1100
        '
        'btnExec
        '
        Me.btnExec.Location = New System.Drawing.Point(635, 13)
        Me.btnExec.Name = "btnExec"
        Me.btnExec.Size = New System.Drawing.Size(45, 23)
        Me.btnExec.TabIndex = 5
        Me.btnExec.Text = "表示"
        Me.btnExec.UseVisualStyleBackColor = true
        '
        'txtYear
        '
        Me.txtYear.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtYear.Location = New System.Drawing.Point(510, 15)
        Me.txtYear.MaxLength = 4
        Me.txtYear.Name = "txtYear"
        Me.txtYear.Size = New System.Drawing.Size(35, 19)
        Me.txtYear.TabIndex = 1
        Me.txtYear.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblYear
        '
        Me.lblYear.AutoSize = true
        Me.lblYear.Location = New System.Drawing.Point(546, 18)
        Me.lblYear.Name = "lblYear"
        Me.lblYear.Size = New System.Drawing.Size(17, 12)
        Me.lblYear.TabIndex = 2
        Me.lblYear.Text = "年"
        '
        'lblMax
        '
        Me.lblMax.AutoSize = true
        Me.lblMax.Location = New System.Drawing.Point(480, 35)
        Me.lblMax.Name = "lblMax"
        Me.lblMax.Size = New System.Drawing.Size(29, 12)
        Me.lblMax.TabIndex = 14
        Me.lblMax.Text = "2100"
        '
        'lblMin
        '
        Me.lblMin.AutoSize = true
        Me.lblMin.Location = New System.Drawing.Point(10, 35)
        Me.lblMin.Name = "lblMin"
        Me.lblMin.Size = New System.Drawing.Size(29, 12)
        Me.lblMin.TabIndex = 10
        Me.lblMin.Text = "1100"
        '
        'lblMonth
        '
        Me.lblMonth.AutoSize = true
        Me.lblMonth.Location = New System.Drawing.Point(610, 18)
        Me.lblMonth.Name = "lblMonth"
        Me.lblMonth.Size = New System.Drawing.Size(17, 12)
        Me.lblMonth.TabIndex = 4
        Me.lblMonth.Text = "月"
        '
        'lblMid
        '
        Me.lblMid.AutoSize = true
        Me.lblMid.Location = New System.Drawing.Point(240, 35)
        Me.lblMid.Name = "lblMid"
        Me.lblMid.Size = New System.Drawing.Size(29, 12)
        Me.lblMid.TabIndex = 11
        Me.lblMid.Text = "1600"
        '
        'lbl2000
        '
        Me.lbl2000.AutoSize = true
        Me.lbl2000.Location = New System.Drawing.Point(430, 35)
        Me.lbl2000.Name = "lbl2000"
        Me.lbl2000.Size = New System.Drawing.Size(29, 12)
        Me.lbl2000.TabIndex = 13
        Me.lbl2000.Text = "2000"
        '
        'lbl1800
        '
        Me.lbl1800.AutoSize = true
        Me.lbl1800.Location = New System.Drawing.Point(335, 35)
        Me.lbl1800.Name = "lbl1800"
        Me.lbl1800.Size = New System.Drawing.Size(29, 12)
        Me.lbl1800.TabIndex = 12
        Me.lbl1800.Text = "1800"
        '
        'cmbType
        '
        Me.cmbType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbType.FormattingEnabled = true
        Me.cmbType.Items.AddRange(New Object() {"標準", "厳密"})
        Me.cmbType.Location = New System.Drawing.Point(801, 15)
        Me.cmbType.Name = "cmbType"
        Me.cmbType.Size = New System.Drawing.Size(50, 20)
        Me.cmbType.TabIndex = 8
        '
        'btnPrev
        '
        Me.btnPrev.Location = New System.Drawing.Point(690, 13)
        Me.btnPrev.Name = "btnPrev"
        Me.btnPrev.Size = New System.Drawing.Size(45, 23)
        Me.btnPrev.TabIndex = 6
        Me.btnPrev.Text = "<前月"
        Me.btnPrev.UseVisualStyleBackColor = true
        '
        'btnNext
        '
        Me.btnNext.Location = New System.Drawing.Point(735, 13)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(45, 23)
        Me.btnNext.TabIndex = 7
        Me.btnNext.Text = "翌月>"
        Me.btnNext.UseVisualStyleBackColor = true
        '
        'frmKoyomi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 12!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(904, 581)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.btnPrev)
        Me.Controls.Add(Me.cmbType)
        Me.Controls.Add(Me.lbl1800)
        Me.Controls.Add(Me.lbl2000)
        Me.Controls.Add(Me.lblMid)
        Me.Controls.Add(Me.lblMonth)
        Me.Controls.Add(Me.lblMin)
        Me.Controls.Add(Me.lblMax)
        Me.Controls.Add(Me.lblYear)
        Me.Controls.Add(Me.txtYear)
        Me.Controls.Add(Me.btnExec)
        Me.Controls.Add(Me.tbrYear)
        Me.Controls.Add(Me.cmbMonth)
        Me.Controls.Add(Me.grdDayInfo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
        Me.MaximizeBox = false
        Me.Name = "frmKoyomi"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "暦情報"
        CType(Me.grdDayInfo, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.tbrYear, System.ComponentModel.ISupportInitialize).EndInit
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
    Friend WithEvents grdDayInfo As System.Windows.Forms.DataGridView
    Friend WithEvents cmbMonth As System.Windows.Forms.ComboBox
    Friend WithEvents tbrYear As System.Windows.Forms.TrackBar
    Friend WithEvents btnExec As System.Windows.Forms.Button
    Friend WithEvents txtYear As System.Windows.Forms.TextBox
    Friend WithEvents lblYear As System.Windows.Forms.Label
    Friend WithEvents lblMax As System.Windows.Forms.Label
    Friend WithEvents lblMin As System.Windows.Forms.Label
    Friend WithEvents lblMonth As System.Windows.Forms.Label
    Friend WithEvents lblMid As System.Windows.Forms.Label
    Friend WithEvents lbl2000 As System.Windows.Forms.Label
    Friend WithEvents lbl1800 As System.Windows.Forms.Label
    Friend WithEvents cmbType As System.Windows.Forms.ComboBox
    Friend WithEvents btnPrev As System.Windows.Forms.Button
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents colLong As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colZodiac As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSekki As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colYear As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMonth As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDay As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colYoubi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colWaveOuter As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colYearKyusei As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMonthKyusei As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDayKyusei As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colYearEto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMonthEto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDayEto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMoonZodiac As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMoonAge As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMoonAgeQuarter As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMoonAgeFull As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
