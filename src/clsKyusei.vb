''' <summary>
''' Derives the year, month and day nine-star numbers (1 to 9) for a date. Calc first runs
''' GetSekkiDate, which turns the calendar date into a sekki year and month. In Strict mode it uses
''' the SekkiNum of a clsDateLongitude; otherwise it uses a table of fixed day-of-month thresholds.
''' Calc then applies modular formulas for the year and month stars and asks a clsDayKyusei for the
''' day star. TargetDate, or SetLongitude, must come before SetDayKyusei, which compares years, and
''' all must come before Calc; the getters return 0 or "？" until Calc has run. clsDayKyusei builds
''' one year of segment start dates around the sun angles 90 and 270 and counts days from the latest
''' start.
''' </summary>
Public Class clsKyusei
    Private NS_STAR() As String = New String() {"一白水星", "二黒土星", "三碧木星", "四緑木星", "五黄土星", "六白金星", "七赤金星", "八白土星", "九紫火星"}
    ''' <summary>
    ''' Indexed by calendar month minus 1: in non-strict mode, days before this day of the month
    ''' belong to the previous sekki month.
    ''' </summary>
    Private Shared NS_D_START() As Integer = New Integer() {6, 4, 6, 5, 6, 6, 8, 8, 8, 9, 8, 8}

    Private bSet As Boolean = False
    Private bStrict As Boolean = False
    Private bIgnoreTime As Boolean = True
    Private dtDate As Date = Now
    Private intYear As Integer = 0
    Private intMonth As Integer = 0
    Private intDay As Integer = 0
    Private intStarYear As Integer = 0
    Private intStarMonth As Integer = 0
    Private intStarDay As Integer = 0
    Private cLong As clsDateLongitude
    Private cDayKyusei As clsDayKyusei

    Public ReadOnly Property Available() As Boolean
        Get
            Return bSet
        End Get
    End Property
    Public Property Strict() As Boolean
        Get
            Return bStrict
        End Get
        Set(ByVal value As Boolean)
            bStrict = value
        End Set
    End Property
    Public Property IgnoreTime() As Boolean
        Get
            Return bIgnoreTime
        End Get
        Set(ByVal value As Boolean)
            bIgnoreTime = value
        End Set
    End Property
    Public Property TargetDate() As Date
        Get
            Return dtDate
        End Get
        Set(ByVal value As Date)
            dtDate = value
        End Set
    End Property

    Public ReadOnly Property SekkiYear() As Integer
        Get
            If (bSet) Then
                Return intYear
            Else
                Return 0
            End If
        End Get
    End Property
    Public ReadOnly Property SekkiMonth() As Integer
        Get
            If (bSet) Then
                Return intMonth
            Else
                Return 0
            End If
        End Get
    End Property
    Public ReadOnly Property SekkiDay() As Integer
        Get
            If (bSet) Then
                Return intDay
            Else
                Return 0
            End If
        End Get
    End Property
    Public ReadOnly Property ValStarYear() As Integer
        Get
            If (bSet) Then
                Return intStarYear
            Else
                Return 0
            End If
        End Get
    End Property
    Public ReadOnly Property ValStarMonth() As Integer
        Get
            If (bSet) Then
                Return intStarMonth
            Else
                Return 0
            End If
        End Get
    End Property
    Public ReadOnly Property ValStarDay() As Integer
        Get
            If (bSet) Then
                Return intStarDay
            Else
                Return 0
            End If
        End Get
    End Property
    Public ReadOnly Property StarYear() As String
        Get
            If (bSet) Then
                Return NS_STAR(intStarYear - 1)
            Else
                Return "？"
            End If
        End Get
    End Property
    Public ReadOnly Property StarMonth() As String
        Get
            If (bSet) Then
                Return NS_STAR(intStarMonth - 1)
            Else
                Return "？"
            End If
        End Get
    End Property
    Public ReadOnly Property StarDay() As String
        Get
            If (bSet) AndAlso intStarDay > 0 Then
                Return NS_STAR(intStarDay - 1)
            Else
                Return "？"
            End If
        End Get
    End Property

    Public Sub New()
        Reset()
    End Sub
    Public Sub Reset()
        bSet = False
        bStrict = False
        bIgnoreTime = True
        dtDate = Now
        intYear = 0
        intMonth = 0
        intDay = 0
        intStarYear = 0
        intStarMonth = 0
        intStarDay = 0
    End Sub
    ''' <summary>
    ''' Adopts an already built longitude object, taking over its date and IgnoreTime. While that
    ''' object reports Available, strict mode reuses its SekkiNum without recalculating it.
    ''' </summary>
    Public Sub SetLongitude(ByVal pLong As clsDateLongitude)
        cLong = pLong
        dtDate = cLong.TargetDate
        bIgnoreTime = cLong.IgnoreTime
    End Sub
    ''' <summary>
    ''' A supplied table is kept only when its year matches TargetDate; otherwise, including
    ''' Nothing, a new one is built for that year, so TargetDate must be set first.
    ''' </summary>
    Public Sub SetDayKyusei(Optional ByVal pDayKyusei As clsDayKyusei = Nothing)
        If Not (IsNothing(pDayKyusei)) AndAlso (pDayKyusei.Year = dtDate.Year) Then
            cDayKyusei = pDayKyusei
        Else
            cDayKyusei = New clsDayKyusei(dtDate.Year)
        End If
    End Sub
    Public Sub Calc()
        GetSekkiDate()
        ' Steps down one star per year over a 9-year period: year 2024 gives 2022 Mod 9 = 6, so
        ' the star is 3. The result stays within 1 to 9 only while intYear is at least 2, because
        ' Mod keeps the sign of a negative operand.
        intStarYear = 9 - ((intYear - 2) Mod 9)
        ' Steps down one star per sekki month from a running month count. GetSekkiDate always
        ' lowers the year for month 1, and 12 months equal 3 Mod 9, so adding 8 gives the same
        ' star as the unlowered year with 5. For example, 2024 month 3 gives 24296 Mod 9 = 5, so
        ' the star is 4.
        intStarMonth = 9 - ((intYear * 12 + intMonth + CInt(IIf(intMonth = 1, 8, 5))) Mod 9)
        ' Without SetDayKyusei the day star stays 0, and StarDay shows "？".
        If (IsNothing(cDayKyusei)) Then
            intStarDay = 0
        Else
            intStarDay = cDayKyusei.ValStarDay(dtDate.Month, dtDate.Day)
        End If
        bSet = True
    End Sub
    ''' <summary>
    ''' Sets intYear and intMonth to the sekki year and month; intDay always keeps the calendar day.
    ''' </summary>
    Private Sub GetSekkiDate()
        Dim intSekkiYear As Integer = dtDate.Year
        Dim intSekkiMonth As Integer = dtDate.Month
        Dim intSekkiDay As Integer = dtDate.Day

        ' The longitude object is created on first use and calculated only if not already
        ' Available, so one supplied through SetLongitude keeps its own date.
        If (bStrict) Then
            If (IsNothing(cLong)) Then
                cLong = New clsDateLongitude
            End If
            With cLong
                If (.Available = False) Then
                    .TargetDate = dtDate
                    .IgnoreTime = bIgnoreTime
                    .Calc()
                End If
                ' SekkiNum values map to months in pairs. 19 and 20 always give month 1 of the
                ' previous year. 17 and 18 lower the year only in a January date, so December
                ' stays month 12 of the same year. Values outside 0 to 23 leave the calendar month
                ' unchanged.
                Select Case .SekkiNum
                    Case 0, 23
                        intSekkiMonth = 3
                    Case 1, 2
                        intSekkiMonth = 4
                    Case 3, 4
                        intSekkiMonth = 5
                    Case 5, 6
                        intSekkiMonth = 6
                    Case 7, 8
                        intSekkiMonth = 7
                    Case 9, 10
                        intSekkiMonth = 8
                    Case 11, 12
                        intSekkiMonth = 9
                    Case 13, 14
                        intSekkiMonth = 10
                    Case 15, 16
                        intSekkiMonth = 11
                    Case 17, 18
                        If (intSekkiMonth = 1) Then intSekkiYear = intSekkiYear - 1
                        intSekkiMonth = 12
                    Case 19, 20
                        intSekkiYear = intSekkiYear - 1
                        intSekkiMonth = 1
                    Case 21, 22
                        intSekkiMonth = 2
                End Select
            End With
        Else
            ' For example, 3 February 2021 is below threshold 4, so it becomes month 1 of 2020. In
            ' leap year 2024 the threshold becomes 5, so 4 February becomes month 1 of 2023.
            Dim intSekkiDate As Integer = NS_D_START(intSekkiMonth - 1)

            ' 2月の場合、閏年を計算して日付を計算
            If (intSekkiMonth = 2) Then
                intSekkiDate = intSekkiDate + CInt(IIf(Date.IsLeapYear(intSekkiYear), 1, 0))
            End If

            ' 立春前は1ヶ月前に設定
            If (intSekkiDay < intSekkiDate) Then intSekkiMonth = intSekkiMonth - 1

            ' 年末または年始の場合、年調整
            If (intSekkiMonth < 2) Then
                If (intSekkiMonth = 0) Then intSekkiMonth = 12
                intSekkiYear = intSekkiYear - 1
            End If
        End If
        intYear = intSekkiYear
        intMonth = intSekkiMonth
        intDay = intSekkiDay
    End Sub
End Class

''' <summary>
''' For one year, holds segment starts from the previous year's 90-degree start up to this year's
''' 270-degree start; ValStarDay counts days from the latest start that is not after a date.
''' </summary>
Public Class clsDayKyusei
    Private Enum enmDayType
        None = 0
        Youton
        YouInUruu
        Inton
        InYouUruu
    End Enum
    ''' <summary>
    ''' DayEto is clsEto.ValDay for Day; a DayType of None marks a leap segment that does not occur.
    ''' </summary>
    Private Structure stDayInfo
        Dim Day As Date
        Dim DayEto As Integer
        Dim DayType As enmDayType
    End Structure
    Private intYear As Integer
    Private sIntonLast As stDayInfo
    Private sInYouUruuLast As stDayInfo
    Private sYoutonLast As stDayInfo
    Private sYouInUruu As stDayInfo
    Private sInton As stDayInfo
    Private sInYouUruu As stDayInfo
    Private sYouton As stDayInfo

    Public ReadOnly Property Year() As Integer
        Get
            Return intYear
        End Get
    End Property

    Public Sub New(ByVal pYear As Integer)
        intYear = pYear
        Init()
    End Sub
    ''' <summary>
    ''' The four main starts are computed first because the leap checks compare consecutive starts
    ''' in date order: previous 90, previous 270, current 90, current 270. A leap segment exists
    ''' only when a gap exceeds 180 days, and it begins 30 days before the following start.
    ''' </summary>
    Public Sub Init()
        sIntonLast = GetStartDate(GetDateInfoByAngle(intYear - 1, 90), enmDayType.Inton)
        sYoutonLast = GetStartDate(GetDateInfoByAngle(intYear - 1, 270), enmDayType.Youton)
        sInton = GetStartDate(GetDateInfoByAngle(intYear, 90), enmDayType.Inton)
        sYouton = GetStartDate(GetDateInfoByAngle(intYear, 270), enmDayType.Youton)

        ' 陰遁以降からの陰陽閏が発生した場合
        If (DateDiff(DateInterval.Day, sIntonLast.Day, sYoutonLast.Day) > 180) Then
            sInYouUruuLast = GetDateInfoByDate(sYoutonLast.Day, -30)
            sInYouUruuLast.DayType = enmDayType.InYouUruu
        Else
            sInYouUruuLast.DayType = enmDayType.None
        End If

        ' 陽遁以降からの陽陰閏が発生した場合
        If (DateDiff(DateInterval.Day, sYoutonLast.Day, sInton.Day) > 180) Then
            sYouInUruu = GetDateInfoByDate(sInton.Day, -30)
            sYouInUruu.DayType = enmDayType.YouInUruu
        Else
            sYouInUruu.DayType = enmDayType.None
        End If

        ' 陰遁以降からの陰陽閏が発生した場合
        If (DateDiff(DateInterval.Day, sInton.Day, sYouton.Day) > 180) Then
            sInYouUruu = GetDateInfoByDate(sYouton.Day, -30)
            sInYouUruu.DayType = enmDayType.InYouUruu
        Else
            sInYouUruu.DayType = enmDayType.None
        End If
    End Sub
    ''' <summary>
    ''' Shifts the base date back by DayEto days or forward by 60 minus DayEto days, whichever is
    ''' shorter, with ties going back, then adds one more day. DayEto 10 gives a shift of -9 days,
    ''' and DayEto 45 gives +16. DayEto is recomputed for the new date.
    ''' </summary>
    Private Function GetStartDate(ByVal pBaseDate As stDayInfo, ByVal pType As enmDayType) As stDayInfo
        Dim intShiftDays As Integer = 0
        Dim intBackDays As Integer = pBaseDate.DayEto * -1
        Dim intForwardDays As Integer = 60 - pBaseDate.DayEto

        If (intBackDays + intForwardDays >= 0) Then
            intShiftDays = intBackDays
        Else
            intShiftDays = intForwardDays
        End If

        Dim sStartDate As stDayInfo = GetDateInfoByDate(pBaseDate.Day, intShiftDays + 1)
        sStartDate.DayType = pType

        Return sStartDate
    End Function
    ''' <summary>
    ''' Takes the date LongMCmp returns for the sun at pAngle, searching from 1 January of pYear,
    ''' and keeps only the calendar date so later DateDiff counts are whole days.
    ''' </summary>
    Private Function GetDateInfoByAngle(ByVal pYear As Integer, ByVal pAngle As Integer) As stDayInfo
        Dim dtStart As Date = DateSerial(pYear, 1, 1)
        Dim cLong As New clsDateLongitude
        Dim cEto As New clsEto

        Dim sInfo As stDayInfo

        sInfo.Day = CType(cLong.LongMCmp("SUN", dtStart, pAngle).ToString("yyyy/MM/dd"), Date)
        cEto.TargetDate = sInfo.Day
        cEto.Calc()
        sInfo.DayEto = cEto.ValDay
        sInfo.DayType = enmDayType.None

        Return sInfo
    End Function
    Private Function GetDateInfoByDate(ByVal pDate As Date, ByVal pAdd As Integer) As stDayInfo
        Dim cEto As New clsEto

        Dim sInfo As stDayInfo
        sInfo.Day = DateAdd(DateInterval.Day, pAdd, pDate)
        cEto.TargetDate = sInfo.Day
        cEto.Calc()
        sInfo.DayEto = cEto.ValDay
        sInfo.DayType = enmDayType.None

        Return sInfo
    End Function
    ''' <summary>
    ''' The date is always built in this table's year. Starts are tested from latest to earliest, so
    ''' the first one not after the date is used; between the 90 and 270 starts, and between the 270
    ''' and next 90 starts, a leap segment takes over once reached. intDiff is 0 on the start day
    ''' itself.
    ''' </summary>
    Public Function ValStarDay(ByVal pMonth As Integer, ByVal pDay As Integer) As Integer
        Dim dtTarget As Date = DateSerial(intYear, pMonth, pDay)
        Dim intType As enmDayType
        Dim intDiff As Integer

        If dtTarget >= sYouton.Day Then
            With sYouton
                intType = .DayType
                intDiff = DateDiff(DateInterval.Day, .Day, dtTarget)
            End With
        ElseIf dtTarget >= sInton.Day Then
            Dim bHit As Boolean = False
            If (sInYouUruu.DayType <> enmDayType.None) AndAlso (dtTarget >= sInYouUruu.Day) Then
                bHit = True
                With sInYouUruu
                    intType = .DayType
                    intDiff = DateDiff(DateInterval.Day, .Day, dtTarget)
                End With
            End If

            If (bHit = False) Then
                With sInton
                    intType = .DayType
                    intDiff = DateDiff(DateInterval.Day, .Day, dtTarget)
                End With
            End If
        ElseIf dtTarget >= sYoutonLast.Day Then
            Dim bHit As Boolean = False
            If (sYouInUruu.DayType <> enmDayType.None) AndAlso (dtTarget >= sYouInUruu.Day) Then
                bHit = True
                With sYouInUruu
                    intType = .DayType
                    intDiff = DateDiff(DateInterval.Day, .Day, dtTarget)
                End With
            End If

            If (bHit = False) Then
                With sYoutonLast
                    intType = .DayType
                    intDiff = DateDiff(DateInterval.Day, .Day, dtTarget)
                End With
            End If
        Else
            If (sInYouUruuLast.DayType <> enmDayType.None) Then
                With sInYouUruuLast
                    intType = .DayType
                    intDiff = DateDiff(DateInterval.Day, .Day, dtTarget)
                End With
            Else
                With sIntonLast
                    intType = .DayType
                    intDiff = DateDiff(DateInterval.Day, .Day, dtTarget)
                End With
            End If
        End If

        Return GetValKyuseiByBase(intType, intDiff)
    End Function
    ''' <summary>
    ''' Youton counts up from 1, Inton down from 9, InYouUruu up from 7 and YouInUruu down from 3,
    ''' each repeating every 9 days. Youton day 10 gives 10 Mod 9 + 1 = 2, and Inton day 10 gives 8.
    ''' Any other type leaves 0.
    ''' </summary>
    Private Function GetValKyuseiByBase(ByVal pType As enmDayType, ByVal pAdd As Integer) As Integer
        Dim intStar As Integer
        Select Case pType
            Case enmDayType.Youton
                intStar = (pAdd Mod 9) + 1
            Case enmDayType.InYouUruu
                intStar = ((pAdd + 6) Mod 9) + 1
            Case enmDayType.Inton
                intStar = 9 - (pAdd Mod 9)
            Case enmDayType.YouInUruu
                intStar = 9 - ((pAdd + 6) Mod 9)
        End Select
        Return intStar
    End Function
End Class
