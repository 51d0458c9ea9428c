''' <summary>
''' Works out year, month and day numbers for a date and turns them into characters from a ten-entry
''' and a twelve-entry table. Calc takes its year and month from a clsKyusei (SekkiYear,
''' SekkiMonth), using one handed in by SetKyusei when its date matches and otherwise making and
''' calculating a new one. The day comes from a plain day count. Results are held as 1-based
''' indices, and bSet gates every Val and Eto getter: before Calc, Val properties give 0 and Eto
''' properties a placeholder. Set the date and flags, or call SetKyusei, before calling Calc and
''' reading the results.
''' </summary>
Public Class clsEto
    Inherits Object

    ''' <summary>
    ''' Indexed by a Kan value minus one, so Kan values must lie in 1 to 10 for the Eto getters to
    ''' work.
    ''' </summary>
    Private ET_JIKKAN() As String = New String() _
        {"甲", "乙", "丙", "丁", "戊", "己", "庚", "辛", "壬", "癸"}
    ''' <summary>
    ''' Shared because the Shared GetJuniShi reads it; Shi values minus one index it, so they must
    ''' lie in 1 to 12.
    ''' </summary>
    Private Shared ET_JUNISHI() As String = New String() _
        {"子", "丑", "寅", "卯", "辰", "巳", "午", "未", "申", "酉", "戌", "亥"}
    Private ET_JIKKAN_YOMI() As String = New String() _
        {"きのえ", "きのと", "ひのえ", "ひのと", "つちのえ", "つちのと", _
         "かのえ", "かのと", "みずのえ", "みずのと"}

    ''' <summary>
    ''' Set True only as the last step of Calc and cleared by Reset.
    ''' </summary>
    Private bSet As Boolean = False
    Private bStrict As Boolean = False
    ''' <summary>
    ''' Only passed on to clsKyusei; this class's own day count does not read it.
    ''' </summary>
    Private bIgnoreTime As Boolean = True

    Private dtDate As Date

    Private intYear As Integer
    Private intYearKan As Integer
    Private intYearShi As Integer

    Private intMonth As Integer
    Private intMonthKan As Integer
    Private intMonthShi As Integer

    Private intDay As Integer
    Private intDayKan As Integer
    Private intDayShi As Integer

    ''' <summary>
    ''' May be the caller's own instance through SetKyusei; Calc replaces it when its TargetDate
    ''' differs from dtDate.
    ''' </summary>
    Private cKyusei As clsKyusei

    Public ReadOnly Property Available() As Boolean
        Get
            Return bSet
        End Get
    End Property

    Public Property Strict() As Boolean
        Get
            Return (bStrict)
        End Get
        Set(value As Boolean)
            bStrict = value
        End Set
    End Property

    Public Property IgnoreTime() As Boolean
        Get
            Return (bIgnoreTime)
        End Get
        Set(value As Boolean)
            bIgnoreTime = value
        End Set
    End Property

    Public Property TargetDate() As Date
        Get
            Return (dtDate)
        End Get
        Set(value As Date)
            dtDate = value
        End Set
    End Property

    ''' <summary>
    ''' Like every Val getter, returns 0 until Calc has run. Afterwards, for a SekkiYear of 4 or
    ''' more, ValYear is 1 to 60, Kan values are 1 to 10 and Shi values are 1 to 12.
    ''' </summary>
    Public ReadOnly Property ValYear() As Integer
        Get
            If bSet Then
                Return (intYear)
            Else
                Return (0)
            End If
        End Get
    End Property

    Public ReadOnly Property ValYearKan() As Integer
        Get
            If bSet Then
                Return (intYearKan)
            Else
                Return (0)
            End If
        End Get
    End Property

    Public ReadOnly Property ValYearShi() As Integer
        Get
            If bSet Then
                Return (intYearShi)
            Else
                Return (0)
            End If
        End Get
    End Property

    Public ReadOnly Property ValMonth() As Integer
        Get
            If bSet Then
                Return (intMonth)
            Else
                Return (0)
            End If
        End Get
    End Property

    Public ReadOnly Property ValMonthKan() As Integer
        Get
            If bSet Then
                Return (intMonthKan)
            Else
                Return (0)
            End If
        End Get
    End Property

    Public ReadOnly Property ValMonthShi() As Integer
        Get
            If bSet Then
                Return (intMonthShi)
            Else
                Return (0)
            End If
        End Get
    End Property

    Public ReadOnly Property ValDay() As Integer
        Get
            If bSet Then
                Return (intDay)
            Else
                Return (0)
            End If
        End Get
    End Property

    Public ReadOnly Property ValDayKan() As Integer
        Get
            If bSet Then
                Return (intDayKan)
            Else
                Return (0)
            End If
        End Get
    End Property

    Public ReadOnly Property ValDayShi() As Integer
        Get
            If bSet Then
                Return (intDayShi)
            Else
                Return (0)
            End If
        End Get
    End Property

    Public ReadOnly Property EtoYear() As String
        Get
            If bSet Then
                ' Kan character then Shi character. When unset, gives two placeholder characters,
                ' one for each part.
                Return (EtoYearKan & EtoYearShi)
            Else
                Return ("？？")
            End If
        End Get
    End Property

    Public ReadOnly Property EtoYearKan() As String
        Get
            If bSet Then
                ' Maps Kan 1 to 10 onto array entries 0 to 9.
                Return (ET_JIKKAN(intYearKan - 1))
            Else
                Return ("？")
            End If
        End Get
    End Property

    Public ReadOnly Property EtoYearShi() As String
        Get
            If bSet Then
                Return (ET_JUNISHI(intYearShi - 1))
            Else
                Return ("？")
            End If
        End Get
    End Property

    Public ReadOnly Property EtoMonth() As String
        Get
            If bSet Then
                Return (EtoMonthKan & EtoMonthShi)
            Else
                Return ("？")
            End If
        End Get
    End Property

    Public ReadOnly Property EtoMonthKan() As String
        Get
            If bSet Then
                Return (ET_JIKKAN(intMonthKan - 1))
            Else
                Return ("？")
            End If
        End Get
    End Property

    Public ReadOnly Property EtoMonthShi() As String
        Get
            If bSet Then
                Return (ET_JUNISHI(intMonthShi - 1))
            Else
                Return ("？")
            End If
        End Get
    End Property

    Public ReadOnly Property EtoDay() As String
        Get
            If bSet Then
                Return (EtoDayKan & EtoDayShi)
            Else
                Return ("？")
            End If
        End Get
    End Property

    Public ReadOnly Property EtoDayKan() As String
        Get
            If bSet Then
                Return (ET_JIKKAN(intDayKan - 1))
            Else
                Return ("？")
            End If
        End Get
    End Property


    Public ReadOnly Property EtoDayShi() As String
        Get
            If bSet Then
                Return (ET_JUNISHI(intDayShi - 1))
            Else
                Return ("？")
            End If
        End Get
    End Property

    ''' <summary>
    ''' With bDalrodor False, pPos is 1-based: 1 gives entry 0, and 0 or 13 throws. With True, the
    ''' index is (pPos + 2) Mod 12: pPos 1 gives entry 3 and pPos 10 wraps to entry 0.
    ''' </summary>
    Public Shared Function GetJuniShi(ByVal pPos As Integer, ByVal bDalrodor As Boolean) As String
        If bDalrodor Then
            Return ET_JUNISHI((pPos + 2) Mod 12)
        Else
            Return ET_JUNISHI(pPos - 1)
        End If
    End Function

    Public Sub New()

        MyBase.New()

        Reset()

    End Sub

    ''' <summary>
    ''' Clears results and restores defaults, including TargetDate = Now. cKyusei is kept, but Calc
    ''' reuses it only if its TargetDate equals the new dtDate.
    ''' </summary>
    Public Sub Reset()

        bSet = False
        bStrict = False
        bIgnoreTime = True

        dtDate = Now

        intYear = 0
        intYearKan = 0
        intYearShi = 0

        intMonth = 0
        intMonthKan = 0
        intMonthShi = 0

        intDay = 0
        intDayKan = 0
        intDayShi = 0

    End Sub

    ''' <summary>
    ''' Adopts the caller's instance and copies its date, Strict and IgnoreTime, so Calc can use its
    ''' results without recalculating; a null pKyusei throws at the first read.
    ''' </summary>
    Public Sub SetKyusei(ByVal pKyusei As clsKyusei)

        cKyusei = pKyusei

        dtDate = cKyusei.TargetDate
        bStrict = cKyusei.Strict
        bIgnoreTime = cKyusei.IgnoreTime

    End Sub

    ''' <summary>
    ''' Fills every year, month and day field from the clsKyusei results and the date, then sets
    ''' bSet.
    ''' </summary>
    Public Sub Calc()

        Dim intSKYear As Integer
        Dim intSKMonth As Integer
        Dim intSKDay As Integer

        Dim intWork As Integer

        Dim intPlusKan As Integer
        Dim intPlusYear As Integer

        ' A nine-star object of another date, from an earlier Calc, is not reused.
        If IsNothing(cKyusei) OrElse cKyusei.TargetDate <> dtDate Then
            cKyusei = New clsKyusei
        End If

        With cKyusei
            ' An Available instance is used as is, with the Strict and IgnoreTime it was
            ' calculated with, even if this object's flags changed after SetKyusei.
            If Not .Available Then
                .TargetDate = dtDate
                .Strict = bStrict
                .IgnoreTime = bIgnoreTime
                .Calc()
            End If

            intSKYear = .SekkiYear
            intSKMonth = .SekkiMonth
            intSKDay = .SekkiDay

        End With

        ' Worked case: SekkiYear 2024 becomes 2020, giving intYear 2020 Mod 60 + 1 = 41, Kan 0 + 1
        ' = 1 and Shi 4 + 1 = 5.
        intSKYear -= 4

        intYear = intSKYear Mod 60 + 1
        intYearKan = intSKYear Mod 10 + 1
        intYearShi = intSKYear Mod 12 + 1

        ' Months below 2 get 12 added, so SekkiMonth 1 counts as 13 for the month Kan.
        intWork = IIf(intSKMonth < 2, intSKMonth + 12, intSKMonth)

        ' Year Kan values five apart share one row: intPlusKan offsets the month Kan, and
        ' intPlusYear picks which block of 12 within 60 the month number falls in.
        Select Case intYearKan

            Case 1, 6

                intPlusKan = 0
                intPlusYear = IIf(intSKMonth < 2, 0, IIf(intSKMonth < 11, 4, 0))

            Case 2, 7

                intPlusKan = 2
                intPlusYear = IIf(intSKMonth < 2, 1, IIf(intSKMonth < 11, 0, 1))

            Case 3, 8

                intPlusKan = 4
                intPlusYear = IIf(intSKMonth < 2, 2, IIf(intSKMonth < 11, 1, 2))

            Case 4, 9

                intPlusKan = 6
                intPlusYear = IIf(intSKMonth < 2, 3, IIf(intSKMonth < 11, 2, 3))

            Case 5, 10

                intPlusKan = 8
                intPlusYear = IIf(intSKMonth < 2, 4, IIf(intSKMonth < 11, 3, 4))

        End Select

        ' Year Kan 1 with SekkiMonth 3 gives MonthKan (3 + 0) Mod 10 + 1 = 4 and MonthShi 4, and
        ' intPlusYear 4 makes intMonth 48 + 4 = 52. SekkiMonth 1 gives MonthKan 4, MonthShi 2 and
        ' intMonth 2.
        intMonthKan = (intWork + intPlusKan) Mod 10 + 1
        intMonthShi = intSKMonth Mod 12 + 1

        intMonth = 12 * intPlusYear + intMonthShi

        ' Counts days from DateSerial(999, 12, 1). A date 61 days later gives 61 Mod 60 + 1 = 2,
        ' then DayKan 3 and DayShi 3. Values stay positive only for dates on or after that start.
        intDay = CInt(DateDiff(DateInterval.Day, DateSerial(999, 12, 1), dtDate)) Mod 60 + 1
        intDayKan = intDay Mod 10 + 1
        intDayShi = intDay Mod 12 + 1

        intDay = intDay Mod 60 + 1

        ' Set last, so no getter reports computed values until all fields are filled.
        bSet = True

    End Sub

End Class
