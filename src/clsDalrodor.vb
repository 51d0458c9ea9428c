' Computes, from a birth date, two wave positions in the range 1 to 12 and a 120-year table of how
' those positions move year by year. Callers set BirthDay, Strict and IgnoreTime, then call Calc.
' Calc passes these to a clsDateInfo instance, takes the outer position from the year and month
' star values and the inner one from the eto day value, and rebuilds the lists in SetAllRange. The
' pass-through properties read that same clsDateInfo, so they show the result of the last Calc.
Imports System.Drawing

Public Class clsDalrodor
    Private bSet As Boolean = False
    Private bStrict As Boolean = False
    Private bIgnoreTime As Boolean = True
    Private dtBirth As Date
    Private intWaveOuter As Integer
    Private intWaveInner As Integer
    Private cDateInfo As New clsDateInfo

    ''' <summary>
    ''' Number of years each of the 12 positions lasts, indexed by position minus 1. SetAllRange
    ''' moves to the next position once this many years have been recorded, so all 12 positions
    ''' cover 80 years.
    ''' </summary>
    Public Shared WP_STEP_YEAR() As Integer = {7, 7, 6, 7, 7, 6, 7, 7, 6, 7, 7, 6}
    Public Shared WP_9_BASE() As Integer = {3, 4, 9, 2, 5, 7, 6, 1, 8}
    Public Shared WP_9_CYCLE() As Integer = {4, 6, 3, 7, 8, 2, 5, 9, 1}
    ''' <summary>
    ''' Indexed by the outer position minus 1; gives the first CycleList entry, the one for the
    ''' birth year.
    ''' </summary>
    Public Shared WP_9_1ST_POS() As Integer = {4, 3, 3, 2, 1, 0, 8, 7, 7, 6, 5, 5}
    Public Shared WP_AGE_RANGE As Integer = 120
    Public Shared CALC_TYPE() As String = {"標準", "厳密", "厳密(時刻)"}

    ''' <summary>
    ''' SetAllRange refills these lists. The outer and inner lists hold one Point per year, where X
    ''' is the position 1 to 12 and Y is the year within that position, starting at 1. The getters
    ''' hand out these same instances, so a list a caller already holds is cleared and refilled by
    ''' the next Calc.
    ''' </summary>
    Private wpOutVal As New List(Of Point)
    Private wpInVal As New List(Of Point)
    Private wpYear As New List(Of Integer)
    Private wp9Cycle As New List(Of Integer)
    Public ReadOnly Property Available() As Boolean
        Get
            Return bSet
        End Get
    End Property
    Public Property BirthDay() As Date
        Get
            Return dtBirth
        End Get
        Set(ByVal value As Date)
            dtBirth = value
        End Set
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
    Public ReadOnly Property WaveOuter() As Integer
        Get
            Return intWaveOuter
        End Get
    End Property
    Public ReadOnly Property WaveInner() As Integer
        Get
            Return intWaveInner
        End Get
    End Property
    ''' <summary>
    ''' Folds the difference into -5..6: outer 2 and inner 11 give -9, raised to 3, so the result is
    ''' "外3"; outer 11 and inner 2 give 9, lowered to -3, so the result is "内3". Case 6 must stay
    ''' before Case Is &gt; 0. Before Calc both values are 0, which gives "一致".
    ''' </summary>
    Public ReadOnly Property WaveDiff() As String
        Get
            Dim strRet As String = ""
            Dim intDiff As Integer = (intWaveOuter - intWaveInner)
            If (intDiff < -5) Then intDiff = intDiff + 12
            If (intDiff > 6) Then intDiff = intDiff - 12

            Select Case intDiff
                Case 0
                    strRet = "一致"
                Case 6
                    strRet = "内外6"
                Case Is > 0
                    strRet = "外" & intDiff.ToString
                Case Is < 0
                    strRet = "内" & (intDiff * -1).ToString
            End Select

            Return strRet
        End Get
    End Property
    Public ReadOnly Property Kyusei() As clsKyusei
        Get
            Return cDateInfo.Kyusei
        End Get
    End Property

    Public ReadOnly Property Eto() As clsEto
        Get
            Return cDateInfo.Eto
        End Get
    End Property

    Public ReadOnly Property Sekki() As String
        Get
            Return cDateInfo.Longitude.SekkiName
        End Get
    End Property
    Public ReadOnly Property SekkiBorder() As Boolean
        Get
            Return cDateInfo.Longitude.SekkiBorder
        End Get
    End Property
    Public ReadOnly Property MoonAge() As Double
        Get
            Return cDateInfo.Longitude.MoonAge
        End Get
    End Property
    Public ReadOnly Property MoonAgeQuarter() As Integer
        Get
            Return cDateInfo.Longitude.MoonAgeQuarter
        End Get
    End Property
    Public ReadOnly Property MoonAgeFull() As Integer
        Get
            Return cDateInfo.Longitude.MoonAgeFull
        End Get
    End Property
    Public ReadOnly Property SunLongitude() As Double
        Get
            Return cDateInfo.Longitude.SunLongitude
        End Get
    End Property
    Public ReadOnly Property MoonLongitude() As Double
        Get
            Return cDateInfo.Longitude.MoonLongitude
        End Get
    End Property
    Public ReadOnly Property SunZodiac() As String
        Get
            Return cDateInfo.Longitude.SunZodiacName
        End Get
    End Property
    Public ReadOnly Property MoonZodiac() As String
        Get
            Return cDateInfo.Longitude.MoonZodiacName
        End Get
    End Property
    Public ReadOnly Property SunBorder() As Boolean
        Get
            Return cDateInfo.Longitude.SunZodiacBorder
        End Get
    End Property
    Public ReadOnly Property MoonBorder() As Boolean
        Get
            Return cDateInfo.Longitude.MoonZodiacBorder
        End Get
    End Property
    Public ReadOnly Property YearList() As List(Of Integer)
        Get
            Return wpYear
        End Get
    End Property
    Public ReadOnly Property WaveOuterList() As List(Of Point)
        Get
            Return wpOutVal
        End Get
    End Property
    Public ReadOnly Property WaveInnerList() As List(Of Point)
        Get
            Return wpInVal
        End Get
    End Property
    Public ReadOnly Property CycleList() As List(Of Integer)
        Get
            Return wp9Cycle
        End Get
    End Property

    Public Sub New()
        Reset()
    End Sub
    Public Sub Reset()
        bSet = False
        bStrict = False
        dtBirth = Now
        cDateInfo.Reset()
    End Sub
    Public Sub Calc()
        With cDateInfo
            .TargetDate = dtBirth
            .Strict = bStrict
            .IgnoreTime = bIgnoreTime
            ' A new clsDayKyusei for the birth year is passed on every call, so a changed birth
            ' year always gets tables for that year.
            .SetDayKyusei(New clsDayKyusei(dtBirth.Year))

            .Calc()
        End With

        ' Wraps the product of the year and month stars into 1 to 12. Stars 7 and 5 give 35 Mod 12
        ' = 11. Stars 3 and 4 give 0, which is stored as 12.
        intWaveOuter = (cDateInfo.Kyusei.ValStarYear * cDateInfo.Kyusei.ValStarMonth) Mod 12
        If (intWaveOuter = 0) Then intWaveOuter = 12

        ' Same wrap for the inner position after adding 9: a day value of 3 gives 0, stored as 12,
        ' and a value of 4 gives 1.
        intWaveInner = (cDateInfo.Eto.ValDayShi + 9) Mod 12
        If (intWaveInner = 0) Then intWaveInner = 12

        ' SetAllRange reads both positions, so it must run after they are set.
        SetAllRange()

        bSet = True
    End Sub
    ''' <summary>
    ''' Each wave keeps a 0-based position and a count of the years already spent there. Each Point
    ''' is added before its counters advance, so entry k of the Point lists describes YearList(k);
    ''' YearList and CycleList end with one extra entry, 121 in all. From outer position 1 the
    ''' points run (1,1) to (1,7), (2,1) to (2,7), (3,1) to (3,6), then (4,1).
    ''' </summary>
    Private Sub SetAllRange()
        Dim intstepOuter As Integer = 0
        Dim intOuterVal As Integer = intWaveOuter - 1
        Dim intstepInner As Integer = 0
        Dim intInnerVal As Integer = intWaveInner - 1

        Dim intAge As Integer

        wpOutVal.Clear()
        wpInVal.Clear()
        wpYear.Clear()
        wp9Cycle.Clear()
        wpYear.Add(dtBirth.Year)
        ' Each later year adds 8 Mod 9, which steps the value down by one and wraps 0 to 8: 4, 3,
        ' 2, 1, 0, 8, 7.
        wp9Cycle.Add(WP_9_1ST_POS(intOuterVal))
        For intAge = 1 To WP_AGE_RANGE
            wpYear.Add(wpYear.Last + 1)
            wp9Cycle.Add((wp9Cycle.Last + 8) Mod 9)

            wpOutVal.Add(New Point(intOuterVal + 1, intstepOuter + 1))
            intstepOuter = intstepOuter + 1
            If (intstepOuter >= WP_STEP_YEAR(intOuterVal)) Then
                intstepOuter = 0
                intOuterVal = (intOuterVal + 1) Mod 12
            End If

            wpInVal.Add(New Point(intInnerVal + 1, intstepInner + 1))
            intstepInner = intstepInner + 1
            If (intstepInner >= WP_STEP_YEAR(intInnerVal)) Then
                intstepInner = 0
                intInnerVal = (intInnerVal + 1) Mod 12
            End If
        Next
    End Sub
End Class
