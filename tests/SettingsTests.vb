''' <summary>
''' Checks that the settings dialog opened from the main window applies and saves colour and zoom,
''' and that Cancel discards changes. A scripted answer fills the modal frmSettings. The test then
''' reads the main form, the board's colour and private size fields, and the reloaded saved
''' settings, and a Finally block restores colour and zoom.
''' </summary>
Public Class SettingsTests
    <Fact>
    Public Sub SettingsRegisterRankColourAndSizeAndKeepThem()
        Ui.Run(Sub()
                   Dim main = Ui.OpenMain(True)
                   Dim b = main.uctDalrodor01
                   Ui.Calc(b, #5/1/1980#)
                   Dim seen As New List(Of String)
                   ' Queued before the button click because the dialog is modal: the action runs
                   ' from its message loop, so seen is complete once PerformClick returns.
                   Ui.Answer(Sub(f)
                                 Dim s As frmSettings = f
                                 seen.Add(s.lblRankName.Text & ":" & s.btnSetRank.Text)
                                 s.txtRankCD.Text = "1"
                                 s.btnSetRank.PerformClick()
                                 seen.Add(s.lblRankName.Text & ":" & s.txtRankCD.Enabled)
                                 s.rdoColor2.Checked = True
                                 s.rdoZoom.Checked = True
                                 s.btnApply.PerformClick()
                             End Sub)
                   main.btnSettings.PerformClick()
                   Try
                       ' The second entry is taken after registering rank code 1, with the code
                       ' box still enabled, and the saved RankCD stays empty.
                       Assert.Equal({"ランク未設定:登録", "入力内容が不正です:True"}, seen)
                       Assert.EndsWith("（ランク未設定）", main.Text)
                       Assert.Equal(12, main.Font.Size)
                       Assert.Equal(clsColor.GetInstance.WaveOutLight(2), b.lblWaveOuter.BackColor)
                       Assert.Equal(400, CInt(Ui.Field(b, "intPanelHeightMax")))
                       Assert.Equal(45, CInt(Ui.Field(b, "WAVE_WIDTH_ZOOM")))
                       Dim saved = Global.Dalrodor.My.MySettings.Default
                       ' Reload rereads the stored values, so these checks see what Apply saved
                       ' rather than in-memory state.
                       saved.Reload()
                       Assert.Equal(2, saved.ColorType)
                       Assert.Equal(1, saved.Zoom)
                       Assert.Equal("", saved.RankCD)

                       Ui.Answer(Sub(f)
                                     Dim s As frmSettings = f
                                     s.rdoColor3.Checked = True
                                     s.rdoNormal.Checked = True
                                     ' Cancel after choosing colour 3 and normal size must leave
                                     ' the saved colour type 2 and font size 12.
                                     s.btnCancel.PerformClick()
                                 End Sub)
                       main.btnSettings.PerformClick()
                       saved.Reload()
                       Assert.Equal(2, saved.ColorType)
                       Assert.Equal(12, main.Font.Size)
                   Finally
                       ' Runs even when an assertion fails, saving colour type 1 and zoom 0 so
                       ' other tests start from them.
                       Dim settings = clsSettings.GetInstance
                       settings.ColorType = 1
                       settings.Zoom = 0
                       settings.Save()
                       clsColor.GetInstance.ColorSet = 1
                   End Try
               End Sub)
    End Sub
End Class
