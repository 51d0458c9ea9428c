''' <summary>
''' Drives the boards of the main form through the Ui helpers: calculation results and the input
''' lock, how each calc type uses the birth time, scroll and click following the year, per-year
''' notes, and relations, ordering, sync, shrinking and removal across several panels. Each test
''' runs its body inside Ui.Run and opens the form with Ui.OpenMain, then reaches boards as
''' uctDalrodor01 or through flpMain.Controls. Answers for dialogs are set up with Ui.Answer before
''' the click that opens them, and Ui.Seen is compared against the titles of the boxes that were
''' shown.
''' </summary>
Public Class BoardTests
    <Fact>
    Public Sub CalculateShowsTheWavesAndLocksTheInputs()
        Ui.Run(Sub()
                   Dim main = Ui.OpenMain()
                   Dim b = main.uctDalrodor01
                   Ui.Calc(b, #5/1/1980#)
                   Assert.Equal("二黒土星", b.lblDStarYear.Text)
                   Assert.Equal("九紫火星", b.lblDStarMonth.Text)
                   Assert.Equal("五黄土星", b.lblDStarDay.Text)
                   Assert.Equal("庚申(57)", b.lblDEtoYear.Text)
                   Assert.Equal("甲戌(11)", b.lblDEtoDay.Text)
                   Assert.Equal("6 (申)", b.lblDWaveOuter.Text)
                   ' With the default calc type the inner wave and the difference stay a dash;
                   ' CalcTypesUseTheBirthTimeOnlyWhenTimed shows them filled in under type 1.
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
                   ' A calculation locks the birth input, and unlocking re-enables it while load
                   ' stays disabled.
                   Assert.False(b.dtBirth.Enabled)
                   b.btnUnlock.PerformClick()
                   Assert.True(b.dtBirth.Enabled)
                   Assert.False(b.btnLoad.Enabled)

                   ' Another birthday's year cycle is drawn as on a new panel, with its own birth-year row.
                   Ui.Calc(b, #1/1/1990#)
                   ' The new panel is added after the first, so it sits at flpMain index 1.
                   main.btnAddPanel.PerformClick()
                   Dim c As ucDalrodorBoard = main.flpMain.Controls(1)
                   Ui.Calc(c, #1/1/1990#)
                   Dim x As Drawing.Bitmap = b.picYear.Image, y As Drawing.Bitmap = c.picYear.Image
                   ' Compares every pixel of the two year images through one flat index, where p
                   ' maps to column p Mod width and row p \ width. For a width of 100, p = 250 is
                   ' pixel (50, 2). Both images are indexed by the first image's size.
                   Assert.True(Enumerable.Range(0, x.Width * x.Height).All(Function(p) x.GetPixel(p Mod x.Width, p \ x.Width) = y.GetPixel(p Mod x.Width, p \ x.Width)))
               End Sub)
    End Sub

    <Fact>
    Public Sub CalcTypesUseTheBirthTimeOnlyWhenTimed()
        Ui.Run(Sub()
                   Dim b = Ui.OpenMain(True).uctDalrodor01
                   b.dtBirthTime.Value = Date.Parse("08:00:00")
                   ' On 4 Feb 2020 with 8:00 set, type 1 keeps the birthday date-only and gives
                   ' 七赤金星, while type 2 below carries the time into BirthDay and gives 八白土星.
                   Ui.Calc(b, #2/4/2020#, 1)
                   Assert.Equal("七赤金星", b.lblDStarYear.Text)
                   Assert.Equal(#2/4/2020#, b.BirthDay)
                   Assert.NotEqual("-", b.lblDWaveInner.Text)
                   Assert.NotEqual("-", b.lblDDiff.Text)
                   ' Each new calculation needs an unlock first, because a calculation locks the
                   ' inputs.
                   b.btnUnlock.PerformClick()
                   Ui.Calc(b, #2/4/2020#, 2)
                   Assert.Equal("八白土星", b.lblDStarYear.Text)
                   Assert.Equal(#2/4/2020 8:00:00 AM#, b.BirthDay)
                   b.btnUnlock.PerformClick()
                   ' Type 0 also gives 八白土星 for the same day.
                   Ui.Calc(b, #2/4/2020#, 0)
                   Assert.Equal("八白土星", b.lblDStarYear.Text)
                   b.btnUnlock.PerformClick()
                   ' Reset returns the birth time to midnight.
                   b.btnReset.PerformClick()
                   Assert.Equal(TimeSpan.Zero, b.dtBirthTime.Value.TimeOfDay)
               End Sub)
    End Sub
End Class

Public Class BoardMoveTests
    <Fact>
    Public Sub ScrollAndClickFollowTheYear()
        Ui.Run(Sub()
                   Dim b = Ui.OpenMain().uctDalrodor01
                   Ui.Calc(b, #5/1/1980#)
                   ' The scroll lands on 2003 for a 1980 birth, so the age label reads 2003 − 1980
                   ' = 23, and the year list selects the same year.
                   Ui.ScrollZoom(b, 1200)
                   Assert.Equal("2003年", b.lblStep.Text)
                   Assert.Equal(" 23歳", b.lblAge.Text)
                   Assert.Equal(288 + 120, b.pnlFrame.Left)
                   Assert.StartsWith("2003", b.lblYear.Text)
                   Assert.Equal("2003", CType(b.lstYear.SelectedItem, clsEvents).Year.ToString())
                   ' A left click at x = 138 on the overview image gives a tooltip for the same
                   ' year and age as the scroll.
                   Ui.Raise(b.picAll, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 138, 50, 0))
                   Dim tip As ToolTip = Ui.Field(b, "info")
                   Assert.StartsWith("2003年　 23歳", tip.GetToolTip(b.picAll))
                   ' The display button toggles the board between a height of 35 with caption 再表示
                   ' and a height of 300 with caption 縮小.
                   b.btnDisplay.PerformClick()
                   Assert.Equal(35, b.Height)
                   Assert.Equal("再表示", b.btnDisplay.Text)
                   b.btnDisplay.PerformClick()
                   Assert.Equal(300, b.Height)
                   Assert.Equal("縮小", b.btnDisplay.Text)
               End Sub)
    End Sub
End Class

Public Class NoteTests
    <Fact>
    Public Sub NotesAreKeptPerYearAndMarked()
        Ui.Run(Sub()
                   Dim b = Ui.OpenMain().uctDalrodor01
                   Ui.Calc(b, #5/1/1980#)
                   ' The year list has 121 entries, starting at the birth year, so index i is 1980
                   ' + i: index 20 is 2000 and index 30 is 2010.
                   b.btnEventsSwitch.PerformClick()
                   Assert.True(b.lstYear.Visible)
                   Assert.Equal(121, b.lstYear.Items.Count)
                   b.lstYear.SelectedIndex = 20
                   b.txtEvent.Text = "結婚"
                   ' Leaving a year with a typed note stores it and marks that year's entry with "
                   ' *". Selecting another entry also moves the step label to its year.
                   b.lstYear.SelectedIndex = 21
                   Assert.Equal("2000 *", b.lstYear.Items(20).ToString())
                   Assert.Equal("2001", b.lstYear.Items(21).ToString())
                   Assert.Equal("2001年", b.lblStep.Text)
                   b.lstYear.SelectedIndex = 20
                   Assert.Equal("2000年", b.lblStep.Text)
                   Assert.Equal("結婚", b.txtEvent.Text)
                   b.lstYear.SelectedIndex = 21

                   ' With auto-save off, the update button is enabled, rewind drops unsaved text,
                   ' and leaving the year stores nothing until update is clicked.
                   b.chkAutoSave.Checked = False
                   Assert.True(b.btnUpdate.Enabled)
                   b.txtEvent.Text = "転職"
                   b.btnRewind.PerformClick()
                   Assert.Equal("", b.txtEvent.Text)
                   b.txtEvent.Text = "転職"
                   b.lstYear.SelectedIndex = 22
                   Assert.Equal("2001", b.lstYear.Items(21).ToString())
                   b.lstYear.SelectedIndex = 21
                   b.txtEvent.Text = "転職"
                   b.btnUpdate.PerformClick()
                   Assert.Equal("2001 *", b.lstYear.Items(21).ToString())
                   b.lstYear.SelectedIndex = 20
                   Assert.Equal("結婚", b.txtEvent.Text)
                   ' A drag ends with several scroll events at one position.
                   Ui.ScrollZoom(b, 1200)
                   Ui.ScrollZoom(b, 1200)
                   ' After the repeated scroll events, selecting index 30 still moves the step to
                   ' 2010, so the scroll does not override the list selection.
                   b.lstYear.SelectedIndex = 30
                   Assert.Equal("2010年", b.lblStep.Text)
                   ' A click on the year already selected, with a note typed and auto-save on.
                   b.chkAutoSave.Checked = True
                   b.txtEvent.Text = "留学"
                   ' Raising the selection-changed event on the entry already selected still
                   ' stores the note and marks 2010, without moving the step.
                   Ui.Raise(b.lstYear, "OnSelectedValueChanged", EventArgs.Empty)
                   Assert.Equal("2010 *", b.lstYear.Items(30).ToString())
                   Assert.Equal("留学", b.txtEvent.Text)
                   Assert.Equal("2010年", b.lblStep.Text)
                   b.lstYear.SelectedIndex = 31
                   Assert.Equal("2011年", b.lblStep.Text)
                   b.lstYear.SelectedIndex = 30
                   Assert.Equal("2010年", b.lblStep.Text)
                   Assert.Equal("留学", b.txtEvent.Text)
                   ' A new calculation lists the notes as edited.
                   b.btnUnlock.PerformClick()
                   ' Recalculating keeps both stored notes and their marks.
                   b.btnCalc.PerformClick()
                   Assert.Equal("2000 *", b.lstYear.Items(20).ToString())
                   Assert.Equal("2010 *", b.lstYear.Items(30).ToString())
               End Sub)
    End Sub
End Class

Public Class PanelTests
    <Fact>
    Public Sub PanelsShowRelationsMoveSyncAndGo()
        Ui.Run(Sub()
                   Dim main = Ui.OpenMain(True)
                   main.btnAddPanel.PerformClick()
                   Assert.Equal(2, main.flpMain.Controls.Count)
                   Dim a = main.uctDalrodor01
                   Dim b As ucDalrodorBoard = main.flpMain.Controls(1)
                   Ui.Calc(a, #5/1/1980#)
                   Ui.Calc(b, #1/1/1990#)
                   ' The relation number is (wa + wb) Mod 12, with 0 read as 12. For wa = 6 and wb
                   ' = 6 the sum is 12, which gives 0 and is shown as 12; for wb = 8 the sum 14
                   ' gives 2.
                   Dim wa = a.WaveOuter, wb = b.WaveOuter
                   Assert.Equal(6, wa)
                   Dim rel = If((wa + wb) Mod 12 = 0, 12, (wa + wb) Mod 12).ToString()
                   ' The relation shows on the upper board's downside and the lower board's
                   ' upside, and each board's open side shows "－".
                   Assert.Equal("－", a.lblDUpside.Text)
                   Assert.Equal(rel, a.lblDDownside.Text)
                   Assert.Equal(rel, b.lblDUpside.Text)
                   Assert.Equal("－", b.lblDDownside.Text)
                   Assert.False(a.CanUp)
                   Assert.True(b.CanUp)

                   ' Moving b up makes it the first control, so a can then move up but not down.
                   b.btnUp.PerformClick()
                   Assert.Same(b, main.flpMain.Controls(0))
                   Assert.True(a.CanUp)
                   Assert.False(a.CanDown)

                   a.chkSync.Checked = True
                   b.chkSync.Checked = True
                   ' With both boards synced, one scroll moves both. The same scroll gave 2003 for
                   ' a 1980 birth, and here b, born 1990, lands on 2013, the same 23 years on,
                   ' while a follows to 2013.
                   Ui.ScrollZoom(b, 1200)
                   Assert.Equal("2013年", b.lblStep.Text)
                   Assert.Equal("2013年", a.lblStep.Text)

                   ' A No answer keeps the panel and Yes removes it; each delete shows one 確認 box.
                   Ui.Answer(Ui.Box(DialogResult.No))
                   b.btnDelete.PerformClick()
                   Assert.Equal(2, main.flpMain.Controls.Count)
                   Ui.Answer(Ui.Box(DialogResult.Yes))
                   b.btnDelete.PerformClick()
                   Assert.Equal(1, main.flpMain.Controls.Count)
                   Assert.Equal({"確認", "確認"}, Ui.Seen)
               End Sub)
    End Sub

    <Fact>
    Public Sub AllPanelsSyncShrinkAndGoTogether()
        Ui.Run(Sub()
                   Dim main = Ui.OpenMain(True)
                   main.btnAddPanel.PerformClick()
                   main.btnAddPanel.PerformClick()
                   ' The board list is taken once, so the later asserts check these same three
                   ' boards.
                   Dim boards = main.flpMain.Controls.OfType(Of ucDalrodorBoard).ToList()
                   ' The main sync button switches Sync on every board and toggles its caption
                   ' between 連動解除 and its default.
                   main.btnSync.PerformClick()
                   Assert.True(boards.All(Function(x) x.Sync))
                   Assert.Equal("連動解除", main.btnSync.Text)
                   main.btnSync.PerformClick()
                   Assert.True(boards.All(Function(x) Not x.Sync))
                   ' Showing toggles every board at once: hidden boards shrink to a height of 35
                   ' and the caption becomes すべて再表示.
                   main.btnShow.PerformClick()
                   Assert.True(boards.All(Function(x) Not x.ShowGraph AndAlso x.Height = 35))
                   Assert.Equal("すべて再表示", main.btnShow.Text)
                   main.btnShow.PerformClick()
                   Assert.True(boards.All(Function(x) x.ShowGraph))

                   Ui.Answer(Ui.Box(DialogResult.Yes))
                   ' One 削除確認 answered Yes removes every panel, including the starting board.
                   main.btnRemove.PerformClick()
                   Assert.Equal(0, main.flpMain.Controls.Count)
                   Assert.Equal({"削除確認"}, Ui.Seen)
               End Sub)
    End Sub
End Class
