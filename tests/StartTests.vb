''' <summary>
''' Drives the licence dialog frmCertify, which showing frmDalrodor opens first. Each test sets the
''' trial Limit and queues scripted answers. It then checks the dialog's labels, the message-box
''' captions in Ui.Seen, the saved trial count and the main window's state.
''' </summary>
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
                   ' Show opens the certify dialog modally, so the queued answer has already run
                   ' when Show returns.
                   Dim main As New frmDalrodor
                   main.Show()
                   Assert.Equal("あと50回試用可能", shown)
                   Assert.Equal(clsSettings.GetInstance.IDKey, idKey)
                   ' A trial start takes one use off the saved count, so 50 becomes 49.
                   Assert.Equal(49, Global.Dalrodor.My.MySettings.Default.Limit)
                   Assert.Contains("試用版", main.Text)
                   Assert.False(main.uctDalrodor01.Certified)
                   main.Close()
               End Sub)
    End Sub
End Class

Public Class CertifyTests
    <Fact>
    Public Sub KeyButtonsAndUsedUpTrials()
        Ui.Run(Sub()
                   clsSettings.GetInstance.Limit = 0
                   Dim c As New frmCertify
                   c.Show()
                   ' Answers the single message box that the certify click below raises when no
                   ' trials are left.
                   Ui.Answer(Ui.Box())
                   Assert.False(c.GetCertified())
                   Assert.Equal("試用できません", c.lblLimit.Text)
                   Assert.False(c.btnUseTry.Enabled)
                   c.btnCertify.PerformClick()
                   Assert.Equal({"試用不可"}, Ui.Seen)
                   c.txtCertifiedKey.Text = "0123456789ABCDEF0123456789ABCDEF"
                   ' A rejected key raises two message boxes, and the dialog stays open with
                   ' DialogResult None.
                   Ui.Answer(Ui.Box(), Ui.Box())
                   c.btnCertify.PerformClick()
                   Assert.Equal(DialogResult.None, c.DialogResult)
                   Assert.Equal({"試用不可", "データ読込", "認証失敗"}, Ui.Seen)
                   clsSettings.GetInstance.Limit = 50
               End Sub)
    End Sub

    <Fact>
    Public Sub QuitEndsWithoutMainWindow()
        Ui.Run(Sub()
                   clsSettings.GetInstance.Limit = 50
                   Ui.Answer(Sub(f) CType(f, frmCertify).btnClose.PerformClick())
                   Dim main As New frmDalrodor
                   main.Show()
                   Application.DoEvents()
                   ' Closing the dialog leaves the main window hidden and uses no trial.
                   Assert.False(main.Visible)
                   Assert.Equal(50, clsSettings.GetInstance.Limit)
               End Sub)
    End Sub
End Class
