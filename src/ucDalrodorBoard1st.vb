' Takes a person's name, birth date, optional birth time and calculation type, runs clsDalrodor's
' calculation, and shows the results in several forms: labels, a scrollable chart of outer and
' inner waves across the age range, a nine-step cycle diagram for one selected year, and a
' thumbnail with a moving frame. UpdateBoard is the central path: it feeds the inputs into
' cDalrodor, calls Calc, fills the labels, clears and rebuilds the parallel wp lists in DrawGraph,
' then scrolls to the current age through SetGraph. Scroll positions and mouse clicks become years
' through ConvPosToYear. The board reaches its container through events for moving, removing,
' loading, saving and synchronised scrolling. The container drives it through SetGraph,
' SetDataToBoard and PutDataFromBoard.
Imports System.Drawing.Drawing2D

Public Class ucDalrodorBoard1st

    'CtrlPanel用 ------------------------------------------------
    Public Event MoveGraph(ByRef pCtl As ucDalrodorBoard1st, ByVal pYear As Integer, ByVal pShift As Integer)
    Public Event MoveMeUp(ByRef pCtl As ucDalrodorBoard1st)
    Public Event MoveMeDown(ByRef pCtl As ucDalrodorBoard1st)
    Public Event RemoveMe(ByRef pCtl As ucDalrodorBoard1st)
    Public Event ReadData(ByRef pCtl As ucDalrodorBoard1st)
    ''' <summary>
    ''' Passes both the person given to SetDataToBoard and the one just filled by PutDataFromBoard.
    ''' </summary>
    Public Event SaveData(ByRef pCtl As ucDalrodorBoard1st, ByVal pPersonOrg As clsPerson, ByVal pPersonNew As clsPerson)

    Public Property PersonName() As String
        Get
            Return txtName.Text
        End Get
        Set(ByVal value As String)
            txtName.Text = value
        End Set
    End Property

    Public Property BirthDay() As DateTime
        Get
            ' Falls back to the current time until a calculation has made cDalrodor available.
            If cDalrodor.Available Then Return cDalrodor.BirthDay Else Return Now
        End Get
        Set(ByVal value As DateTime)
            ' Writes straight to cDalrodor; this control redraws nothing until UpdateBoard runs.
            cDalrodor.BirthDay = value
        End Set
    End Property

    Public Property ShowGraph() As Boolean
        Get
            Return bShow
        End Get
        Set(ByVal value As Boolean)
            bShow = value
            ' Setting the property resizes the panel at once through SetDisplay.
            SetDisplay()
        End Set
    End Property

    Public Property Sync() As Boolean
        Get
            Return chkSync.Checked
        End Get
        Set(ByVal value As Boolean)
            chkSync.Checked = value
        End Set
    End Property

    Public Property CanDelete() As Boolean
        Get
            Return btnDelete.Visible
        End Get
        Set(ByVal value As Boolean)
            btnDelete.Visible = value
        End Set
    End Property

    Public Property CanUp() As Boolean
        Get
            Return btnUp.Enabled
        End Get
        Set(ByVal value As Boolean)
            btnUp.Enabled = value
        End Set
    End Property

    Public Property CanDown() As Boolean
        Get
            Return btnDown.Enabled
        End Get
        Set(ByVal value As Boolean)
            btnDown.Enabled = value
        End Set
    End Property
    'CtrlPanel用 ------------------------------------------------

    Private AGE_RANGE As Integer = clsDalrodor.WP_AGE_RANGE
    Private IMG_BUFFER As Integer = 32
    Private AGE_BUFFER As Integer = 10
    ''' <summary>
    ''' Width of the chart image in columns: AGE_RANGE, plus 32 padding columns on each side, plus
    ''' 10 columns for the years before birth, giving AGE_RANGE + 74.
    ''' </summary>
    Private IMG_RANGE As Integer = AGE_RANGE + IMG_BUFFER * 2 + AGE_BUFFER

    ''' <summary>
    ''' Pixel width of one year column, used by every position-to-year conversion.
    ''' </summary>
    Private WAVE_WIDTH As Integer = 20

    Private cDalrodor As New clsDalrodor

    Private cPersonOrg As New clsPerson
    Private cPersonNew As New clsPerson

    ''' <summary>
    ''' These lists are parallel and indexed by chart column, so list index j is drawn at x = j *
    ''' WAVE_WIDTH; padding entries hold Point(0,0) and the cycle value -9.
    ''' </summary>
    Private wpOutVal As New List(Of Point)
    Private wpInVal As New List(Of Point)
    Private wpYear As New List(Of Integer)
    Private wpAge As New List(Of Integer)
    Private wp9Cycle As New List(Of Integer)
    ''' <summary>
    ''' Index of the birth year in the column lists; DrawGraph sets it to 32 + 10 = 42.
    ''' </summary>
    Private wpBirthIdx As Integer

    Private intPanelHeightMax As Integer
    Private intPanelHeightMin As Integer = 35
    Private intFrameX As Integer
    Private intLineAX As Integer

    Private bShow As Boolean = True

    Private info As New ToolTip

    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期設定を追加します。

        dtBirth.Value = Now
        dtBirthTime.Value = DateTime.Parse("00:00:00")

        ' The designer height becomes the expanded height that SetDisplay restores.
        intPanelHeightMax = Me.Height
        ' These designer positions are the zero points to which MoveFrame adds the scroll offset.
        intFrameX = pnlFrame.Left
        intLineAX = picLineAC.Left

        cmbType.Items.Clear()
        cmbType.Items.AddRange(clsDalrodor.CALC_TYPE)
        cmbType.SelectedIndex = 0

    End Sub

    Private Sub btnDisplay_Click(sender As Object, e As EventArgs) Handles btnDisplay.Click
        bShow = Not bShow
        SetDisplay()
    End Sub

    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        Dim bwork As Color
        bwork = Me.BackColor
        ' Tints the panel while the confirmation is open so the user sees which board is meant;
        ' the colour is restored only if the user declines.
        Me.BackColor = Color.Aqua
        If MsgBox("このパネルを削除してよろしいですか？", MsgBoxStyle.YesNo, "確認") = MsgBoxResult.Yes Then
            RaiseEvent RemoveMe(Me)
        Else
            Me.BackColor = bwork
        End If
        Exit Sub
    End Sub

    Private Sub btnCalc_Click(sender As Object, e As EventArgs) Handles btnCalc.Click
        UpdateBoard()
    End Sub

    Private Sub btnKoyomi_Click(sender As Object, e As EventArgs) Handles btnKoyomi.Click
        Dim kForm As New frmKoyomi
        ' The second argument is true only for calculation type 1.
        kForm.SetDate(dtBirth.Value, cmbType.SelectedIndex = 1)
        kForm.ShowDialog()
        kForm.Dispose()
    End Sub

    Private Sub btnUp_Click(sender As Object, e As EventArgs) Handles btnUp.Click
        RaiseEvent MoveMeUp(Me)
    End Sub

    Private Sub btnDown_Click(sender As Object, e As EventArgs) Handles btnDown.Click
        RaiseEvent MoveMeDown(Me)
    End Sub

    Private Sub pnlGrpMain_Scroll(sender As Object, e As ScrollEventArgs) Handles pnlGrpMain.Scroll
        Dim myYear As Integer = 0
        Dim myShift As Integer = 0
        ' The frame moves first, then the year under the scroll position is computed once and
        ' reused for the cycle diagram, the step labels and the sync event.
        MoveFrame(e.NewValue)
        myYear = ConvPosToYear(e.NewValue, myShift)
        DrawGraphCycle(myYear)
        SetStep(myYear)
        If chkSync.Checked Then
            RaiseEvent MoveGraph(Me, myYear, myShift)
        End If
    End Sub

    Private Sub picMain_MouseClick(sender As Object, e As MouseEventArgs) Handles picMain.MouseClick
        With cDalrodor
            If Not .Available Then Exit Sub
            ' Rebases the click x by picLine's horizontal offset inside pnlGrpMain, so that
            ' ConvPosToYear turns it into a year the same way it does a scroll value.
            Dim px As Integer = e.X - (picLine.Left - pnlGrpMain.Left)
            Dim pshift As Integer
            Dim workyear As Integer = ConvPosToYear(px, pshift)
            Dim cidx As Integer = .YearList.IndexOf(workyear)
            ' Clicks on padding columns, whose years are not in YearList, show no tooltip.
            If cidx < 0 Then Exit Sub
            Dim cycle As String = clsDalrodor.WP_9_CYCLE(.CycleList(cidx)).ToString
            ' Cycle value 5 is shown as an underscore, as in SetStep; the chart leaves it blank.
            If cycle = "5" Then cycle = "_"
            info.SetToolTip(picMain, String.Format("{0}年" + vbCrLf + _
                                                   "外面ステップ：{1}({2}年目)" + vbCrLf + _
                                                   "内面ステップ：{3}({4}年目)" + vbCrLf + _
                                                   "単年度運：{5}" + vbCrLf, _
                                                   workyear, _
                                                   .WaveOuterList(cidx).X, .WaveOuterList(cidx).Y, _
                                                   .WaveInnerList(cidx).X, .WaveInnerList(cidx).Y, _
                                                   cycle))

        End With
    End Sub

    Private Sub btnReset_Click(sender As Object, e As EventArgs) Handles btnReset.Click
        ' Only the time picker is reset; the date and the shown results stay until the next
        ' calculation.
        dtBirthTime.Value = DateTime.Parse("00:00:00")
    End Sub

    Private Sub btnLoad_Click(sender As Object, e As EventArgs) Handles btnLoad.Click
        RaiseEvent ReadData(Me)
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        ' Saving requires a non-empty name; no other field is checked.
        If txtName.Text = "" Then
            MsgBox("お名前を入力してください。", MsgBoxStyle.OkOnly, "入力確認")
            Exit Sub
        End If

        PutDataFromBoard()
        RaiseEvent SaveData(Me, cPersonOrg, cPersonNew)
    End Sub

    Private Sub UpdateBoard()
        Dim wTime As String
        ' Calculation type 2 uses the birth time; types 0 and 1 force midnight.
        If cmbType.SelectedIndex = 2 Then
            wTime = dtBirthTime.Value.ToString("HH:mm:ss")
        Else
            wTime = "00:00:00"
        End If
        ' Rebuilds dtBirth from its date part and the chosen time, so dtBirth.Value itself carries
        ' the time used, and PutDataFromBoard later reads it from there.
        dtBirth.Value = DateTime.Parse(dtBirth.Value.ToString("yyyy/MM/dd ") + wTime)
        cDalrodor.BirthDay = dtBirth.Value
        ' Type 0 is non-strict and types 1 and 2 are strict; the time is ignored except for type
        ' 2.
        cDalrodor.Strict = cmbType.SelectedIndex <> 0
        cDalrodor.IgnoreTime = Not (cmbType.SelectedIndex = 2)
        cDalrodor.Calc()
        SetValues()
        ' Reset must come before DrawGraph, because DrawGraph only appends to the wp lists.
        ' Without clearing, a second calculation would stack new columns after the old ones and
        ' shift every index.
        Reset()
        DrawGraph()
    End Sub

    Private Sub Reset()
        wpOutVal.Clear()
        wpInVal.Clear()
        wpYear.Clear()
        wpAge.Clear()
        wp9Cycle.Clear()
    End Sub

    Private Sub SetDisplay()
        If bShow Then
            Me.Height = intPanelHeightMax
            btnDisplay.Text = "表示を隠す"
        Else
            Me.Height = intPanelHeightMin
            btnDisplay.Text = "再表示"
        End If
    End Sub

    Private Sub SetValues()
        With cDalrodor
            lblDStarYear.Text = .Kyusei.StarYear
            lblDStarMonth.Text = .Kyusei.StarMonth
            lblDEtoYear.Text = .Eto.EtoYear + "(" + .Eto.ValYear.ToString + ")"
            lblDEtoMonth.Text = .Eto.EtoMonth + "(" + .Eto.ValMonth.ToString + ")"
            lblDEtoDay.Text = .Eto.EtoDay + "(" + .Eto.ValDay.ToString + ")"
            lblDWaveOuter.Text = .WaveOuter.ToString + " (" + clsEto.GetJuniShi(.WaveOuter, True) + ")"
            lblDWaveInner.Text = .WaveInner.ToString + " (" + clsEto.GetJuniShi(.WaveInner, True) + ")"
            lblDMoon.Text = .MoonAge.ToString("#0.000")
            lblDZodiac.Text = .SunZodiac
        End With
    End Sub

    ''' <summary>
    ''' Years before the first listed year use entry 0, and years after entry AGE_RANGE - 1 use that
    ''' entry, so YearList must hold at least AGE_RANGE entries.
    ''' </summary>
    Private Sub SetStep(ByVal pYear As Integer)
        With cDalrodor
            Dim ix As Integer = .YearList.IndexOf(pYear)
            If ix < 0 Then
                If .YearList(0) > pYear Then
                    ix = 0
                ElseIf .YearList(AGE_RANGE - 1) < pYear Then
                    ix = AGE_RANGE - 1
                End If
            ElseIf ix > AGE_RANGE - 1 Then
                ix = AGE_RANGE - 1
            End If
            Dim myCycle As String = clsDalrodor.WP_9_CYCLE(.CycleList(ix)).ToString
            If myCycle = "5" Then myCycle = "_"
            lblStep.Text = String.Format("{0}年のステップ", .YearList(ix))
            lblDStepOuter.Text = .WaveOuterList(ix).X.ToString + " (" + clsEto.GetJuniShi(.WaveOuterList(ix).X, True) + ")"
            lblDStepInner.Text = .WaveInnerList(ix).X.ToString + " (" + clsEto.GetJuniShi(.WaveInnerList(ix).X, True) + ")"
            lblDCycle.Text = myCycle
        End With
    End Sub

    Private Sub DrawGraph()
        ' topY is the outer wave's amplitude in pixels and topY - 20 is the inner wave's. For
        ' example, a 200 px picture gives baseY 100, an outer amplitude of 85 and an inner
        ' amplitude of 65.
        Dim baseY As Integer = picMain.Height / 2
        Dim topY As Integer = baseY - 15
        Dim myPenTH As New Pen(Color.Black, 2)
        Dim myPenTR As New Pen(Color.Black, 1)
        Dim myFont As New Font("MS Gothic", 8)
        Dim fontm As New Font("MS Gothic", 6)

        ' Text row positions relative to baseY, shared by the scale strip and the chart so that
        ' the row titles line up with the values.
        Dim myXY1 As Integer = 5
        Dim myXY2 As Integer = baseY - 50 'year
        Dim myXY3 As Integer = baseY - 12 'age
        Dim myXY4 As Integer = baseY + 3 'c9
        Dim myXY5 As Integer = baseY + 25 'innerstep
        Dim myXY6 As Integer = baseY + 35 'inneryears
        Dim myXY7 As Integer = baseY + 55 'outerstep
        Dim myXY8 As Integer = baseY + 65 'outeryears

        Dim myBufW As Integer

        ' Pixel width of the 32 leading padding columns: 20 * 32 = 640.
        myBufW = WAVE_WIDTH * IMG_BUFFER

        ' Maps the outer wave value to a 0..11 index into WP_STEP_YEAR; for example, WaveOuter 2
        ' gives 0 and WaveOuter 1 gives 11.
        Dim waveIx As Integer = (cDalrodor.WaveOuter + 10) Mod 12
        ' waveAx is the negated step length at that index and moves the start of the drawn wave
        ' back from the birth column.
        Dim waveAx As Integer = -1 * clsDalrodor.WP_STEP_YEAR(waveIx)
        Dim waveAy As Integer
        Dim wavePOut As New List(Of Point)
        Dim fieldOut As Integer

        Dim waveIx1 As Integer = (cDalrodor.WaveInner + 10) Mod 12
        Dim waveAx1 As Integer = -1 * clsDalrodor.WP_STEP_YEAR(waveIx1)
        Dim waveAy1 As Integer
        Dim wavePIn As New List(Of Point)
        Dim fieldIn As Integer

        wpBirthIdx = IMG_BUFFER + AGE_BUFFER

        Dim i As Integer

        ' waveAy sums the step lengths before waveIx, giving the phase fed to wpYearY so that each
        ' wave starts at its own point of the 80-year sine.
        For i = 0 To waveIx - 1
            waveAy += clsDalrodor.WP_STEP_YEAR(i)
        Next

        ' Leading padding covers the years birth - 42 to birth - 11. The loop below adds birth -
        ' 10 to birth - 1, so the values from cDalrodor start at index 42.
        For i = 0 To IMG_BUFFER - 1
            wpOutVal.Add(New Point(0, 0))
            wpYear.Add(cDalrodor.BirthDay.Year + i - AGE_BUFFER - IMG_BUFFER)
            wpAge.Add(i - AGE_BUFFER - IMG_BUFFER)
            wp9Cycle.Add(-9)
        Next

        Dim sflg As Boolean = False
        ' palpha = 10 - step length is the first loop index that gets a wave point; a step length
        ' of 3 starts the wave at index 7, three columns before birth, and palpha at or below 0
        ' starts it at index 0.
        Dim palpha As Integer = AGE_BUFFER + waveAx
        ' Runs from 10 years before birth to age AGE_RANGE. Indices below 10 add pre-birth padding
        ' to every list, index 10 adds only age 0, and later indices add ages 1 to AGE_RANGE;
        ' years, outer values and cycles from birth onward are appended from cDalrodor after the
        ' loop.
        For i = 0 To AGE_RANGE + AGE_BUFFER
            If i = AGE_BUFFER Then
                wpAge.Add(0)
            ElseIf i < AGE_BUFFER Then
                If i - palpha >= 0 Then
                    If sflg = False Then
                        ' The first point sits on baseY so that the filled polygon rises from the
                        ' axis.
                        wavePOut.Add(New Point(myBufW + i * WAVE_WIDTH, baseY))
                        sflg = True
                    End If
                End If
                wpOutVal.Add(New Point(0, 0))
                wpYear.Add(wpYear.Last + 1)
                wpAge.Add(wpAge.Last + 1)
                wp9Cycle.Add(-9)
            Else
                wpAge.Add(wpAge.Last + 1)
            End If
            ' Each point lies at column 32 + i, and at i = palpha the sine argument is exactly
            ' waveAy.
            If sflg = True Then wavePOut.Add(New Point(myBufW + i * WAVE_WIDTH, _
                                                       baseY - (wpYearY(waveAy + i - palpha) * topY)))
        Next
        wpOutVal.AddRange(cDalrodor.WaveOuterList)
        wpYear.AddRange(cDalrodor.YearList)
        wp9Cycle.AddRange(cDalrodor.CycleList)
        ' After the loop i equals AGE_RANGE + 11, so i - 1 is the last loop column; this axis
        ' point closes the polygon.
        wavePOut.Add(New Point(myBufW + (i - 1) * WAVE_WIDTH, baseY))
        For i = 1 To IMG_BUFFER - 1
            wpOutVal.Add(New Point(0, 0))
            wpYear.Add(wpYear.Last + 1)
            wpAge.Add(wpAge.Last + 1)
            wp9Cycle.Add(-9)
        Next

        ' fieldOut is the column of the current age: the current year's column, moved back one if
        ' this year's birthday has not come yet; a year missing from the list gives -1, which is
        ' clamped to 0.
        fieldOut = wpYear.IndexOf(Now.Year)
        If cDalrodor.BirthDay.Month > Now.Month Then
            fieldOut -= 1
        ElseIf cDalrodor.BirthDay.Month = Now.Month Then
            If cDalrodor.BirthDay.Day > Now.Day Then
                fieldOut -= 1
            End If
        End If
        If fieldOut < 0 Then fieldOut = 0

        For i = 0 To waveIx1 - 1
            waveAy1 += clsDalrodor.WP_STEP_YEAR(i)
        Next
        ' The inner pass fills only wpInVal; the years, ages and cycles from the outer pass serve
        ' both waves.
        For i = 0 To IMG_BUFFER - 1
            wpInVal.Add(New Point(0, 0))
        Next
        sflg = False
        palpha = AGE_BUFFER + waveAx1
        For i = 0 To AGE_RANGE + AGE_BUFFER
            If i < AGE_BUFFER Then
                If i - palpha >= 0 Then
                    If sflg = False Then
                        wavePIn.Add(New Point(myBufW + i * WAVE_WIDTH, baseY))
                        sflg = True
                    End If
                End If
                wpInVal.Add(New Point(0, 0))
            End If
            ' The inner wave uses its own phase and offset and an amplitude 20 px smaller, so both
            ' waves stay visible where they overlap.
            If sflg = True Then wavePIn.Add(New Point(myBufW + i * WAVE_WIDTH, _
                                                      baseY - (wpYearY(waveAy1 + i - palpha) * (topY - 20))))
        Next

        wpInVal.AddRange(cDalrodor.WaveInnerList)

        wavePIn.Add(New Point(myBufW + (i - 1) * WAVE_WIDTH, baseY))
        For i = 1 To IMG_BUFFER - 1
            wpInVal.Add(New Point(0, 0))
        Next

        'Make Scale
        picScale.Image = New Bitmap(picScale.Width, picScale.Height)
        Dim gS As Graphics = Graphics.FromImage(picScale.Image)
        With gS
            .FillRectangle(Brushes.White, New Rectangle(0, 0, picScale.Width, picScale.Height))
            .DrawLine(myPenTH, 0, baseY, picScale.Size.Width, baseY)
            .DrawString("　　西暦", myFont, Brushes.Black, myXY1, myXY2)
            .DrawString("　　年齢", myFont, Brushes.Black, myXY1, myXY3)
            .DrawString("単年度運", myFont, Brushes.Black, myXY1, myXY4)
            .DrawString("　　内面", myFont, Brushes.DarkGreen, myXY1, myXY5)
            .DrawString("　　　年数", fontm, Brushes.DarkGreen, myXY1, myXY6)
            .DrawString("　　外面", myFont, Brushes.DarkBlue, myXY1, myXY7)
            .DrawString("　　　年数", fontm, Brushes.DarkBlue, myXY1, myXY8)
        End With
        picScale.Refresh()

        'Make Graph
        picMain.Image = New Bitmap(WAVE_WIDTH * IMG_RANGE, picMain.Height - 4)
        Dim g As Graphics = Graphics.FromImage(picMain.Image)
        With g
            .FillRectangle(Brushes.White, New Rectangle(0, 0, picMain.Width * 2, picMain.Height))

            'Fill Wave
            Dim myB As New SolidBrush(Color.FromArgb(120, Color.LightSkyBlue))
            .FillPolygon(myB, wavePOut.ToArray, FillMode.Winding)
            .DrawLines(Pens.Black, wavePOut.ToArray)
            Dim myC As New SolidBrush(Color.FromArgb(120, Color.LightGreen))
            .FillPolygon(myC, wavePIn.ToArray, FillMode.Winding)
            .DrawLines(Pens.Black, wavePIn.ToArray)

            ' Thick zero line across loop indices 1 to AGE_RANGE + 10 of the padded columns.
            .DrawLine(myPenTH, myBufW + WAVE_WIDTH, baseY, myBufW + (AGE_RANGE + AGE_BUFFER) * WAVE_WIDTH, baseY)

            'Draw Frame
            Dim myPen As Pen
            Dim wpix As Integer
            ' Skips the first and last points, which sit on the axis. Point k maps to list index k
            ' + 41 + waveAx, because the first real point shares loop index palpha = 10 + waveAx
            ' with the axis start point; for example, waveAx -3 makes point 1 index 39, three
            ' years before birth.
            For i = 1 To wavePOut.Count - 2
                wpix = i + IMG_BUFFER + AGE_BUFFER + waveAx - 1
                ' A thick bar marks columns whose outer step count Y is 1, the first year of a
                ' step as the tooltip numbers it.
                If wpOutVal(wpix).Y = 1 Then
                    myPen = myPenTH
                Else
                    myPen = myPenTR
                End If
                .DrawLine(myPen, wavePOut(i).X, baseY, wavePOut(i).X, wavePOut(i).Y)
                ' Labels are drawn only for ages 0 to AGE_RANGE, which also keeps the -9 padding
                ' cycles from being used as an index into WP_9_CYCLE.
                If wpAge(wpix) >= 0 And wpAge(wpix) <= AGE_RANGE Then
                    ' Year labels alternate between two heights on odd and even points so that
                    ' neighbouring four-digit years do not overlap.
                    .DrawString(wpYear(wpix).ToString, myFont, Brushes.Black, wavePOut(i).X - 2, myXY2 + (i Mod 2) * 10)
                    .DrawString(wpAge(wpix).ToString.PadLeft(3), myFont, Brushes.Black, wavePOut(i).X, myXY3)
                    ' Step values stop one column before the age labels do, at age AGE_RANGE - 1.
                    If wpAge(wpix) < AGE_RANGE Then
                        If clsDalrodor.WP_9_CYCLE(wp9Cycle(wpix)) <> 5 Then _
                            .DrawString(clsDalrodor.WP_9_CYCLE(wp9Cycle(wpix)).ToString, myFont, Brushes.Black, wavePOut(i).X + 6, myXY4)
                        .DrawString(wpInVal(wpix).X.ToString, myFont, Brushes.DarkGreen, wavePOut(i).X + 4, myXY5)
                        .DrawString(wpInVal(wpix).Y.ToString, fontm, Brushes.DarkGreen, wavePOut(i).X + 8, myXY6)
                        .DrawString(wpOutVal(wpix).X.ToString, myFont, Brushes.DarkBlue, wavePOut(i).X + 4, myXY7)
                        .DrawString(wpOutVal(wpix).Y.ToString, fontm, Brushes.DarkBlue, wavePOut(i).X + 8, myXY8)
                    End If
                End If
            Next
            ' Inner bars use the inner wave's own offset waveAx1 to map points to list indices.
            For i = 1 To wavePIn.Count - 2
                wpix = i + IMG_BUFFER + AGE_BUFFER + waveAx1 - 1
                If wpInVal(wpix).Y = 1 Then
                    myPen = myPenTH
                Else
                    myPen = myPenTR
                End If
                .DrawLine(myPen, wavePIn(i).X, baseY, wavePIn(i).X, wavePIn(i).Y)
            Next
            ' A red marker at the current-age column, above the age row.
            .FillPie(Brushes.Red, _
                     New Rectangle(New Point(fieldOut * WAVE_WIDTH + 2, myXY3 - 15), New Size(14, 14)), _
                     0, 360)
        End With
        picMain.Refresh()
        ' The thumbnail shows the same bitmap as the main chart.
        picAll.Image = picMain.Image
        ' Forces a scroll to the current age's year regardless of the sync checkbox.
        SetGraph(wpYear(fieldOut), 0, True)
    End Sub

    ''' <summary>
    ''' A sine with an 80-year period: 0 at multiples of 40, a peak of 1 at 20 and a trough of -1 at
    ''' 60.
    ''' </summary>
    Private Function wpYearY(ByVal pYear As Integer) As Double
        Return Math.Sin(Math.PI / 40 * (pYear Mod 80))
    End Function

    Private Sub DrawGraphCycle(ByVal pYear As Integer)
        Dim myFont As New Font("MS Gothic", 9)
        Dim baseY As Integer = picYear.Height / 2
        Dim topY As Integer = 20
        ' rngY is 20 * 3.5 = 70 px, the full height of the reference arcs; the bars use half of
        ' it.
        Dim rngY As Integer = topY * 3.5
        Dim posX As Integer = 2
        Dim baseX As Integer = 50
        Dim baseSY As Integer = baseY - 24
        Dim baseNY As Integer = baseY - 12
        Dim baseAY As Integer = baseY + 5

        'Make Graph
        picYear.Image = New Bitmap(picYear.Size.Width, picYear.Size.Height)
        Dim g As Graphics = Graphics.FromImage(picYear.Image)
        With g
            .FillRectangle(Brushes.White, New Rectangle(0, 0, picYear.Width, picYear.Height))
            .DrawLine(Pens.Black, 0, baseY, picYear.Width, baseY)

            ' An upper half-ellipse across columns 0 to 4 and a lower one across columns 5 to 9
            ' together draw one wave cycle over the ten 20 px bars.
            .DrawArc(Pens.Black, New Rectangle(baseX, baseY - CInt(rngY / 2), topY * 4, rngY), 180, 180)
            .DrawArc(Pens.Black, New Rectangle(baseX + topY * 5, baseY - CInt(rngY / 2), topY * 4, rngY), 0, 180)
            For i As Integer = 0 To 9
                .DrawLine(Pens.Black, baseX + topY * i, baseY, baseX + topY * i, baseY - CInt(CycleY(i) * rngY / 2))
                ' Base labels skip column 4 and column 9, where the bars have zero height.
                If i < 9 And i <> 4 Then .DrawString(clsDalrodor.WP_9_BASE(i).ToString, myFont, Brushes.Black, baseX + topY * i + 5, baseAY)
            Next
            .DrawString("  生年", myFont, Brushes.Black, posX, baseSY)
            For i As Integer = 0 To 8
                ' Rotates the cycle so that column 4, where the wave crosses the axis, shows the
                ' birth year's own value: at i = 4 the index is (c + 9) Mod 9 = c. This needs
                ' DrawGraph to have filled wp9Cycle first.
                Dim col As Integer = (wp9Cycle(wpBirthIdx) + i + 5) Mod 9
                If clsDalrodor.WP_9_CYCLE(col) <> 5 Then _
                    .DrawString(clsDalrodor.WP_9_CYCLE(col).ToString, myFont, Brushes.Black, baseX + topY * i + 5, baseSY)
            Next

            Dim pYearIdx As Integer = wpYear.IndexOf(pYear)
            ' The selected-year row appears only for listed years whose age lies between 0 and
            ' AGE_RANGE.
            If pYearIdx > -1 AndAlso (wpAge(pYearIdx) >= 0 And wpAge(pYearIdx) <= AGE_RANGE) Then
                .DrawString(String.Format("{0,4}歳", wpAge(pYearIdx)), myFont, Brushes.Black, posX, baseNY)
                For i As Integer = 0 To 8
                    Dim col As Integer = (wp9Cycle(pYearIdx) + i + 5) Mod 9
                    If clsDalrodor.WP_9_CYCLE(col) <> 5 Then _
                        .DrawString(clsDalrodor.WP_9_CYCLE(col).ToString, myFont, Brushes.Black, baseX + topY * i + 5, baseNY)
                Next
                .DrawString(String.Format("{0,4}年", wpYear(pYearIdx)), myFont, Brushes.Black, posX, baseNY + 15)
            End If
        End With
        picYear.Refresh()
    End Sub

    ''' <summary>
    ''' Bar heights for the diagram columns: 1, 2 and 3 give sin 60°, sin 90° and sin 120° (about
    ''' 0.87, 1 and 0.87) above the axis, 6, 7 and 8 give the same values below it, and 0, 4, 5 and
    ''' 9 give zero.
    ''' </summary>
    Private Function CycleY(ByVal pCycle As Integer) As Double
        Dim num As Integer
        If pCycle > 0 And pCycle < 4 Then
            num = pCycle
            Return Math.Sin(Math.PI / 6 * (num + 1))
        ElseIf pCycle > 5 And pCycle < 9 Then
            num = pCycle - 5
            Return Math.Sin(Math.PI / 6 * (num + 1)) * -1
        Else
            Return 0
        End If
    End Function

    Private Function ConvPosToYear(ByVal pPos As Integer, Optional ByRef pShift As Integer = Nothing) As Integer
        ' Takes the column under pPos minus one, so positions in the first two columns clamp to 0.
        ' With WAVE_WIDTH 20, position 500 gives index 24 and shift 0; position 5 clamps to 0 with
        ' shift -15.
        Dim tIdx As Integer = Math.Floor(pPos / WAVE_WIDTH) - 1
        If tIdx < 0 Then tIdx = 0
        ' The returned year is 16 columns to the right of that index, since wpYear holds
        ' consecutive years.
        Dim myRet As Integer = wpYear(tIdx) + (IMG_BUFFER / 2)

        ' The pixel offset of pPos from the start of column tIdx + 1, kept so that SetGraph can
        ' reproduce the exact position.
        pShift = pPos - ((tIdx + 1) * WAVE_WIDTH)

        Return myRet
    End Function

    ''' <summary>
    ''' Reverses ConvPosToYear's index by subtracting the same 16 columns, clamped to 0 before
    ''' wpYear(16) and to the last index past the end. For example, wpYear(40) gives 24, and
    ''' SetGraph turns that into (24 + 1) * 20 + 0 + 1 = 501, one pixel past the 500 that produced
    ''' it.
    ''' </summary>
    Private Function ConvYearToIndex(ByVal pYear As Integer) As Integer
        Dim tIdxBegin As Integer = IMG_BUFFER / 2
        Dim tIdxEnd As Integer = IMG_BUFFER + AGE_BUFFER + AGE_RANGE + (IMG_BUFFER / 2) + 1
        Dim myRet As Integer = wpYear.IndexOf(pYear) - (IMG_BUFFER / 2)

        If pYear < wpYear(tIdxBegin) Then
            myRet = 0
        ElseIf pYear > wpYear(tIdxEnd) Then
            myRet = tIdxEnd - (IMG_BUFFER / 2)
        End If

        Return myRet
    End Function

    Private Sub MoveFrame(ByVal pPos As Integer)
        ' Scales the scroll position by picAll's width relative to picMain's; for example, with
        ' picAll at 400 px and picMain at 1600 px, position 800 moves the frame 200 px.
        Dim myDist As Integer = ((picAll.Width * pPos) / picMain.Width)
        pnlFrame.Left = intFrameX + myDist
        picLineAL.Left = intLineAX - 18 + myDist
        picLineAC.Left = intLineAX + myDist
        ' The side markers stay 18 px to either side of the centre marker.
        picLineAR.Left = intLineAX + 18 + myDist
    End Sub

    Public Sub SetGraph(ByVal pYear As Integer, ByVal pShift As Integer, Optional ByVal pForce As Boolean = False)
        If Not cDalrodor.Available Then Exit Sub
        ' Unforced calls are ignored unless this board's sync box is checked.
        If Not chkSync.Checked And Not pForce Then Exit Sub
        Dim ix As Integer = ConvYearToIndex(pYear)
        Dim wkx As Integer = ((ix + 1) * WAVE_WIDTH) + pShift + 1
        ' After setting the scroll position, this method calls MoveFrame and the redraws itself.
        pnlGrpMain.AutoScrollPosition = New Point(wkx, 0)
        MoveFrame(wkx)
        DrawGraphCycle(pYear)
        SetStep(pYear)
    End Sub

    Public Sub SetDataToBoard(ByVal pPerson As clsPerson)
        cPersonOrg = pPerson
        With cPersonOrg
            txtName.Text = .Name
            ' The type must be set before UpdateBoard, which reads SelectedIndex to decide how to
            ' handle the time.
            cmbType.SelectedIndex = .Type
            dtBirth.Value = .BirthDay
            dtBirthTime.Value = .BirthDay
        End With
        ' cPersonNew starts from cPersonOrg.Clone, and PutDataFromBoard fills it before SaveData
        ' is raised.
        cPersonNew = cPersonOrg.Clone

        UpdateBoard()

    End Sub

    Public Sub PutDataFromBoard()
        With cPersonNew
            .Name = txtName.Text
            .Type = cmbType.SelectedIndex
            ' dtBirth.Value holds the birth time only after UpdateBoard has merged it in for type
            ' 2; the time picker itself is not read here.
            .BirthDay = dtBirth.Value
        End With
    End Sub

End Class
