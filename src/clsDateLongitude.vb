' Computes, for one target date, the sun's and moon's ecliptic longitudes from cosine series, and
' from them the solar term (24 entries of 15°), the sign of sun and moon (12 entries of 30°) and
' three moon-age figures. Callers set TargetDate, IgnoreTime and Diff, then call Calc, which fills
' the work fields first and then the name and index outputs from them; the output properties hold
' default values until it has run. Dates become day counts relative to Ymd2Jd(2000, 1, 1.5),
' shifted by a yearly DeltaT and the Diff hour offset. LongMCmp runs the other way: it searches a
' one-year window for the moment a longitude or the moon–sun difference reaches a given angle and
' turns that day count back into a calendar date through Jd2Ymd. Ymd2Jd, Jd2Jymd, Jd2Gymd and
' GetMonthDays all rewrite the February entry of the shared MDays array before reading it.
Option Explicit On
Option Strict On

Imports System.Math

''' <summary>
''' Every public value is a field set by Calc or its helpers, and the getters only return those
''' fields; TargetDate, IgnoreTime and Diff are the only writable properties.
''' </summary>
Public Class clsDateLongitude
    '    上弦の月：黄経0度と太陽との黄経差が90度～180度
    '    満月：黄経0度と太陽との黄経差が180度～270度
    '    下弦の月：黄経0度と太陽との黄経差が270度～0度（360度）
    '    新月：黄経0度と太陽との黄経差が0度～90度

    '    月の満ち欠けは、　月の位相角　を使用し四分割して考える

    '        新月      0度       0.00
    '        四分      90度      0.25
    '        満月      180度     0.50
    '        寒月      270度     0.75

    Private MDays() As Integer = {31, 28, 31, 30, 31, 30, 31, 31, 30, 31, 30, 31}

    '太陽黄経摂動項
    Private sla() As Double = {36000.7695, 280.4659, 1.9147, 0.02, -0.0048, 0.002, 0.0018, 0.0018, 0.0015, 0.0013, 0.0007, 0.0007, 0.0007, 0.0006, 0.0005, 0.0005, 0.0004, 0.0004}
    ''' <summary>
    ''' Sun term k is sla(k) × cos((slb(k) × T + slc(k))°) with T = days / 36525, so slb is a rate
    ''' in degrees per T and slc a phase in degrees; the three arrays are index-aligned over 0 to
    ''' 17. Entries 0 and 1 have zero rate and phase, so SunMLong turns them into the linear part
    ''' 36000.7695 × T and the constant 280.4659.
    ''' </summary>
    Private slb() As Double = {0, 0, 35999.05, 71998.1, 35999, 32964, 19, 445267, 45038, 22519, 65929, 3035, 9038,
        33718, 155, 2281, 29930, 31557}
    Private slc() As Double = {0, 0, 267.52, 265.1, 268, 158, 159, 208, 254, 352, 45, 110, 64, 316, 118, 221, 48, 161}

    '月黄経摂動項
    Private mla() As Double = {481267.8809, 218.3162, 6.2888, 1.274, 0.6583, 0.2136, 0.1851, 0.1144, 0.0588, 0.0571, 0.0533,
        0.0458, 0.0409, 0.0347, 0.0304, 0.0154, 0.0125, 0.011, 0.0107, 0.01, 0.0085, 0.0079, 0.0068, 0.0052, 0.005, 0.004,
        0.004, 0.004, 0.0038, 0.0037, 0.0028, 0.0027, 0.0026, 0.0024, 0.0023, 0.0022, 0.0021, 0.0021, 0.0021, 0.0018, 0.0016,
        0.0012, 0.0011, 0.0009, 0.0008, 0.0007, 0.0007, 0.0007, 0.0007, 0.0006, 0.0006, 0.0005, 0.0005, 0.0005, 0.0004, 0.0004,
        0.0003, 0.0003, 0.0003, 0.0003, 0.0003, 0.0003, 0.0003}
    ''' <summary>
    ''' Moon longitude terms use the same layout over indexes 0 to 62, with mla as amplitude, mlb as
    ''' rate and mlc as phase. Entry 0 yields the linear part 481267.8809 × T, and entry 1, with
    ''' zero rate and phase, the constant 218.3162.
    ''' </summary>
    Private mlb() As Double = {0, 0, 477198.868, 413335.35, 890534.22, 954397.74, 35999.05, 966404, 63863.5, 377336.3, 1367733.1,
        854535.2, 441199.8, 445267.1, 513197.9, 75870, 1443603, 489205, 1303870, 1431597, 826671, 449334, 926533, 31932, 481266,
        1331734, 1844932, 133, 1781068, 541062, 1934, 918399, 1379739, 99863, 922466, 818536, 990397, 71998, 341337, 401329,
        1856938, 1267871, 1920802, 858602, 1403732, 790672, 405201, 485333, 27864, 111869, 2258267, 1908795, 1745069, 509131,
        39871, 12006, 958465, 381404, 349472, 1808933, 549197, 4067, 2322131}
    Private mlc() As Double = {0, 0, 44.963, 10.74, 145.7, 179.93, 87.53, 276.5, 124.2, 13.2, 280.7, 148.2, 47.4, 27.9, 222.5,
        41, 52, 142, 246, 315, 111, 188, 323, 107, 205, 283, 56, 29, 21, 259, 145, 182, 17, 122, 163, 151, 357, 85, 16, 274,
        152, 249, 186, 129, 98, 114, 50, 186, 127, 38, 156, 90, 24, 242, 223, 187, 340, 354, 337, 58, 220, 70, 191}

    '月黄緯摂動項
    Private maa() As Double = {5.1281, 0.2806, 0.2777, 0.1733, 0.0554, 0.0463, 0.0326, 0.0172, 0.0093, 0.0088, 0.0082,
        0.0043, 0.0042, 0.0034, 0.0025, 0.0022, 0.0022, 0.0021, 0.0019, 0.0018, 0.0018, 0.0018, 0.0015, 0.0015, 0.0015, 0.0014,
        0.0013, 0.0013, 0.0011, 0.001, 0.0009, 0.0008, 0.0007, 0.0006, 0.0006, 0.0005, 0.0005, 0.0005, 0.0004, 0.0004, 0.0003,
        0.0003, 0.0003, 0.0003, 0.0003}
    Private mab() As Double = {483202.019, 960400.89, 6003.15, 407332.2, 896537.4, 69866.7, 1373736.2, 1437599.8, 884531,
        471196, 371333, 547066, 1850935, 443331, 860538, 481268, 1337737, 105866, 924402, 820668, 519201, 1449606, 42002, 928469,
        996400, 29996, 447203, 37935, 1914799, 1297866, 1787072, 972407, 1309873, 559072, 1361730, 848352, 419339, 948395,
        2328134, 1024264, 932536, 1409735, 2264270, 1814936, 335334}
    Private mac() As Double = {3.273, 138.24, 48.31, 52.43, 104, 82.5, 239, 273.2, 187, 87, 55, 217, 14, 230, 106, 308, 241,
        80, 141, 153, 181, 10, 46, 121, 316, 129, 6, 65, 48, 288, 340, 235, 205, 134, 322, 190, 149, 222, 149, 352, 282, 57,
        115, 16, 57}

    'パラックス(hp.Variable table)
    Private mha() As Double = {0.950725, 0.05182, 0.00953, 0.007842, 0.002824, 0.000858, 0.000531, 0.0004, 0.000319,
        0.000271, 0.000263, 0.000197, 0.000173, 0.000167, 0.000111, 0.000103, 0.000084, 0.000083, 0.000078, 0.000073, 0.000064,
        0.000063, 0.000041, 0.000034, 0.000033, 0.000031, 0.00003, 0.000029, 0.000026, 0.000023, 0.000019, 0.000013, 0.000013,
        0.000013, 0.000012, 0.000011, 0.000011, 0.00001, 0.000009, 0.000007, 0.000007, 0.000006, 0.000006, 0.000005}
    Private mhb() As Double = {0, 477198.868, 413335.35, 890534.22, 954397.74, 1367733.1, 854535.2, 377336.3, 441199.8,
        445267, 513198, 489205, 1431597, 1303870, 35999, 826671, 63864, 926533, 1844932, 1781068, 1331734, 449334, 481266,
        918399, 541062, 922466, 75870, 990397, 818536, 553069, 1267871, 1403732, 341337, 2258267, 2258267, 1908795, 858602,
        1745069, 790672, 2322131, 1808933, 485333, 99863, 405201}
    Private mhc() As Double = {0, 134.963, 100.74, 235.7, 269.93, 10.7, 238.2, 103.2, 137.4, 118, 312, 232, 45, 336, 178,
        201, 214, 53, 146, 111, 13, 278, 295, 272, 349, 253, 131, 87, 241, 266, 339, 188, 106, 246, 246, 180, 219, 114, 204,
        281, 148, 276, 212, 140}

    ''' <summary>
    ''' Applied to every cosine argument, because the tables hold degrees and Math.Cos takes
    ''' radians.
    ''' </summary>
    Private dblD2R As Double = PI / 180

    '//ユリウス通日当て嵌め日計算の時使用
    Private Gm3199 As Double = 552648
    ''' <summary>
    ''' Jm3199 and Gm3199 are added as fixed day offsets in Jymd2Jd and Gymd2Jd, and subtracted in
    ''' Jd2Jymd and Jd2Gymd to estimate the year. Each pair must stay in step for a round trip to
    ''' land on the same day.
    ''' </summary>
    Private Jm3199 As Double = 552622

    '二十四節気
    '             0    1      2    3    4    5    6    7    8    9    0    1     2    3     4    5     6    7    8    9    0    1    2
    Private Sekki() As String = {"春分", "清明", "穀雨", "立夏", "小満", "芒種", "夏至", "小暑", "大暑", "立秋", "処暑", "白露", "秋分", "寒露", "霜降", "立冬", "小雪", "大雪", "冬至", "小寒", "大寒", "立春", "雨水", "啓蟄"}
    '             0         1        2        3        4        5        6        7        8        9       10       11
    Private Zodiac() As String = {"牡羊座", "牡牛座", "双子座", "蟹座", "獅子座", "乙女座", "天秤座", "蠍座", "射手座",
        "山羊座", "水瓶座", "魚座"}

    ''' <summary>
    ''' Only Calc assigns this, setting it to True after every output field is filled; Available
    ''' exposes it.
    ''' </summary>
    Private bSet As Boolean = False

    '入力値(Input)
    Private dtDate As DateTime
    ''' <summary>
    ''' When True, the clock time of TargetDate is dropped. Longitudes are then taken at local 0:00
    ''' and at next-day 0:00, the moon-age counts use the calendar day, and the border flags can
    ''' become True.
    ''' </summary>
    Private bIgnoreTime As Boolean = True
    ''' <summary>
    ''' Hours subtracted from the local clock time before the series are evaluated; with the default
    ''' 9, a local 0:00 enters the formulas as −0.375 day.
    ''' </summary>
    Private intDiff As Integer = 9

    '中間データ(WorkData)
    Private dblSunLongitude As Double
    ''' <summary>
    ''' The next-day values exist only so GetSekki and the zodiac methods can see whether an index
    ''' changes during the target day.
    ''' </summary>
    Private dblSunLongitudeNext As Double
    Private dblMoonLongitude As Double
    Private dblMoonLongitudeNext As Double
    ''' <summary>
    ''' Fractional days back from the sample time to where the moon–sun difference last passed 0°,
    ''' found by GetMoonAge's search.
    ''' </summary>
    Private dblMoonAge As Double
    ''' <summary>
    ''' Day number built by GetMoonAgeQuarter from the dates on which the moon–sun difference
    ''' crosses 0°, 90°, 180° and 270°.
    ''' </summary>
    Private intMoonAgeQuarter As Integer
    ''' <summary>
    ''' Day number counted from 1 on the day the difference reaches 180°, capped at 30, from
    ''' GetMoonAgeFull.
    ''' </summary>
    Private intMoonAgeFull As Integer

    '出力値(Output)
    Private strSekki As String
    Private strSunZodiac As String
    Private strMoonZodiac As String
    Private intSekki As Integer
    Private intSunZodiac As Integer
    Private intMoonZodiac As Integer
    ''' <summary>
    ''' Set when IgnoreTime is on and the index at next-day 0:00 differs from the one at 0:00; the
    ''' reported name is then the one that begins during the day.
    ''' </summary>
    Private bSekkiBorder As Boolean
    Private bSunZodiacBorder As Boolean
    Private bMoonZodiacBorder As Boolean

    ''' <summary>
    ''' Stays False until Calc has run; before that, the other read-only properties return unset
    ''' field values.
    ''' </summary>
    Public ReadOnly Property Available() As Boolean
        Get
            Return bSet
        End Get
    End Property

    ''' <summary>
    ''' Changing the date does not refresh any output, so Calc must be called again afterwards.
    ''' </summary>
    Public Property TargetDate() As DateTime
        Get
            Return dtDate
        End Get
        Set(ByVal Value As DateTime)
            dtDate = Value
        End Set
    End Property

    Public Property IgnoreTime() As Boolean
        Get
            Return bIgnoreTime
        End Get
        Set(ByVal Value As Boolean)
            bIgnoreTime = Value
        End Set
    End Property

    Public Property Diff() As Integer
        Get
            Return intDiff
        End Get
        Set(ByVal Value As Integer)
            intDiff = Value
        End Set
    End Property

    Public ReadOnly Property SunLongitude() As Double
        Get
            Return dblSunLongitude
        End Get
    End Property

    Public ReadOnly Property MoonLongitude() As Double
        Get
            Return dblMoonLongitude
        End Get
    End Property

    Public ReadOnly Property MoonAge() As Double
        Get
            Return dblMoonAge
        End Get
    End Property

    Public ReadOnly Property MoonAgeQuarter() As Integer
        Get
            Return intMoonAgeQuarter
        End Get
    End Property

    Public ReadOnly Property MoonAgeFull() As Integer
        Get
            Return intMoonAgeFull
        End Get
    End Property

    Public ReadOnly Property SekkiName() As String
        Get
            Return strSekki
        End Get
    End Property

    Public ReadOnly Property SunZodiacName() As String
        Get
            Return strSunZodiac
        End Get
    End Property

    Public ReadOnly Property MoonZodiacName() As String
        Get
            Return strMoonZodiac
        End Get
    End Property

    Public ReadOnly Property SekkiNum() As Integer
        Get
            Return intSekki
        End Get
    End Property

    Public ReadOnly Property SunZodiacNum() As Integer
        Get
            Return intSunZodiac
        End Get
    End Property

    Public ReadOnly Property MoonZodiacNum() As Integer
        Get
            Return intMoonZodiac
        End Get
    End Property

    Public ReadOnly Property SekkiBorder() As Boolean
        Get
            Return bSekkiBorder
        End Get
    End Property

    Public ReadOnly Property SunZodiacBorder() As Boolean
        Get
            Return bSunZodiacBorder
        End Get
    End Property

    Public ReadOnly Property MoonZodiacBorder() As Boolean
        Get
            Return bMoonZodiacBorder
        End Get
    End Property

    ''' <summary>
    ''' SetDateLongitude must run first, because GetSekki, GetSunZodiac and GetMoonZodiac read only
    ''' the longitudes it stores. GetMoonAge works from the date on its own.
    ''' </summary>
    Public Sub Calc()
        Call SetDateLongitude(dtDate)
        Call GetMoonAge(dtDate)

        Call GetSekki()
        Call GetSunZodiac()
        Call GetMoonZodiac()

        bSet = True
    End Sub

    '節気を求める
    Private Sub GetSekki()

        Dim intIndex As Integer
        ' Each term spans 15°, so a longitude of 44.9 gives 2 and 45.2 gives 3. After the rounding
        ' and Mod 360 in SetDateLongitude, the index stays within 0 to 23.
        Dim intSekkiNow As Integer = CInt(Floor(dblSunLongitude / 15))
        Dim intSekkiNext As Integer = CInt(Floor(dblSunLongitudeNext / 15))

        bSekkiBorder = False

        ' When the time is ignored, a boundary inside the day gives the whole day the term in
        ' force at next-day 0:00. For example, 14.6 now and 15.6 next day gives index 1 and sets
        ' the flag. With time used, the value at the given moment decides.
        If IgnoreTime Then
            If intSekkiNow = intSekkiNext Then
                intIndex = intSekkiNow
            Else
                intIndex = intSekkiNext
                bSekkiBorder = True
            End If
        Else
            intIndex = intSekkiNow
        End If

        strSekki = Sekki(intIndex)
        intSekki = intIndex

    End Sub

    '星座を求める
    Private Sub GetSunZodiac()
        Dim intIndex As Integer
        ' Signs span 30° from index 0 at 0°, so 59.8 gives 1 and 60.3 gives 2; the choice between
        ' now and next follows the same rule as GetSekki.
        Dim intZodiacNow As Integer = CInt(Floor(dblSunLongitude / 30))
        Dim intZodiacNext As Integer = CInt(Floor(dblSunLongitudeNext / 30))

        bSunZodiacBorder = False

        If IgnoreTime Then
            If intZodiacNow = intZodiacNext Then
                intIndex = intZodiacNow
            Else
                intIndex = intZodiacNext
                bSunZodiacBorder = True
            End If
        Else
            intIndex = intZodiacNow
        End If

        strSunZodiac = Zodiac(intIndex)
        intSunZodiac = intIndex
    End Sub

    '月の星座を求める
    Private Sub GetMoonZodiac()
        Dim intIndex As Integer
        ' Same choice rule as GetSunZodiac, applied to the moon's longitude now and one day later.
        Dim intZodiacNow As Integer = CInt(Floor(dblMoonLongitude / 30))
        Dim intZodiacNext As Integer = CInt(Floor(dblMoonLongitudeNext / 30))

        bMoonZodiacBorder = False

        If IgnoreTime Then
            If intZodiacNow = intZodiacNext Then
                intIndex = intZodiacNow
            Else
                intIndex = intZodiacNext
                bMoonZodiacBorder = True
            End If
        Else
            intIndex = intZodiacNow
        End If

        strMoonZodiac = Zodiac(intIndex)
        intMoonZodiac = intIndex
    End Sub

    '指定日と翌日の太陽、月の黄経を求める
    Private Sub SetDateLongitude(ByVal pDate As DateTime)
        ' Both samples use pShift 0, so with IgnoreTime they fall at local 0:00 of the target day
        ' and of the day after.
        Dim dblDate, dblNext As Double

        '太陽、月の位置計算
        dblDate = ConvertDateToDouble(pDate, 0)
        ' DateAdd adds one calendar day, carrying over month and year ends.
        dblNext = ConvertDateToDouble(DateAdd(DateInterval.Day, 1, pDate), 0)

        ' Rounded to 0.001°, which decides the index near a boundary: 14.9996° becomes 15.000 and
        ' falls in term 1, and 359.9996° becomes 0.000.
        dblSunLongitude = (Floor(SunLong(dblDate) * 1000 + 0.5) / 1000) Mod 360
        dblSunLongitudeNext = (Floor(SunLong(dblNext) * 1000 + 0.5) / 1000) Mod 360
        dblMoonLongitude = (Floor(MoonLong(dblDate) * 1000 + 0.5) / 1000) Mod 360
        dblMoonLongitudeNext = (Floor(MoonLong(dblNext) * 1000 + 0.5) / 1000) Mod 360
    End Sub

    '2000/01/01.5から指定日までの経過日数を計算する
    Private Function ConvertDateToDouble(ByVal pDate As DateTime, Optional ByVal pShift As Integer = 0) As Double
        ' Returns the days from Ymd2Jd(2000, 1, 1.5) to the given local moment, shifted by DeltaT
        ' and by intDiff hours; LongMCmpSB applies the same shifts so both sides share one scale.
        Dim intYear As Integer
        Dim intMonth As Integer
        Dim intDay As Integer
        Dim intHour As Integer
        Dim intMinute As Integer

        intYear = pDate.Year
        intMonth = pDate.Month
        intDay = pDate.Day

        ' pShift is an hour used only when the time is ignored; GetMoonAge passes 12 to sample
        ' local noon. With IgnoreTime off, the real hour and minute are used and pShift has no
        ' effect.
        If bIgnoreTime Then
            intHour = 0 + pShift
            intMinute = 0
        Else
            intHour = pDate.Hour
            intMinute = pDate.Minute
        End If

        Dim dblDeltaT As Double
        Dim dblRet As Double

        dblDeltaT = DeltaT(intYear)

        ' For local 0:00 with IgnoreTime in year 2000: 62.4 / 86400 ≈ 0.00072 day, plus (0 − 9) /
        ' 24 = −0.375, so the corrections total about −0.37428.
        dblRet = (dblDeltaT / 86400)
        dblRet = dblRet + (intHour - intDiff) / 24 + intMinute / 1440

        ' Adds the days between the target date's 0:00 and Ymd2Jd(2000, 1, 1.5). The calendar day
        ' after that epoch's day adds 0.5, bringing the example above to about 0.12572.
        dblRet = dblRet + Ymd2Jd(intYear, intMonth, intDay) - Ymd2Jd(2000, 1, 1.5)

        Return dblRet
    End Function

    Private Function DeltaT(ByVal pYear As Integer) As Double
        ' Straight-line estimate in seconds: year 1990 gives 58 and year 2000 gives 62.4, which
        ' callers divide by 86400 to get days.
        Return (58.0 + 0.44 * (pYear - 1990))
    End Function

    Private Function Ymd2Jd(ByVal pYear As Integer, ByVal pMonth As Integer, ByVal pDay As Double) As Double
        ' Builds a day number with day boundaries at whole numbers: Ymd2Jd(2000, 1, 1) is 2451544
        ' and Ymd2Jd(2000, 1, 1.5) is 2451544.5. A fractional pDay passes straight into the
        ' result.
        Dim dblRet As Double
        Dim intDJy As Integer = pYear - 1

        dblRet = 1721422.0#
        ' Sets February in the shared MDays array for pYear before the month loop reads it, using
        ' the Julian rule up to 1582 and the Gregorian rule after; other methods overwrite the
        ' same entry.
        MDays(1) = 28
        If pYear Mod 4 = 0 Then
            MDays(1) = 29
            If pYear > 1582 Then '//改暦以降
                If pYear Mod 100 = 0 Then
                    MDays(1) = 28
                    If pYear Mod 400 = 0 Then
                        MDays(1) = 29
                    End If
                End If
            End If
        End If

        ' Counts the days of all years before pYear, with a leap day every fourth year; for year
        ' 2000, Floor(365.25 × 1999 + 0.1) = 730134.
        dblRet += Floor(365.25 * intDJy + 0.1)

        For intIndex As Integer = 0 To pMonth - 2
            dblRet += MDays(intIndex)
        Next
        dblRet += pDay

        ' Day numbers from 2299160 on drop 10 days. From intDJy 1600 on, one day is removed per
        ' full century and restored per full 400 years. For (2000, 1, 1.5) that gives 2451557.5 −
        ' 10 − 3 + 0 = 2451544.5.
        If dblRet >= 2299160 Then
            dblRet -= 10         '//旧暦->新暦
        End If

        If intDJy >= 1600 Then
            dblRet -= Floor(((intDJy - 1600) + 0.1) / 100)
            dblRet += Floor(((intDJy - 1600) + 0.1) / 400)
        End If

        Return dblRet
    End Function

    '太陽黄経の近似式
    Private Function SunLong(ByVal pT As Double) As Double
        ' Adds a small correction to the series, ranging from −0.0105° to −0.0009°, whose cosine
        ' argument advances 1934° per 36525 days, then folds the sum into [0, 360).
        Dim dblLon As Double

        Dim x As Double = -0.0057 + 0.0048 * Cos(((1934 * pT / 36525) + 145) * dblD2R)

        dblLon = SunMLong(pT)

        dblLon += x

        While (dblLon < 0)
            dblLon += 360
        End While
        While (dblLon >= 360)
            dblLon -= 360
        End While

        Return dblLon
    End Function

    Private Function SunMLong(ByVal pT As Double) As Double
        Dim dblRet, dblPi As Double

        ' Converts days to units of 36525 days, the T the coefficient tables are scaled for.
        pT = pT / 36525

        dblRet = 0

        For intIndex As Integer = 17 To 0 Step -1 '//17から0までカウントダウンしてゆく
            dblPi = (slb(intIndex) * pT + slc(intIndex)) * dblD2R
            ' Only terms 0 and 4 grow in proportion to T; term 0's zero rate and phase make it the
            ' plain 36000.7695 × T.
            If intIndex = 0 Or intIndex = 4 Then    '//L0とL4
                dblRet += sla(intIndex) * pT * Cos(dblPi)
            Else
                dblRet += sla(intIndex) * Cos(dblPi)
            End If

        Next

        ' Floor also handles negative sums: −10 becomes 350 and 725 becomes 5.
        dblRet -= Floor(dblRet / 360) * 360

        Return dblRet
    End Function

    '月黄経の近似式
    Private Function MoonLong(ByVal pT As Double) As Double
        Dim dblRet As Double
        Dim dblPi As Double
        Dim intIndex As Integer

        pT = pT / 36525

        dblRet = 0

        ' Terms 62 down to 1 are summed as pure cosines; term 1 has zero rate and phase, so it
        ' adds the constant 218.3162.
        For intIndex = 62 To 1 Step -1
            dblPi = (mlb(intIndex) * pT + mlc(intIndex)) * dblD2R
            dblRet += mla(intIndex) * Cos(dblPi)
        Next

        ' Term 0 is added outside the loop and scaled by T. With mlb(0) and mlc(0) both zero, its
        ' argument is 0 and it adds 481267.8809 × T.
        dblPi = mlb(0) * pT + mlc(0) * dblD2R
        dblRet += mla(0) * pT * Cos(dblPi)

        ' Brings the result into [0, 360), as SunMLong does.
        dblRet -= Floor(dblRet / 360) * 360

        Return dblRet
    End Function

    '月黄緯の近似式
    Private Function MoonLat(ByVal pT As Double) As Double
        Dim dblRet As Double
        Dim dblPi As Double
        Dim intIndex As Integer

        pT = pT / 36525

        dblRet = 0

        For intIndex = 44 To 0 Step -1
            dblPi = (mab(intIndex) * pT + mac(intIndex)) * dblD2R
            dblRet += maa(intIndex) * Cos(dblPi)
        Next

        Return dblRet
    End Function

    Private Function MoonHP(ByVal pT As Double) As Double
        Dim dblRet As Double
        Dim dblPi As Double
        Dim intIndex As Integer

        pT = pT / 36525

        dblRet = 0

        For intIndex = 43 To 0 Step -1
            dblPi = (mhb(intIndex) * pT + mhc(intIndex)) * dblD2R
            dblRet += mha(intIndex) * Cos(dblPi)
        Next

        Return dblRet
    End Function

    '月齢を求める
    Private Sub GetMoonAge(ByVal pDate As DateTime)
        ' Produces three moon-age figures. Two are day numbers from GetMoonAgeQuarter and
        ' GetMoonAgeFull. The third is a fractional age found by stepping back in time until the
        ' moon–sun difference wraps past 0°.
        Dim dblDate, dblAge, dblDiffAngle, dblNextAngle, dblPrevAngle As Double
        Dim dblDeltaAngle As Double

        ' pShift 12 places the sample at local noon when IgnoreTime is set; otherwise the actual
        ' time is used.
        dblDate = ConvertDateToDouble(pDate, 12)

        ' Both longitudes lie in [0, 360), so a single +360 is enough to place the difference in
        ' [0, 360).
        dblDiffAngle = MoonLong(dblDate) - SunLong(dblDate)
        If dblDiffAngle < 0 Then
            dblDiffAngle += 360
        End If

        intMoonAgeQuarter = GetMoonAgeQuarter(pDate, dblDiffAngle)
        intMoonAgeFull = GetMoonAgeFull(pDate, dblDiffAngle)


        ' dblAge counts days back from dblDate. An angle of 100 gives Floor(7.41) − 1 = 6, so the
        ' search starts 6 days earlier and then moves back 1 day at a time.
        dblAge = Floor(dblDiffAngle / 13.5) - 1
        dblPrevAngle = 999 : dblDeltaAngle = 1
        ' Steps back while the elongation keeps falling. When it jumps up, the new moon has been
        ' passed and the value has wrapped to near 360°. The step is then undone and halved (1,
        ' 0.5, 0.25, 0.125). Once a step under 0.1 day overshoots, the loop exits with dblAge just
        ' past the conjunction. dblPrevAngle holds the previous sample; it starts at 999 so
        ' the first sample is always accepted.
        Do While True  '//収束計算
            dblNextAngle = MoonLong(dblDate - dblAge) - SunLong(dblDate - dblAge) '//更新
            If dblNextAngle < 0 Then
                dblNextAngle += 360
            End If

            If dblNextAngle > dblPrevAngle Then
                If dblDeltaAngle < 0.1 Then Exit Do
                dblAge -= dblDeltaAngle : dblDeltaAngle /= 2   '//2で割る
            Else
                dblPrevAngle = dblNextAngle
            End If
            dblAge += dblDeltaAngle
        Loop
        dblNextAngle -= 360
        ' At exit, dblNextAngle minus 360 is the small negative value just past 0°, and
        ' dblPrevAngle is the positive value one step later in time; a straight line between them
        ' locates the crossing. With a step of 0.0625, previous 0.9 and next −0.2, dblAge changes
        ' by 0.0625 × −0.2 / 1.1 ≈ −0.0114.
        dblAge += dblDeltaAngle * dblNextAngle / (dblPrevAngle - dblNextAngle)

        dblMoonAge = dblAge
    End Sub

    Private Function GetMoonAgeQuarter(ByVal pDate As DateTime, ByVal pAngle As Double) As Integer
        ' Row k holds a crossing angle. Column 1 of row k is both the number given on the day of
        ' the next row's crossing and one above the highest number allowed after row k's crossing:
        ' 8 at 90°, 16 at 180°, 23 at 270°, and 31 as the limit after 270°. The 0° crossing day is
        ' numbered 1.
        Dim intPhase(3, 1) As Integer

        '最初の日を1として求める
        intPhase(0, 0) = 0
        intPhase(0, 1) = 8

        intPhase(1, 0) = 90
        intPhase(1, 1) = 16

        intPhase(2, 0) = 180
        intPhase(2, 1) = 23

        intPhase(3, 0) = 270
        intPhase(3, 1) = 31

        ' Both crossings are searched from 15 days before the target, so LongMCmp returns the
        ' first occurrence of each angle from that day on.
        Dim dtLastNew As DateTime = DateAdd(DateInterval.Day, -15, pDate)
        Dim intIndex2 As Integer
        Dim intIndex3 As Integer
        Dim dtLast As DateTime
        Dim dtNext As DateTime
        Dim intLastNum As Integer
        Dim intNextNum As Integer
        Dim intFinalNum As Integer

        ' The bracket is chosen so the target lies between a previous and a next crossing: an
        ' angle of 100 gives rows 0 and 1, while 345 or 20 gives rows 3 and 0.
        If pAngle >= 60 And pAngle < 150 Then
            intIndex2 = 0
            intIndex3 = 1
        ElseIf pAngle >= 150 And pAngle < 240 Then
            intIndex2 = 1
            intIndex3 = 2
        ElseIf pAngle >= 240 And pAngle < 330 Then
            intIndex2 = 2
            intIndex3 = 3
        Else
            intIndex2 = 3
            intIndex3 = 0
        End If

        dtLast = LongMCmp("DIFF", dtLastNew, intPhase(intIndex2, 0)).Date
        dtNext = LongMCmp("DIFF", dtLastNew, intPhase(intIndex3, 0)).Date

        If bIgnoreTime Then
            ' Adding 12 hours before taking .Date keeps a 0:00 target on its own day and moves any
            ' time from 12:00 on to the next day.
            pDate = DateAdd(DateInterval.Hour, 12, pDate).Date
        End If

        ' The day count is pDate minus the crossing date, so a crossing still ahead gives a
        ' negative number.
        intLastNum = CInt(DateDiff(DateInterval.Day, dtLast, pDate,
                                   FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1))
        intNextNum = CInt(DateDiff(DateInterval.Day, dtNext, pDate,
                                   FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1))

        ' On the next crossing's own day, the fixed number from the table is used: 1 for 0°, and
        ' otherwise column 1 of the row before.
        If intNextNum = 0 Then
            If intIndex3 = 0 Then
                intFinalNum = 1
            Else
                intFinalNum = intPhase(intIndex3 - 1, 1)
            End If
        Else
            Dim intIndexEarly As Integer
            Dim intDiffDay As Integer

            ' Before the next crossing, counting runs from the last one; after it, counting runs
            ' from the next one.
            If intNextNum < 0 Then
                intIndexEarly = intIndex2
                intDiffDay = intLastNum
            Else
                intIndexEarly = intIndex3
                intDiffDay = intNextNum
            End If

            ' With angle 200, rows 1 and 2 are used. If the 90° crossing was 4 days back and 180°
            ' is 3 days ahead, intNextNum is −3 and the result is 4 + 1 + (8 − 1) = 12.
            intFinalNum = intDiffDay + 1

            If intIndexEarly > 0 Then
                intFinalNum += (intPhase(intIndexEarly - 1, 1) - 1)
            End If

            ' Caps the number one below the next row's day number, so with row 1 as the early row,
            ' 17 becomes 15.
            If intFinalNum >= intPhase(intIndexEarly, 1) Then
                intFinalNum = intPhase(intIndexEarly, 1) - 1
            End If
        End If

        Return intFinalNum
    End Function

    Private Function GetMoonAgeFull(ByVal pDate As DateTime, ByVal pAngle As Double) As Integer
        Dim dtLast As DateTime
        Dim dtNext As DateTime
        ' Numbers the days from the day the moon–sun difference reaches 180°, counting that day as
        ' 1, with a cap of 30.
        Dim dtTarget As DateTime = pDate
        Dim intTmpMoonAge As Integer
        Dim intMoonAge As Integer

        If bIgnoreTime Then
            dtTarget = DateAdd(DateInterval.Hour, 12, dtTarget).Date
        End If

        ' A search starting the day before catches a crossing on the target day itself, which is
        ' numbered 1 directly.
        dtLast = DateAdd(DateInterval.Day, -1, pDate)
        dtNext = LongMCmp("DIFF", dtLast, 180).Date
        intTmpMoonAge = CInt(DateDiff(DateInterval.Day, dtNext, dtTarget,
                                       FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1))

        If intTmpMoonAge = 0 Then
            intMoonAge = 1
        Else
            ' Otherwise the first 180° crossing from 29 days back is used, and the days since it
            ' plus 1 give the number; a crossing 10 days before the target gives 11.
            dtLast = DateAdd(DateInterval.Day, -29, pDate)
            dtNext = LongMCmp("DIFF", dtLast, 180).Date
            intTmpMoonAge = CInt(DateDiff(DateInterval.Day, dtNext, dtTarget,
                                           FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1))
            intMoonAge = intTmpMoonAge + 1

            If intMoonAge > 30 Then intMoonAge = 30
        End If

        Return intMoonAge
    End Function

    '指定した黄経（角度）になる日時を求める
    Public Function LongMCmp(ByVal pType As String, ByVal pDate As DateTime, ByVal pAngle As Integer) As DateTime
        ' Returns the local date and time, to the minute, when the sun longitude ("SUN"), the moon
        ' longitude ("MOON") or moon minus sun ("DIFF") first reaches pAngle degrees within one
        ' year from pDate's date. The clock time of pDate is ignored.
        Dim TD, T0, T1 As Double

        TD = DeltaT(pDate.Year)
        ' TD is DeltaT in days minus intDiff hours, the same offsets ConvertDateToDouble applies,
        ' so the search runs on that same day scale.
        TD = (TD / 86400) - intDiff / 24

        T1 = Ymd2Jd(2000, 1, 1.5) '2000/01/01.5日付の取得

        '指定日と1年後の日付を求める
        T0 = Ymd2Jd(pDate.Year, pDate.Month, pDate.Day) - T1
        ' T0 and T1 bound the window as days relative to Ymd2Jd(2000, 1, 1.5), one calendar year
        ' apart.
        T1 = Ymd2Jd(pDate.Year + 1, pDate.Month, pDate.Day) - T1

        Return LongMCmpSB(pType, pAngle, T0, T1, TD)

    End Function

    Private Function LongMCmpSB(ByVal strType As String, ByVal kaku As Double,
                                ByVal tds As Double, ByVal tde As Double, ByVal dt As Double) As DateTime
        Dim x As Double     '1日あたりの黄経変化
        Dim dtRet As DateTime
        Dim AA(4) As Double
        Dim SL0(4) As Double
        Dim SL1(4) As Double
        Dim TT01(4) As Double

        Dim KNum As Integer = 0
        Dim JD20000101 As Double = Ymd2Jd(2000, 1, 1.5)
        Dim DA As Double
        Dim TS9 As Double
        Dim MTS As Double

        Dim DY As Integer
        Dim DM As Integer
        Dim DD As Double
        Dim HH As Integer
        Dim NN As Integer

        ' Five coarse samples a quarter of the window apart, each about 91 days from the next,
        ' give a rough curve of the chosen angle against time.
        For i As Integer = 0 To 4    '//前後2点づつの座標計算
            TT01(i) = tds + (tde - tds) / 4 * i + dt
            Select Case strType
                Case "SUN"
                    SL0(i) = SunLong(TT01(i))
                    x = 0.9856262833675564

                Case "MOON"
                    SL0(i) = MoonLong(TT01(i))
                    x = 13.186813186813186

                Case "DIFF"
                    SL0(i) = MoonLong(TT01(i)) - SunLong(TT01(i))
                    If SL0(i) < 0 Then SL0(i) += 360
                    x = 12.190992211310531

            End Select

            ' Each sample after the first is unwrapped against a prediction made from the previous
            ' sample and the daily rate. Whole turns are added until the sample lies no more than
            ' 180° below that prediction. For "DIFF", a 91-day step predicts about 1113° more, so
            ' several turns are added and SL0 keeps rising.
            If i > 0 Then
                x = SL0(i - 1) + x * (TT01(i) - TT01(i - 1))
                DA = SL0(i) - x

                While (DA < -180)
                    SL0(i) += 360 : DA = SL0(i) - x
                End While
            End If
        Next    '//前後2点づつの座標計算の終わり

        ' The target angle is raised by whole turns to the first value not below the first sample,
        ' which selects the first crossing from the window start.
        x = kaku
        While (x < SL0(0))
            x += 360
        End While

        'SL0 を逆補間して時刻を求める
        Do While x <= SL0(4)
            KNum += 1

            ' rLag is called with angles as x and times as y, an inverse interpolation that yields
            ' the approximate time DL.
            Dim DL As Double = rLag(SL0, TT01, x)  '// 逆補間する

            For i As Integer = 0 To 4    '//前後2点づつの座標計算
                ' A second set of five samples, one day apart from DL − 2 to DL + 2, refines that
                ' estimate.
                AA(i) = DL - 2 + i
                Select Case strType
                    Case "SUN"
                        SL1(i) = SunLong(AA(i))

                    Case "MOON"
                        SL1(i) = MoonLong(AA(i))

                    Case "DIFF"
                        SL1(i) = MoonLong(AA(i)) - SunLong(AA(i))
                        If SL1(i) < 0 Then SL1(i) += 360

                End Select

                ' Values more than 180° above kaku are moved down one turn so the samples stay
                ' continuous around kaku; with kaku 0, a sample of 359.2 becomes −0.8.
                If SL1(i) > kaku + 180 Then SL1(i) -= 360

            Next    '//前後2点づつの座標計算の終わり

            TS9 = rLag(SL1, AA, kaku)
            ' Removing dt and adding the epoch gives a local day number on Ymd2Jd's scale, whose
            ' fraction is the time since local 0:00.
            MTS = TS9 - dt + JD20000101

            ' The time is rounded to whole minutes, so 23:59:45 becomes 0:00 of the next day,
            ' then the day fraction is split into hours and minutes.
            MTS = Floor(MTS * 1440 + 0.5) / 1440
            ' A fraction of 0.75 gives 1080 minutes, so NN = 0 and HH = 18.
            HH = CInt(Floor((MTS - Floor(MTS)) * 1440 + 0.5))
            NN = HH Mod 60
            HH = CInt(Floor((HH - NN) / 60 + 0.0001))

            ' Jd2Ymd returns year × 10000 + month × 100 + day, so the year is split off first and
            ' then the month and day; a value ending in 0305 gives DM 3 and DD 5.
            DD = Jd2Ymd(Floor(MTS))   '日付=年月日
            DY = CInt(Floor(DD / 10000))
            DD -= DY * 10000
            DM = CInt(Floor(DD / 100))
            DD -= DM * 100

            dtRet = New DateTime(DY, DM, CInt(DD), HH, NN, 0)
            Exit Do
        Loop

        ' If the target lies beyond the last coarse sample, the loop body never runs and the
        ' default DateTime is returned.
        Return dtRet
    End Function

    '一般ラグランジェ補間法
    Private Function rLag(ByVal x0() As Double, ByVal y0() As Double,
                          ByVal targetx As Double) As Double
        ' Evaluates at targetx the polynomial through all points (x0(i), y0(i)) in Lagrange form.
        ' Every x0 value must differ, since each term divides by their differences. For example,
        ' points (0, 0), (1, 1), (2, 4) with targetx 3 give 9.
        Dim y As Double = 0
        Dim p As Double

        For i As Integer = 0 To x0.Length - 1
            p = y0(i)
            For k As Integer = 0 To x0.Length - 1
                If k <> i Then p = p * (targetx - x0(k)) / (x0(i) - x0(k))
            Next
            y += p
        Next
        Return y

    End Function

    'ユリウス通日からユリウス暦/グレゴリオ暦を求める関数
    Private Function Jd2Ymd(ByVal jd As Double) As Double
        ' Uses the same day scale as Ymd2Jd and Gymd2Jd, so Floor of a value from LongMCmpSB maps
        ' back to the right local date; numbers below 2299160 use the Julian calendar.
        If jd >= 2299160 Then '// 2299160==1582/10/15(Gregorio)
            Return Jd2Gymd(jd)
        End If

        Return Jd2Jymd(jd)

    End Function

    Private Function Jd2Jymd(ByVal jd As Double) As Double
        Dim tjd As Double
        Dim DayT As Double
        Dim yy As Integer
        Dim now As Double
        Dim i As Integer
        Dim dd As Integer

        tjd = Floor(jd)

        DayT = jd - tjd
        ' Estimates the year from the day count, steps forward past the first year that starts
        ' after tjd, then steps back one, leaving yy as the year whose first day is at or before
        ' tjd.
        yy = CInt(Floor((tjd - Jm3199) / 365.25) - 3199)
        now = Jymd2Jd(yy, 1, 1)
        While (now <= tjd)
            yy += 1
            now = Jymd2Jd(yy, 1, 1)
        End While
        While (tjd < now)
            yy -= 1
            now = Jymd2Jd(yy, 1, 1)
        End While
        ' now becomes the day before the year's first day, so adding month lengths lands on each
        ' month's last day. The loop stops at the month containing tjd and backs off to that
        ' month's day 0.
        now -= 1    '//その年の1月0日にする
        MDays(1) = 28 + UruuCheck(yy, "J")
        For i = 0 To 11
            now += MDays(i)
            If now >= tjd Then
                now -= MDays(i)
                Exit For
            End If
        Next

        ' Day of month plus (month index + 1) × 100: in a leap year, a tjd 64 days after the
        ' year's first day stops at index 2 and gives 5 + 300 = 305.
        dd = CInt(tjd) - CInt(now) + i * 100 + 100

        ' A negative year negates the whole encoded value, so the sign covers year, month and day
        ' together.
        Jd2Jymd = Abs(yy) * 10000 + dd + DayT

        If yy < 0 Then
            Jd2Jymd = -Jd2Jymd
        End If

    End Function

    'ユリウス暦年月日からユリウス通日を求める関数
    Private Function Jymd2Jd(ByVal yy As Integer, ByVal mm As Integer, ByVal dd As Integer) As Double
        ' GetYearDays receives 1996 when yy is a leap year under the Julian rule and 1995
        ' otherwise, and returns dd plus the days of the earlier months.
        Jymd2Jd = GetYearDays(1995 + UruuCheck(yy, "J"), mm, dd)

        ' Years are shifted by 3199 so the multiplication and leap-day count work on non-negative
        ' values for years from −3199 on; one leap day is added per four shifted years.
        yy += 3199 ' JC 0 = 3199
        Jymd2Jd += yy * 365
        Jymd2Jd += Floor((yy + 0.1) / 4)

        Jymd2Jd += Jm3199

    End Function

    Private Function Jd2Gymd(ByVal jd As Double) As Double
        Dim tjd As Double
        Dim DayT As Double
        Dim GYY As Integer
        Dim GJD As Double
        Dim i As Integer
        Dim dd As Integer

        tjd = Floor(jd)

        DayT = jd - tjd
        ' Same year search as Jd2Jymd, using the Gregorian average year length and Gymd2Jd.
        GYY = CInt(Floor((tjd - Gm3199) / 365.2425) - 3199)
        GJD = Gymd2Jd(GYY, 1, 1)
        While (GJD <= tjd)
            GYY += 1
            GJD = Gymd2Jd(GYY, 1, 1)
        End While
        While (tjd < GJD)
            GYY -= 1
            GJD = Gymd2Jd(GYY, 1, 1)
        End While
        GJD -= 1
        MDays(1) = 28 + UruuCheck(GYY, "G")
        For i = 0 To 11
            GJD += MDays(i)
            If GJD >= tjd Then
                GJD -= MDays(i)
                Exit For
            End If
        Next

        dd = CInt(tjd) - CInt(GJD) + i * 100 + 100

        Jd2Gymd = Abs(GYY) * 10000 + dd + DayT
        If GYY < 0 Then
            Jd2Gymd = -Jd2Gymd
        End If

    End Function

    Private Function Gymd2Jd(ByVal yy As Integer, ByVal mm As Integer, ByVal dd As Integer) As Double

        ' Gregorian counterpart of Jymd2Jd, which also removes a leap day per 100 shifted years
        ' and restores one per 400. Gymd2Jd(2000, 1, 1) comes to 2451544, the same as Ymd2Jd(2000,
        ' 1, 1).
        Gymd2Jd = GetYearDays(1995 + UruuCheck(yy, "G"), mm, dd)

        yy += 3199
        Gymd2Jd += yy * 365
        Gymd2Jd += Floor((yy + 0.1) / 4)
        Gymd2Jd -= Floor((yy + 0.1) / 100)
        Gymd2Jd += Floor((yy + 0.1) / 400)
        Gymd2Jd += Gm3199

    End Function

    Private Function UruuCheck(ByVal yy As Integer, ByVal GJflag As String) As Integer
        ' Returns 1 for a leap year. With "J" every fourth year counts; otherwise the Gregorian
        ' rule applies, so 1900 gives 0, 2000 gives 1 and 2023 gives 0. The flag is compared in
        ' upper case, so "j" also works.
        Dim UC As Integer = 0

        If GJflag.ToUpper = "J" Then
            Return CInt(IIf((yy Mod 4) = 0, 1, 0))
        End If

        UC = CInt(IIf((yy Mod 4) = 0, 1, UC))
        UC = CInt(IIf((yy Mod 100) = 0, 0, UC))
        UC = CInt(IIf((yy Mod 400) = 0, 1, UC))

        Return UC
    End Function

    '月の日数を取得する
    Private Function GetMonthDays(ByVal yy As Integer, ByVal mm As Integer) As Integer

        ' Adjusts MDays(1) for yy and then returns the length of month mm; GetYearDays calls it
        ' for the February change and discards the length.
        If (yy Mod 4) = 0 Then MDays(1) = 29
        If yy > 1582 Then    '改暦以降
            If (yy Mod 100) = 0 Then
                MDays(1) = 28
                If (yy Mod 400) = 0 Then
                    MDays(1) = 29
                End If
            End If
        Else
            MDays(1) = 28
        End If
        GetMonthDays = (MDays(mm - 1))

    End Function   '//月の日数

    Private Function GetYearDays(ByVal yy As Integer, ByVal mm As Integer, ByVal dd As Integer) As Double

        Dim ii As Integer
        Dim now As Long
        ' Day of year: dd plus all earlier months, so month 3, day 5 gives 5 + 31 + 29 = 65 when
        ' MDays(1) is 29.
        now = dd '//その月の経過日数を求める
        ii = GetMonthDays(yy, mm)
        GetYearDays = 0
        For ii = 0 To mm - 2
            now += MDays(ii)
        Next

        GetYearDays = now

    End Function

End Class
