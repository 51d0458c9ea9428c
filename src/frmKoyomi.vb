''' <summary>
''' Shows a grid of per-day calendar data (sun longitude and zodiac, solar term, date, weekday, a
''' derived key, Kyusei and Eto values for year, month and day, and moon zodiac and age) for the
''' month chosen in the year and month controls. The year trackbar and year text box mirror each
''' other, and GetDate reads the text box and month combo back as the first of the month.
''' SetCalender rebuilds the grid after SetDate, the Exec, Prev and Next buttons, and type changes.
''' The type combo sets the strict flag passed to each day's calculation. SetDate can preset the
''' date and mode before the form loads, and bSet then stops Load from resetting them to today.
''' </summary>
Public Class frmKoyomi
    Private bSet As Boolean = False
    Private bStrict As Boolean = False
    Private cSettings As clsSettings

    ''' <summary>
    ''' ChangeControls must run first so GetDate, called inside SetCalender, reads pDate's year and
    ''' month. Changing cmbType.SelectedIndex raises cmbType_SelectedIndexChanged, which also calls
    ''' SetCalender, so the grid may be rebuilt twice.
    ''' </summary>
    Public Sub SetDate(ByVal pDate As Date, Optional ByVal pStrict As Boolean = False)
        ChangeControls(pDate)
        bStrict = pStrict

        If bStrict Then
            cmbType.SelectedIndex = 1
        Else
            cmbType.SelectedIndex = 0
        End If


        SetCalender()
        bSet = True
    End Sub

    ''' <summary>
    ''' Setting tbrYear.Value raises its ValueChanged handler, which copies the year into txtYear,
    ''' the text GetDate reads. DateAdd clamps overflowing days, for example Jan 31 plus one month
    ''' gives the last day of February.
    ''' </summary>
    Private Sub ChangeControls(ByVal pDate As Date, Optional ByVal pAdd As Integer = 0)
        Dim dtm As Date = DateAdd(DateInterval.Month, pAdd, pDate)

        tbrYear.Value = dtm.Year
        cmbMonth.Text = dtm.Month.ToString("00")
    End Sub

    Private Sub frmKoyomi_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        cSettings = clsSettings.GetInstance()

        SetDispSize()

        If Not bSet Then
            ' Defaults apply only when SetDate has not already set the controls.
            grdDayInfo.RowCount = 31
            tbrYear.Value = Now.Year
            cmbMonth.Text = Now.Month.ToString("00")
            cmbType.SelectedIndex = 0
        End If

    End Sub

    Private Sub tbrYear_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbrYear.ValueChanged
        txtYear.Text = tbrYear.Value.ToString()
    End Sub

    ''' <summary>
    ''' Non-numeric or out-of-range text reverts to the trackbar value, so the text stays
    ''' convertible by GetDate's CInt.
    ''' </summary>
    Private Sub txtYear_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtYear.Validated
        Dim iYear As Integer
        If Integer.TryParse(txtYear.Text, iYear) AndAlso iYear >= tbrYear.Minimum AndAlso iYear <= tbrYear.Maximum Then
            tbrYear.Value = iYear
        Else
            txtYear.Text = tbrYear.Value.ToString()
        End If
    End Sub

    Private Sub btnExec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExec.Click
        SetCalender()
    End Sub

    Private Sub btnPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrev.Click
        ChangeControls(GetDate(), -1)
        SetCalender()
    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        ChangeControls(GetDate(), 1)
        SetCalender()
    End Sub

    Private Sub cmbType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbType.SelectedIndexChanged
        ' Index 1 means strict mode, the same mapping SetDate uses.
        bStrict = cmbType.SelectedIndex = 1
        SetCalender()
    End Sub

    Private Function GetDate() As Date
        Return DateSerial(CInt(txtYear.Text), CInt(cmbMonth.Text), 1)
    End Function

    Private Sub SetCalender()
        Dim dtm As Date = GetDate()
        ' The day before the first of next month is the month's last day, for example 1 Mar 2024
        ' minus one day gives 29.
        Dim iMaxDay As Integer = DateAdd(DateInterval.Day, -1, DateAdd(DateInterval.Month, 1, dtm)).Day
        Dim cDat As New clsDateInfo

        ' Built once for the year and shared by every day's calculation in the loop.
        Dim cDay As New clsDayKyusei(dtm.Year)

        grdDayInfo.Rows.Clear()

        For ix As Integer = 1 To iMaxDay
            ' Starting at day 1 and stepping at most iMaxDay days keeps dtm inside the month. A
            ' mismatch with the combo adds an empty row instead.
            If dtm.Month <> CInt(cmbMonth.Text) Then
                grdDayInfo.Rows.Add()
            Else
                With cDat
                    .TargetDate = dtm
                    .Strict = bStrict
                    .IgnoreTime = True

                    .SetDayKyusei(cDay)

                    .Calc()
                    ' The product is folded into 1 to 12. For example 5 times 7 is 35, and 35 mod
                    ' 12 gives 11, while 24 mod 12 gives 0, which becomes 12.
                    Dim iKey As Integer = (.Kyusei.ValStarYear * .Kyusei.ValStarMonth) Mod 12
                    If iKey = 0 Then
                        iKey = 12
                    End If

                    ' These 18 values must follow the grid's column order, which SetDispSize also
                    ' sizes with 18 widths.
                    grdDayInfo.Rows.Add(.Longitude.SunLongitude.ToString("##0.000"), _
                                        .Longitude.SunZodiacName, _
                                        .Longitude.SekkiName, _
                                        dtm.Year.ToString(), _
                                        dtm.Month.ToString(), _
                                        dtm.Day.ToString(), _
                                        dtm.ToString("ddd"), _
                                        iKey.ToString(), _
                                        .Kyusei.StarYear, _
                                        .Kyusei.StarMonth, _
                                        .Kyusei.StarDay, _
                                        .Eto.EtoYear, _
                                        .Eto.EtoMonth, _
                                        .Eto.EtoDay, _
                                        .Longitude.MoonZodiacName, _
                                        .Longitude.MoonAge.ToString("#0.0"), _
                                        .Longitude.MoonAgeQuarter.ToString(), _
                                        .Longitude.MoonAgeFull.ToString())
                End With
            End If
            dtm = DateAdd(DateInterval.Day, 1, dtm)
        Next
    End Sub

    Private Sub SetDispSize()
        Dim iWidth() As Integer
        Dim iHeight As Integer

        ' Zoom 1 uses a 12-point font, roughly 1.5 times wider columns and 24-pixel rows.
        If cSettings.Zoom = 1 Then
            Me.Font = New Font(Me.Font.FontFamily, 12)
            iWidth = iWidthLarge
            iHeight = iHeightLarge
            Me.Height = 894
        Else
            Me.Font = New Font(Me.Font.FontFamily, 9)
            iWidth = iWidthNormal
            iHeight = iHeightNormal
            Me.Height = 618
        End If

        With grdDayInfo
            ' Widths are indexed by column, so the grid must have no more columns than the 18
            ' array entries.
            For ix As Integer = 0 To .ColumnCount - 1
                .Columns(ix).Width = iWidth(ix)
            Next
            .RowTemplate.Height = iHeight
        End With
    End Sub

    Private iWidthNormal() As Integer = New Integer() {72, 60, 72, 40, 30, 30, 30, 72, 60, 60, 60, 47, 47, 47, 47, 34, 34, 34}
    Private iWidthLarge() As Integer = New Integer() {108, 90, 108, 60, 45, 45, 45, 108, 90, 90, 90, 71, 71, 71, 71, 50, 50, 50}
    Private iHeightNormal As Integer = 16
    Private iHeightLarge As Integer = 24
End Class
