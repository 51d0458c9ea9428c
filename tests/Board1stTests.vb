''' <summary>
''' Checks the first-version board control on its own, hosted in a plain form. Calculating 1 May
''' 1980 fills the star, day-eto, wave and zodiac labels and draws both graph images, and
''' SetDataToBoard then loads a person's name, birthday and type index onto the board. With sync
''' switched on, a horizontal scroll of the main graph panel to thumb position 845 sets the step
''' label to 2005. The up, down, load, save and delete buttons follow, with a Yes answer prepared
''' for the delete confirmation. Handlers record every event in a list, and the last assert fixes
''' the order: the scroll's move first, then up, down, read, a save carrying the loaded name, and
''' remove.
''' </summary>
Public Class Board1stTests
    <Fact>
    Public Sub FirstVersionBoardCalculatesLoadsAndRaisesItsEvents()
        Ui.Run(Sub()
                   Dim host As New Form With {.Width = 1250, .Height = 320}
                   Dim b As New ucDalrodorBoard1st
                   host.Controls.Add(b)
                   host.Show()
                   Dim raised As New List(Of String)
                   AddHandler b.MoveMeUp, Sub(ByRef c As ucDalrodorBoard1st) raised.Add("up")
                   AddHandler b.MoveMeDown, Sub(ByRef c As ucDalrodorBoard1st) raised.Add("down")
                   AddHandler b.RemoveMe, Sub(ByRef c As ucDalrodorBoard1st) raised.Add("remove")
                   AddHandler b.ReadData, Sub(ByRef c As ucDalrodorBoard1st) raised.Add("read")
                   AddHandler b.SaveData, Sub(ByRef c As ucDalrodorBoard1st, o As clsPerson, n As clsPerson) raised.Add("save " & n.Name)
                   AddHandler b.MoveGraph, Sub(ByRef c As ucDalrodorBoard1st, y As Integer, s As Integer) raised.Add("move " & y)

                   b.dtBirth.Value = #5/1/1980#
                   b.btnCalc.PerformClick()
                   Assert.Equal("二黒土星", b.lblDStarYear.Text)
                   Assert.Equal("甲戌(11)", b.lblDEtoDay.Text)
                   Assert.Equal("6 (申)", b.lblDWaveOuter.Text)
                   Assert.Equal("牡牛座", b.lblDZodiac.Text)
                   Assert.NotNull(b.picMain.Image)
                   Assert.NotNull(b.picYear.Image)

                   Dim p As New clsPerson With {.Name = "山田", .BirthDay = #1/1/1990#, .Type = 1}
                   b.SetDataToBoard(p)
                   Assert.Equal("山田", b.PersonName)
                   Assert.Equal(#1/1/1990#, b.BirthDay)
                   Assert.Equal(1, b.cmbType.SelectedIndex)

                   b.chkSync.Checked = True
                   Ui.Raise(b.pnlGrpMain, "OnScroll", New ScrollEventArgs(ScrollEventType.ThumbPosition, 0, 845, ScrollOrientation.HorizontalScroll))
                   Assert.Equal("2005年のステップ", b.lblStep.Text)
                   b.btnUp.PerformClick()
                   b.btnDown.PerformClick()
                   b.btnLoad.PerformClick()
                   b.btnSave.PerformClick()
                   Ui.Answer(Ui.Box(DialogResult.Yes))
                   b.btnDelete.PerformClick()
                   Assert.Equal({"move 2005", "up", "down", "read", "save 山田", "remove"}, raised)
               End Sub)
    End Sub
End Class
