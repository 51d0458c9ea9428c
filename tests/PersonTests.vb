Imports System.IO

Public Class PersonTests
    ''' <summary>Saves the board's person through 保存 and frmSavePerson.</summary>
    Friend Shared Sub SaveBoard(ByVal b As ucDalrodorBoard, ByVal kana As String, Optional ByVal overwrite As Boolean = False, Optional ByVal common As Boolean = False)
        Ui.Answer(Sub(f)
                      Dim s As frmSavePerson = f
                      s.txtKana.Text = kana
                      s.txtMemo.Text = "memo " & kana
                      s.chkPCmn.Checked = common
                      ' Save writes a new record and overwrite replaces the board's saved one,
                      ' which keeps the same file for a private person.
                      If overwrite Then s.btnSaveOverwrite.PerformClick() Else s.btnSave.PerformClick()
                  End Sub, Ui.Box())
        b.btnSave.PerformClick()
    End Sub

    ''' <summary>Calculates 山田太郎 on a board and notes 結婚 for the year 2000.</summary>
    Private Shared Sub Taro(ByVal b As ucDalrodorBoard)
        b.txtName.Text = "山田太郎"
        Ui.Calc(b, #5/1/1980#)
        ' The note list starts at the birth year, so index 20 is 2000, and moving to index 21
        ' stores 結婚 for that year.
        b.btnEventsSwitch.PerformClick()
        b.lstYear.SelectedIndex = 20
        b.txtEvent.Text = "結婚"
        b.lstYear.SelectedIndex = 21
    End Sub

    <Fact>
    Public Sub SavePersonWritesAnEncryptedFileAndMarksTheBoard()
        Ui.Run(Sub()
                   Dim dir = Ui.ClearData()
                   Dim b = Ui.OpenMain(True).uctDalrodor01
                   ' Saving before any calculation is refused with a 個人データ保存 box.
                   Ui.Answer(Ui.Box())
                   b.btnSave.PerformClick()
                   Assert.Equal({"個人データ保存"}, Ui.Seen)

                   Taro(b)
                   ' Edits show the unsaved marker, and a save hides it and disables the save
                   ' button.
                   Assert.True(b.lblSaveState.Visible)
                   SaveBoard(b, "やまだ")
                   Assert.False(b.lblSaveState.Visible)
                   Assert.False(b.btnSave.Enabled)
                   Dim files = Directory.GetFiles(dir, "*.psn")
                   Assert.Single(files)
                   Dim file = Path.GetFileName(files(0))
                   Assert.StartsWith("PRV", file)
                   ' The raw file text does not contain the name.
                   Assert.DoesNotContain("山田", IO.File.ReadAllText(files(0)))

                   Dim p = New clsFileIO().ReadPersonData(file)
                   Assert.Equal("山田太郎", p.Name)
                   Assert.Equal("やまだ", p.Kana)
                   Assert.Equal("memo やまだ", p.Memo)
                   Assert.Equal(#5/1/1980#, p.BirthDay)
                   Assert.False(p.Common)
                   ' The stored person holds 121 yearly event entries, with the note at index 20.
                   Assert.Equal(121, p.Events.Count)
                   Assert.Equal("結婚", p.Events(20).Events)

                   b.btnUnlock.PerformClick()
                   b.btnCalc.PerformClick()
                   Assert.Equal(121, b.lstYear.Items.Count)

                   b.txtName.Text = "山田花子"
                   Ui.Raise(b.txtName, "OnValidated", EventArgs.Empty)
                   ' Overwriting after a rename keeps the same private file name, since that name
                   ' holds only the key.
                   SaveBoard(b, "はなこ", True)
                   files = Directory.GetFiles(dir, "*.psn")
                   Assert.Single(files)
                   Assert.Equal(file, Path.GetFileName(files(0)))
                   Assert.Equal("山田花子", New clsFileIO().ReadPersonData(file).Name)

                   b.txtName.Text = "山田次郎"
                   Ui.Raise(b.txtName, "OnValidated", EventArgs.Empty)
                   ' Saving as public adds a second file whose name ends in the person's name,
                   ' next to the private one.
                   SaveBoard(b, "じろう", False, True)
                   Dim pub = Directory.GetFiles(dir, "CMN*.psn")
                   Assert.Single(pub)
                   Assert.EndsWith("山田次郎.psn", pub(0))
                   Assert.True(New clsFileIO().ReadPersonData(Path.GetFileName(pub(0))).Common)
                   Assert.Equal(2, Directory.GetFiles(dir, "*.psn").Length)

                   ' A name the file system refuses fails the save and keeps the saved record.
                   b.txtName.Text = "山田/次郎"
                   Ui.Raise(b.txtName, "OnValidated", EventArgs.Empty)
                   Ui.Seen.Clear()
                   ' A name containing "/" cannot be a file name, so the save shows a
                   ' SavePersonData box and the public file keeps its old name.
                   SaveBoard(b, "じろう", True, True)
                   Assert.Equal("SavePersonData", Ui.Seen(0))
                   Assert.Equal(pub, Directory.GetFiles(dir, "CMN*.psn"))
                   Assert.Equal("山田次郎", New clsFileIO().ReadPersonData(Path.GetFileName(pub(0))).Name)
               End Sub)
    End Sub

    <Fact>
    Public Sub LoadPersonListsFiltersSortsAndFillsTheBoard()
        Ui.Run(Sub()
                   Ui.ClearData()
                   Dim main = Ui.OpenMain(True)
                   Dim a = main.uctDalrodor01
                   Dim items As New List(Of String)
                   ' With no files, the list holds one placeholder line, and selecting it and then
                   ' cancelling leaves the board empty.
                   Ui.Answer(Sub(f)
                                 Dim s As frmSelect = f
                                 items.AddRange(s.lbxPerson.Items.Cast(Of Object).Select(Function(x) x.ToString()))
                                 s.lbxPerson.SelectedIndex = 0
                                 s.btnSelect.PerformClick()
                                 s.btnCancel.PerformClick()
                             End Sub)
                   a.btnLoad.PerformClick()
                   Assert.Equal({"ファイルがありません"}, items)
                   Assert.Equal("", a.PersonName)

                   Taro(a)
                   SaveBoard(a, "やまだ")
                   main.btnAddPanel.PerformClick()
                   Dim b As ucDalrodorBoard = main.flpMain.Controls(1)
                   b.txtName.Text = "阿部一郎"
                   Ui.Calc(b, #1/1/1990#, 1)
                   SaveBoard(b, "あべ", False, True)

                   main.btnAddPanel.PerformClick()
                   Dim c As ucDalrodorBoard = main.flpMain.Controls(2)
                   Dim lists As New List(Of String)
                   Ui.Answer(Sub(f)
                                 Dim s As frmSelect = f
                                 Dim list = Function() String.Join(",", s.lbxPerson.Items.Cast(Of Object))
                                 lists.Add(list())
                                 ' Unchecking public hides 阿部一郎, who was saved as public.
                                 s.chkPCmn.Checked = False
                                 lists.Add(list())
                                 s.chkPCmn.Checked = True
                                 ' Sorting by kana puts あべ before やまだ, and switching private off
                                 ' and on again keeps that order.
                                 s.rdoPKana.Checked = True
                                 lists.Add(list())
                                 s.chkPPrv.Checked = False
                                 s.chkPPrv.Checked = True
                                 lists.Add(list())
                                 ' In kana order index 1 is 山田太郎, whose birthday, calculation,
                                 ' stored 2000 note and outer wave of 6 are restored on the third
                                 ' board.
                                 s.lbxPerson.SelectedIndex = 1
                                 s.btnSelect.PerformClick()
                             End Sub)
                   c.btnLoad.PerformClick()
                   Assert.Equal({"山田太郎,阿部一郎", "山田太郎", "阿部一郎,山田太郎", "阿部一郎,山田太郎"}, lists)
                   Assert.Equal("山田太郎", c.PersonName)
                   Assert.Equal(#5/1/1980#, c.BirthDay)
                   Assert.Equal("二黒土星", c.lblDStarYear.Text)
                   Assert.Equal("2000 *", c.lstYear.Items(20).ToString())
                   Assert.False(c.lblSaveState.Visible)
                   Assert.Equal(c.WaveOuter, 6)
               End Sub)
    End Sub
End Class
