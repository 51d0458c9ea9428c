Public Class CalcTests
    Private Shared Function Calc(ByVal birth As Date, Optional ByVal strict As Boolean = False, Optional ByVal ignoreTime As Boolean = True) As clsDalrodor
        Dim c As New clsDalrodor With {.BirthDay = birth, .Strict = strict, .IgnoreTime = ignoreTime}
        c.Calc()
        Return c
    End Function

    <Fact>
    Public Sub StandardYearStartsOnTheFourthOrFifthOfFebruary()
        Assert.Equal("九紫火星", Calc(#2/3/2001#).Kyusei.StarYear)
        Assert.Equal("八白土星", Calc(#2/4/2001#).Kyusei.StarYear)
        ' 2000 is a leap year: the border moves to the 5th.
        Assert.Equal("一白水星", Calc(#2/4/2000#).Kyusei.StarYear)
        Assert.Equal("庚辰", Calc(#2/3/2001#).Eto.EtoYear)
        Assert.Equal("辛巳", Calc(#2/4/2001#).Eto.EtoYear)
    End Sub

    <Fact>
    Public Sub StrictYearFollowsTheSunAndTheBirthTime()
        ' 立春 2020 fell on the evening of 4 February.
        Assert.Equal("七赤金星", Calc(#2/4/2020#, True).Kyusei.StarYear)
        Assert.Equal("八白土星", Calc(#2/4/2020 8:00:00 AM#, True, False).Kyusei.StarYear)
        Dim evening = Calc(#2/4/2020 8:00:00 PM#, True, False)
        Assert.Equal("七赤金星", evening.Kyusei.StarYear)
        Assert.Equal("立春", evening.Sekki)
        Assert.Equal("315.081", evening.SunLongitude.ToString("##0.000"))
        ' The 2024 equinox fell within 12:05, whose longitude rounds up to 360.000, read as 0.
        Assert.Equal("春分", Calc(#3/20/2024 12:05:00 PM#, True, False).Sekki)
    End Sub

    <Fact>
    Public Sub DayStarEtoAndMoon()
        Dim c = Calc(#5/1/1980#)
        Assert.Equal("五黄土星", c.Kyusei.StarDay)
        Assert.Equal("甲戌", c.Eto.EtoDay)
        Assert.Equal(11, c.Eto.ValDay)
        Assert.Equal("16.0", c.MoonAge.ToString("#0.0"))
        Assert.Equal("蠍座", c.MoonZodiac)
        Dim d = Calc(#2/3/2021#)
        Assert.Equal("一白水星", d.Kyusei.StarDay)
        Assert.Equal("壬午", d.Eto.EtoDay)
        Assert.Equal("20.9", d.MoonAge.ToString("#0.0"))
        ' The first quarter fell in the last half minute of 17 October 1999, so 18 October is day 8.
        Assert.Equal(10, Calc(#10/20/1999#).MoonAgeQuarter)

        ' On their own, the nine stars have no day star without a day table, and the eto of a
        ' second date is worked out for that date.
        Dim k As New clsKyusei With {.TargetDate = #5/1/1980#}
        k.Calc()
        Assert.Equal("？", k.StarDay)
        Dim e As New clsEto With {.TargetDate = #5/1/1980#}
        e.Calc()
        e.TargetDate = #2/3/2021#
        e.Calc()
        Assert.Equal("庚子", e.EtoYear)
        Assert.Equal("壬午", e.EtoDay)
    End Sub

    <Fact>
    Public Sub WavesWrapFromTwelveBackToOne()
        ' Stars 3 and 4 give 12 Mod 12 = 0, read as 12.
        Dim c = Calc(#1/1/1980#)
        Assert.Equal(12, c.WaveOuter)
        Assert.Equal(7, c.WaveInner)
        c.Calc()
        Assert.Equal(121, c.YearList.Count)
        Assert.Equal(120, c.WaveOuterList.Count)
        Assert.Equal(New Drawing.Point(12, 1), c.WaveOuterList(0))
        Assert.Equal(New Drawing.Point(12, 6), c.WaveOuterList(5))
        Assert.Equal(New Drawing.Point(1, 1), c.WaveOuterList(6))
        Assert.Equal(New Drawing.Point(7, 7), c.WaveInnerList(6))
        Assert.Equal(New Drawing.Point(8, 1), c.WaveInnerList(7))
        Assert.Equal(5, c.CycleList(0))
        Assert.Equal(4, c.CycleList(1))
        Assert.Equal("寅", clsEto.GetJuniShi(12, True))
        Assert.Equal("子", clsEto.GetJuniShi(10, True))
    End Sub

    <Fact>
    Public Sub DifferenceOfTheWaves()
        Assert.Equal("一致", Calc(#4/1/1980#).WaveDiff)
        Assert.Equal("内外6", Calc(#7/10/1980#).WaveDiff)
        Assert.Equal("外3", Calc(#8/28/1980#).WaveDiff)
        ' 12 and 3 are 9 apart, which wraps to inner 3.
        Assert.Equal("内3", Calc(#7/19/1980#).WaveDiff)
    End Sub
End Class
