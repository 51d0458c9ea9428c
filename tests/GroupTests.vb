Imports System.IO

Public Class GroupTests
    ''' <summary>
    ''' Adds a panel at the end, names it, calculates it and saves its person with the name as kana,
    ''' so group saves below have saved members to refer to.
    ''' </summary>
    Private Shared Function AddSavedPanel(ByVal main As frmDalrodor, ByVal name As String, ByVal birth As Date) As ucDalrodorBoard
        main.btnAddPanel.PerformClick()
        Dim b As ucDalrodorBoard = main.flpMain.Controls(main.flpMain.Controls.Count - 1)
        b.txtName.Text = name
        Ui.Calc(b, birth)
        PersonTests.SaveBoard(b, name)
        Return b
    End Function

    <Fact>
    Public Sub SaveGroupChecksItsPanelsAndWritesItsMembers()
        Ui.Run(Sub()
                   Dim dir = Ui.ClearData()
                   Dim main = Ui.OpenMain(True)
                   ' Three attempts are each refused with a グループ保存 box: with no group name, then
                   ' with a name while the panel holds no saved person, then after adding another
                   ' unsaved panel.
                   Ui.Answer(Ui.Box(), Ui.Box(), Ui.Box())
                   main.btnSave.PerformClick()
                   main.txtName.Text = "家族"
                   main.btnSave.PerformClick()
                   main.btnAddPanel.PerformClick()
                   main.btnSave.PerformClick()
                   Assert.Equal({"グループ保存", "グループ保存", "グループ保存"}, Ui.Seen)

                   Ui.Answer(Ui.Box(DialogResult.Yes))
                   ' Removing every panel first leaves only the saved members added next.
                   main.btnRemove.PerformClick()
                   AddSavedPanel(main, "父", #5/1/1950#)
                   AddSavedPanel(main, "母", #6/1/1952#)
                   ' Sync is turned on so that the saved group records AllSync and linked members.
                   main.btnSync.PerformClick()
                   Dim members As New List(Of String)
                   ' The save dialog lists the members in panel order and keeps the public option
                   ' disabled, since both members were saved as private. Choosing category 1 gives
                   ' the file suffix "01".
                   Ui.Answer(Sub(f)
                                 Dim g As frmSaveGroup = f
                                 members.AddRange(g.clbMembersList.Items.Cast(Of String))
                                 Assert.False(g.chkGCmn.Enabled)
                                 g.cmbCategory.SelectedIndex = 1
                                 g.txtMemo.Text = "うち"
                                 g.btnSave.PerformClick()
                             End Sub, Ui.Box())
                   main.btnSave.PerformClick()
                   Assert.Equal({"父", "母"}, members)
                   ' A successful group save hides the unsaved marker.
                   Assert.False(main.lblSaveState.Visible)
                   Dim files = Directory.GetFiles(dir, "*.tgp")
                   Assert.Single(files)
                   ' The group file name is PRV, ten hex digits, and the category as two digits.
                   Assert.Matches("^PRV[0-9A-F]{10}01\.tgp$", Path.GetFileName(files(0)))
                   Dim grp = New clsFileIO().ReadGroupData(Path.GetFileName(files(0)))
                   Assert.Equal("家族", grp.Name)
                   Assert.Equal(1, grp.Category)
                   Assert.Equal("うち", grp.Memo)
                   Assert.True(grp.AllSync)
                   Assert.Equal({"父", "母"}, {grp.PersonNames(0), grp.PersonNames(1)})
                   Assert.True(grp.PersonLinked(0))
                   Assert.True(grp.PersonShow(1))

                   ' Saved again with a third member, leaving the second out.
                   AddSavedPanel(main, "子", #7/1/1980#)
                   members.Clear()
                   Ui.Answer(Sub(f)
                                 Dim g As frmSaveGroup = f
                                 members.AddRange(g.clbMembersList.Items.Cast(Of String))
                                 g.clbMembersList.SetItemChecked(1, False)
                                 g.btnSaveOverwrite.PerformClick()
                             End Sub, Ui.Box())
                   main.btnSave.PerformClick()
                   Assert.Equal({"父", "母", "子"}, members)
                   files = Directory.GetFiles(dir, "*.tgp")
                   Assert.Single(files)
                   grp = New clsFileIO().ReadGroupData(Path.GetFileName(files(0)))
                   Assert.Equal(2, grp.PersonKeys.Count)
                   Assert.Equal({"父", "子"}, {grp.PersonNames(0), grp.PersonNames(1)})
                   ' The stored key of the second member resolves through GetFileName to the
                   ' person file of 子.
                   Assert.Equal("子", New clsFileIO().ReadPersonData(New clsFileIO().GetFileName(grp.PersonKey(1), True)).Name)
               End Sub)
    End Sub

    <Fact>
    Public Sub LoadGroupListsByCategoryAndRebuildsThePanels()
        Ui.Run(Sub()
                   Dim dir = Ui.ClearData()
                   Dim main = Ui.OpenMain(True)
                   Ui.Answer(Ui.Box(DialogResult.Yes))
                   main.btnRemove.PerformClick()
                   AddSavedPanel(main, "父", #5/1/1950#)
                   AddSavedPanel(main, "母", #6/1/1952#)
                   main.btnSync.PerformClick()
                   main.txtName.Text = "家族"
                   Ui.Answer(Sub(f)
                                 Dim g As frmSaveGroup = f
                                 g.cmbCategory.SelectedIndex = 1
                                 g.btnSave.PerformClick()
                             End Sub, Ui.Box())
                   main.btnSave.PerformClick()
                   ' Two Yes answers are prepared for the removal, after which the group name is
                   ' cleared.
                   Ui.Answer(Ui.Box(DialogResult.Yes), Ui.Box(DialogResult.Yes))
                   main.btnRemove.PerformClick()
                   Assert.Equal("", main.txtName.Text)

                   Dim seen As New List(Of String)
                   Ui.Answer(Sub(f)
                                 Dim s As frmSelect = f
                                 Dim list = Function(l As ListBox) String.Join(",", l.Items.Cast(Of Object))
                                 ' The category combo has 21 entries, and the list opens with
                                 ' every group. Index 2 holds category 1, saved above, while
                                 ' indexes 1 and 12 list nothing.
                                 seen.Add(s.cmbCategory.Items.Count & ":" & list(s.lbxGroup))
                                 s.cmbCategory.SelectedIndex = 1
                                 seen.Add(list(s.lbxGroup))
                                 ' The public category with the private one's number lists no private group.
                                 s.cmbCategory.SelectedIndex = 12
                                 seen.Add(list(s.lbxGroup))
                                 s.cmbCategory.SelectedIndex = 2
                                 seen.Add(list(s.lbxGroup))
                                 s.lbxGroup.SelectedIndex = 0
                                 ' Selecting the group lists its members in saved order.
                                 seen.Add(list(s.lbxPerson))
                                 s.btnSelect.PerformClick()
                             End Sub)
                   main.btnLoad.PerformClick()
                   Assert.Equal({"21:家族", "", "", "家族", "父,母"}, seen)
                   Assert.Equal("家族", main.txtName.Text)
                   Dim boards = main.flpMain.Controls.OfType(Of ucDalrodorBoard).ToList()
                   Assert.Equal({"父", "母"}, boards.Select(Function(b) b.PersonName))
                   ' Loading rebuilds one calculated, synced board per member and turns the main
                   ' sync caption to 連動解除, with saving disabled until something changes.
                   Assert.True(boards.All(Function(b) b.Sync AndAlso b.lblDStarYear.Text <> "？"))
                   Assert.Equal("連動解除", main.btnSync.Text)
                   Assert.False(main.btnSave.Enabled)

                   main.txtName.Text = "わが家"
                   ' Renaming the group and validating the name enables saving again.
                   Ui.Raise(main.txtName, "OnValidated", EventArgs.Empty)
                   Dim before As String = ""
                   Ui.Answer(Sub(f)
                                 Dim g As frmSaveGroup = f
                                 before = g.txtBName.Text & ":" & String.Join(",", g.clbMembersList.Items.Cast(Of String))
                                 g.btnSaveOverwrite.PerformClick()
                             End Sub, Ui.Box())
                   main.btnSave.PerformClick()
                   ' The save dialog still shows the stored name 家族, and overwriting replaces it,
                   ' leaving one file that now reads わが家.
                   Assert.Equal("家族:父,母", before)
                   Dim files = Directory.GetFiles(dir, "*.tgp")
                   Assert.Single(files)
                   Assert.Equal("わが家", New clsFileIO().ReadGroupData(Path.GetFileName(files(0))).Name)
               End Sub)
    End Sub
End Class
