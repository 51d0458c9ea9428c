Imports System.IO

Public Class FileRuleTests
    <Fact>
    Public Sub PersonKeysAndFileNames()
        Dim io As New clsFileIO
        Dim p As New clsPerson
        p.SetFileIO(io)
        ' MakeKey gives PRV followed by ten uppercase hex digits, and FileName places key + ".psn"
        ' in io.Path.
        p.MakeKey()
        Assert.Matches("^PRV[0-9A-F]{10}$", p.Key)
        Assert.Equal(Path.Combine(io.Path, p.Key & ".psn"), p.FileName())
        Assert.Equal(Now.Date, p.RegistDate.Date)

        ' A public name follows the key, which may end in 0.
        p.ParseFileName("CMN0ACBF36640山田.psn")
        ' In a CMN name the key is the first 13 characters, 3 for the prefix and 10 for the hex
        ' digits, and the rest before ".psn" is the person's name. The key's last digit may be 0,
        ' so the split is by length.
        Assert.True(p.Common)
        Assert.Equal("CMN0ACBF36640", p.Key)
        Assert.Equal("山田", p.Name)
        ' FileName(True) puts a wildcard after the key, because a public file name also holds the
        ' person's name.
        Assert.Equal(Path.Combine(io.Path, "CMN0ACBF36640*.psn"), p.FileName(True))
        p.ParseFileName("PRV0ACBF36640.psn")
        Assert.False(p.Common)
        Assert.Equal("PRV0ACBF36640", p.Key)
    End Sub

    <Fact>
    Public Sub GroupKeysCarryTheCategoryAndMembersTheirFlags()
        Dim io As New clsFileIO
        Dim g As New clsGroup
        g.SetFileIO(io)
        ' A group key is 15 characters: a 13-character person-style key followed by the category
        ' in two hex digits, so "00" gives 0 and "0A" gives 10.
        g.ParseFileName("CMN0ACBF3664100家族.tgp")
        Assert.True(g.Common)
        Assert.Equal(0, g.Category)
        Assert.Equal("CMN0ACBF3664100", g.Key)
        Assert.Equal("家族", g.Name)
        ' FileName(True) uses the first 13 characters of the group key, CMN0ACBF36641, followed by
        ' "*".
        Assert.Equal(Path.Combine(io.Path, "CMN0ACBF36641*.tgp"), g.FileName(True))
        g.ParseFileName("PRV0ACBF36640" & "0A.tgp")
        Assert.False(g.Common)
        Assert.Equal(10, g.Category)
        Assert.Equal("PRV0ACBF366400A", g.Key)
        ' UpdateKey rewrites the last two characters from Category, so 3 becomes "03".
        g.Category = 3
        g.UpdateKey()
        Assert.Equal("PRV0ACBF3664003", g.Key)

        ' Each member entry is the key followed by a T or F for linked and a T or F for show, so
        ' True, False gives "TF".
        g.AddPersonKey("PRV0ACBF36640", True, False)
        g.AddPersonKey("CMN0ACBF36641", False, True)
        ' PersonKey and the default indexer return the key without the flags, and an index past
        ' the end gives "".
        Assert.Equal("PRV0ACBF36640TF", g.PersonKeys(0))
        Assert.Equal("PRV0ACBF36640", g.PersonKey(0))
        Assert.Equal("CMN0ACBF36641", g(1))
        Assert.True(g.PersonLinked(0))
        Assert.False(g.PersonShow(0))
        Assert.False(g.PersonLinked(1))
        Assert.True(g.PersonShow(1))
        Assert.Equal("", g.PersonKey(2))
        ' Members whose names were not added read as no name.
        Assert.Equal("", g.PersonNames(0))
    End Sub

    <Fact>
    Public Sub MissingOrForeignFilesReadAsNothing()
        Ui.Run(Sub()
                   Dim dir = Ui.ClearData()
                   Dim io As New clsFileIO
                   ' Missing files read as Nothing.
                   Assert.Null(io.ReadPersonData("PRV0ACBF36640.psn"))
                   Assert.Null(io.ReadGroupData("PRV0ACBF366400A.tgp"))
                   File.WriteAllText(Path.Combine(dir, "PRV0ACBF36640.psn"), "not a person" & vbLf)
                   ' A file with foreign content shows two データ読込 boxes and still reads as Nothing.
                   Ui.Answer(Ui.Box(), Ui.Box())
                   Assert.Null(io.ReadPersonData("PRV0ACBF36640.psn"))
                   Assert.Equal({"データ読込", "データ読込"}, Ui.Seen)
                   ' GetFileName with True finds the file on disk for an existing key and returns
                   ' "" when no file matches.
                   Assert.Equal("", io.GetFileName("PRV0ACBF36641", True))
                   Assert.Equal("PRV0ACBF36640.psn", io.GetFileName("PRV0ACBF36640", True))
               End Sub)
    End Sub
End Class
