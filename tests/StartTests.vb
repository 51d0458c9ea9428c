Public Class StartTests
    <Fact>
    Public Sub TrialStartOpensMainWindowAndCountsDown()
        Ui.Run(Sub()
                   clsSettings.GetInstance.Limit = 50
                   Dim shown As String = "", idKey As String = ""
                   Ui.Answer(Sub(f)
                                 Dim c As frmCertify = f
                                 shown = c.lblLimit.Text
                                 idKey = c.txtIDKey.Text
                                 c.btnUseTry.PerformClick()
                             End Sub)
                   Dim main As New frmDalrodor
                   main.Show()
                   Assert.Equal("あと50回試用可能", shown)
                   Assert.Equal(clsSettings.GetInstance.IDKey, idKey)
                   Assert.Equal(49, Global.Dalrodor.My.MySettings.Default.Limit)
                   Assert.Contains("試用版", main.Text)
                   Assert.False(main.uctDalrodor01.Certified)
                   main.Close()
               End Sub)
    End Sub
End Class
