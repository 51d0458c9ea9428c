Public Class BoardTests
    <Fact>
    Public Sub CalculateShowsTheWavesAndLocksTheInputs()
        Ui.Run(Sub()
                   Dim main = Ui.OpenMain()
                   Dim b = main.uctDalrodor01
                   Ui.Calc(b, #5/1/1980#)
                   Assert.Equal("二黒土星", b.lblDStarYaer.Text)
                   Assert.Equal("九紫火星", b.lblDStarMonth.Text)
                   Assert.Equal("五黄土星", b.lblDStarDay.Text)
                   Assert.Equal("庚申(57)", b.lblDEtoYear.Text)
                   Assert.Equal("甲戌(11)", b.lblDEtoDay.Text)
                   Assert.Equal("6 (申)", b.lblDWaveOuter.Text)
                   Assert.Equal("-", b.lblDWaveInner.Text)
                   Assert.Equal("-", b.lblDDiff.Text)
                   Assert.Equal("穀雨", b.lblDSekki.Text)
                   Assert.Equal("40.406", b.lblDSunLongitude.Text)
                   Assert.Equal("牡牛座", b.lblDSunZodiac.Text)
                   Assert.Equal("蠍座", b.lblDMoonZodiac.Text)
                   Assert.Equal("16.0", b.lblDMoonAge.Text)
                   Assert.NotNull(b.picAll.Image)
                   Assert.NotNull(b.picZoom.Image)
                   Assert.NotNull(b.picYear.Image)
                   Assert.NotNull(b.picYearWave.Image)
                   Assert.False(b.dtBirth.Enabled)
                   b.btnUnlock.PerformClick()
                   Assert.True(b.dtBirth.Enabled)
                   Assert.False(b.btnLoad.Enabled)
               End Sub)
    End Sub
End Class

Public Class BoardMoveTests
    <Fact>
    Public Sub ScrollAndClickFollowTheYear()
        Ui.Run(Sub()
                   Dim b = Ui.OpenMain().uctDalrodor01
                   Ui.Calc(b, #5/1/1980#)
                   Ui.ScrollZoom(b, 1200)
                   Assert.Equal("2003年", b.lblStep.Text)
                   Assert.Equal(" 23歳", b.lblAge.Text)
                   Assert.StartsWith("2003", b.lblYear.Text)
                   Assert.Equal("2003", CType(b.lstYear.SelectedItem, clsEvents).Year.ToString())
                   Ui.Raise(b.picAll, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 138, 50, 0))
                   Dim tip As ToolTip = Ui.Field(b, "info")
                   Assert.StartsWith("2003年　 23歳", tip.GetToolTip(b.picAll))
                   b.btnDisplay.PerformClick()
                   Assert.Equal(35, b.Height)
                   Assert.Equal("再表示", b.btnDisplay.Text)
                   b.btnDisplay.PerformClick()
                   Assert.Equal(300, b.Height)
                   Assert.Equal("縮小", b.btnDisplay.Text)
               End Sub)
    End Sub
End Class
