''' <summary>
''' Shows a dialog for picking one saved file from the folder given by the clsFileIO object. It
''' lists either group files (.tgp) or person files (.psn), depending on GroupMode, and returns the
''' chosen file name through FileName. Callers must set GroupMode and call SetFileIO before the form
''' loads; otherwise the path is empty and Load closes the form at once. Load reads every matching
''' file into clsItem lists. The checkboxes, category combo and radio buttons then rebuild the
''' ListBoxes by filtering through PickItems and re-sorting with clsItemSorter.
''' </summary>
Public Class frmSelect
    Dim bGroup As Boolean = False
    Dim cFileIO As clsFileIO
    Dim strPath As String = ""
    Dim strFileName As String = ""
    ''' <summary>
    ''' Holds every loaded group item, unfiltered; SetGroupList rebuilds lbxGroup from it on each
    ''' filter change.
    ''' </summary>
    Dim cItemsGroup As New List(Of clsItem)
    ''' <summary>
    ''' In person mode this holds the loaded person files; in group mode it is replaced by the
    ''' members of the selected group.
    ''' </summary>
    Dim cItemsPerson As New List(Of clsItem)
    ''' <summary>
    ''' Despite its name, this holds the public (CMN) categories, and cCategoryPerson holds the
    ''' private (PRV) ones.
    ''' </summary>
    Dim cCategoryGroup As New List(Of clsCategory)
    Dim cCategoryPerson As New List(Of clsCategory)

#Region "プロパティ"
    Public Property GroupMode() As Boolean
        Get
            Return bGroup
        End Get
        Set(value As Boolean)
            bGroup = value
        End Set
    End Property

    ''' <summary>
    ''' FileName is set by Select and emptied by Cancel; if the form closes any other way, it keeps
    ''' its previous value.
    ''' </summary>
    Public ReadOnly Property FileName() As String
        Get
            Return strFileName
        End Get
    End Property

    Public Sub SetFileIO(ByVal pFileIO As clsFileIO)
        cFileIO = pFileIO
        strPath = cFileIO.Path
    End Sub
#End Region

#Region "イベント"
    Private Sub btnSelect_Click(sender As System.Object, e As System.EventArgs) Handles btnSelect.Click
        If bGroup Then
            ' When no files exist, the only entry is the placeholder string, so this check leaves
            ' the form open instead of returning a name.
            If Not TypeOf lbxGroup.SelectedItem Is clsItem Then Exit Sub
            strFileName = CType(lbxGroup.SelectedItem, clsItem).strFile
        Else
            If Not TypeOf lbxPerson.SelectedItem Is clsItem Then Exit Sub
            strFileName = CType(lbxPerson.SelectedItem, clsItem).strFile
        End If
        Me.Close()
    End Sub

    Private Sub frmSelect_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        If strPath = "" Then
            Me.Close()
            Exit Sub
        End If
        ' SetWindow's checkbox assignments fire their CheckedChanged handlers, which refill the
        ' lists while they are still empty. The real load comes after.
        SetWindow()
        If bGroup Then
            LoadGroup()
        Else
            LoadPerson()
        End If
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        strFileName = ""
        Me.Close()
    End Sub

    Private Sub chkGCmn_CheckedChanged(sender As Object, e As System.EventArgs) Handles chkGCmn.CheckedChanged
        SetCategory()
        SetGroupList()
    End Sub

    Private Sub chkGPrv_CheckedChanged(sender As Object, e As System.EventArgs) Handles chkGPrv.CheckedChanged
        SetCategory()
        SetGroupList()
    End Sub

    Private Sub chkPCmn_CheckedChanged(sender As Object, e As System.EventArgs) Handles chkPCmn.CheckedChanged
        SetPersonList()
    End Sub

    Private Sub chkPPrv_CheckedChanged(sender As Object, e As System.EventArgs) Handles chkPPrv.CheckedChanged
        SetPersonList()
    End Sub

    Private Sub cmbCategory_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cmbCategory.SelectedIndexChanged
        SetGroupList()
    End Sub

    ''' <summary>
    ''' Members get the group's status, an empty file name and intNo from 0. A member missing from
    ''' PersonNames lists with an empty name.
    ''' </summary>
    Private Sub lbxGroup_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles lbxGroup.SelectedIndexChanged
        Dim pItem As clsItem
        Dim intCnt As Integer

        If lbxGroup.SelectedIndex < 0 Then Exit Sub
        If Not TypeOf lbxGroup.SelectedItem Is clsItem Then Exit Sub
        pItem = CType(lbxGroup.SelectedItem, clsItem)
        cItemsPerson.Clear()
        For intCnt = 0 To pItem.cGroup.PersonKeys.Count - 1
            cItemsPerson.Add(New clsItem(intCnt, pItem.cGroup.PersonNames(intCnt), pItem.bCommon, ""))
        Next
        ' In group mode grpPerson is disabled, so the person checkboxes report Enabled False, and
        ' SetPersonList lets both kinds through to list every member.
        SetPersonList()
    End Sub

    Private Sub rdoPReg_CheckedChanged(sender As Object, e As System.EventArgs) Handles rdoPReg.CheckedChanged
        SortPerson()
    End Sub

    Private Sub rdoPKana_CheckedChanged(sender As Object, e As System.EventArgs) Handles rdoPKana.CheckedChanged
        SortPerson()
    End Sub
#End Region

#Region "メソッド"
    Private Sub SetWindow()
        grpGroup.Enabled = bGroup
        ' Setting these to True raises chkGCmn/chkGPrv CheckedChanged before SetCategory(True) has
        ' filled the category lists, so the first combo fill holds only the blank entry.
        chkGCmn.Checked = bGroup
        chkGPrv.Checked = bGroup
        grpPerson.Enabled = Not bGroup
        chkPCmn.Checked = Not bGroup
        chkPPrv.Checked = Not bGroup
        ' In group mode neither radio may end up checked, so SortPerson leaves eSort at its
        ' default No and orders members by intNo, i.e. by their PersonKeys position.
        rdoPReg.Checked = Not bGroup
        SetCategory(True)
    End Sub

    Private Sub SetCategory(Optional ByVal pInit As Boolean = False)
        Dim intCnt As Integer

        ' The init pass appends without clearing. It is run once, from SetWindow during Load.
        If pInit Then
            For intCnt = 0 To cFileIO.CATEGORY_PRV.Count - 1
                cCategoryPerson.Add(New clsCategory("PRV", intCnt, cFileIO.CATEGORY_PRV(intCnt)))
            Next
            For intCnt = 0 To cFileIO.CATEGORY_CMN.Count - 1
                cCategoryGroup.Add(New clsCategory("CMN", intCnt, "公開：" & cFileIO.CATEGORY_CMN(intCnt)))
            Next
        End If
        With cmbCategory
            .Items.Clear()
            ' The blank entry has type "" and number -1, which SetGroupList and PickItems read as
            ' "no category filter".
            .Items.Add(New clsCategory("", -1, ""))
            ' Private categories are listed before public ones; the public names carry a prefix so
            ' the two kinds can be told apart.
            If chkGPrv.Checked Then .Items.AddRange(cCategoryPerson.ToArray)
            If chkGCmn.Checked Then .Items.AddRange(cCategoryGroup.ToArray)
            .SelectedIndex = 0
        End With
    End Sub

    Private Sub LoadGroup()
        cItemsGroup.Clear()
        cItemsGroup = LoadFile(".tgp")
        ' SetGroupList, which sorts, runs only when items exist, so the placeholder string stays
        ' away from the comparer, which casts every entry to clsItem.
        If cItemsGroup.Count > 0 Then
            SetGroupList()
        Else
            lbxGroup.Items.Add("ファイルがありません")
        End If
    End Sub

    Private Sub LoadPerson()
        cItemsPerson.Clear()
        cItemsPerson = LoadFile(".psn")
        If cItemsPerson.Count > 0 Then
            SetPersonList()
        Else
            lbxPerson.Items.Add("ファイルがありません")
        End If
    End Sub

    Private Function LoadFile(ByVal pExt As String) As List(Of clsItem)
        Dim pItems As New List(Of clsItem)
        Dim strFiles() As String
        Dim intCnt As Integer

        ' Only bare file names are kept and passed to cFileIO's readers, which resolve them
        ' themselves. intNo starts at 1 and follows GetFiles order.
        strFiles = System.IO.Directory.GetFiles(strPath, "*" & pExt)
        If strFiles.Count > 0 Then
            For intCnt = 0 To strFiles.Count - 1
                Dim strFile As String = System.IO.Path.GetFileName(strFiles(intCnt))
                Select Case pExt
                    Case ".tgp"
                        Dim pGroup As clsGroup = cFileIO.ReadGroupData(strFile)
                        With pGroup
                            pItems.Add(New clsItem(intCnt + 1, .Name, .Common, strFile))
                            pItems.Last.intCategory = .Category
                            pItems.Last.cGroup = pGroup
                        End With
                    Case ".psn"
                        Dim pPerson As clsPerson = cFileIO.ReadPersonData(strFile, False)
                        With pPerson
                            pItems.Add(New clsItem(intCnt + 1, .Name, .Common, strFile))
                            pItems.Last.strKana = .Kana
                        End With
                End Select
            Next
        End If
        Return pItems
    End Function

    Private Function PickItems(ByVal pItems As List(Of clsItem), ByVal pCmn As Boolean, ByVal pPrv As Boolean,
                               Optional ByVal pCategory As Integer = -1) As List(Of clsItem)
        Dim pResult As New List(Of clsItem)
        Dim pItem As clsItem

        For Each pItem In pItems
            ' Example: a public item passes only when pCmn is True, and a private item only when
            ' pPrv is True. With both False nothing is returned.
            If (pItem.bCommon And pCmn) Or (Not pItem.bCommon And pPrv) Then
                ' -1 matches any category. Person items are picked without a category, so their
                ' intCategory is never compared.
                If pCategory = -1 Or pCategory = pItem.intCategory Then
                    pResult.Add(pItem)
                End If
            End If
        Next
        Return pResult
    End Function

    Private Sub SetGroupList()
        Dim pItems As List(Of clsItem)
        ' After SetCategory the combo always holds at least the blank entry at index 0, so a
        ' selection exists here.
        Dim pCategory As clsCategory = CType(cmbCategory.SelectedItem, clsCategory)

        ' A chosen category is public or private, so groups of the other kind are left out.
        pItems = PickItems(cItemsGroup, chkGCmn.Checked And pCategory.strType <> "PRV", chkGPrv.Checked And pCategory.strType <> "CMN", pCategory.intNo)
        lbxGroup.Items.Clear()
        lbxGroup.Items.AddRange(pItems.ToArray)
        SortGroup()
    End Sub

    Private Sub SortGroup()
        Dim pSorter As New clsItemSorter

        pSorter.eSort = clsItemSorter.enmSort.File
        ' The adapter sorts the ListBox items in place, after each SetGroupList refill.
        ArrayList.Adapter(lbxGroup.Items).Sort(pSorter)
    End Sub

    Private Sub SetPersonList()
        ' A checkbox counts as ticked when it is disabled, so a disabled person panel never hides
        ' items.
        Dim pCmn As Boolean = chkPCmn.Checked Or Not chkPCmn.Enabled
        Dim pPrv As Boolean = chkPPrv.Checked Or Not chkPPrv.Enabled
        Dim pItems As List(Of clsItem)

        pItems = PickItems(cItemsPerson, pCmn, pPrv)
        lbxPerson.Items.Clear()
        lbxPerson.Items.AddRange(pItems.ToArray)
        SortPerson()
    End Sub

    Private Sub SortPerson()
        Dim pSorter As New clsItemSorter

        Select Case True
            Case rdoPReg.Checked
                pSorter.eSort = clsItemSorter.enmSort.File
            Case rdoPKana.Checked
                pSorter.eSort = clsItemSorter.enmSort.Kana
        End Select
        ' Registered order sorts by file name and Kana order sorts by strKana, using
        ' String.CompareTo's current-culture comparison.
        ArrayList.Adapter(lbxPerson.Items).Sort(pSorter)
    End Sub
#End Region

#Region "クラス"
    Private Class clsItem
        Public intNo As Integer
        Public strName As String
        Public bCommon As Boolean
        Public strFile As String
        Public strKana As String
        Public intCategory As Integer
        Public cGroup As clsGroup
        Public Sub New(ByVal pNo As Integer, ByVal pName As String, ByVal pCommon As Boolean, ByVal pFile As String)
            intNo = pNo
            strName = pName
            bCommon = pCommon
            strFile = pFile
        End Sub
        ''' <summary>
        ''' ListBox shows each entry through ToString, so the displayed text is strName.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return strName
        End Function
    End Class

    Private Class clsItemSorter
        Implements System.Collections.IComparer

        Public Enum enmSort
            No
            Kana
            File
        End Enum
        Public eSort As enmSort

        ''' <summary>
        ''' Both arguments are cast to clsItem, so every entry in the sorted list must be a clsItem.
        ''' </summary>
        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
            Dim cX As clsItem
            Dim cY As clsItem
            Dim strX As String
            Dim strY As String

            cX = CType(x, clsItem)
            cY = CType(y, clsItem)
            Select Case eSort
                Case enmSort.No
                    Return cX.intNo.CompareTo(cY.intNo)
                Case enmSort.Kana
                    Return cX.strKana.CompareTo(cY.strKana)
                Case enmSort.File
                    ' File order ignores the first three characters. Example: "P01b.psn" and
                    ' "P02a.psn" compare as "b.psn" against "a.psn", so the second sorts first.
                    strX = cX.strFile.Substring(3)
                    strY = cY.strFile.Substring(3)
                    Return strX.CompareTo(strY)
                Case Else
                    ' Reached only if eSort holds a value outside the three enum members.
                    Throw New NotImplementedException
            End Select
        End Function
    End Class

    Private Class clsCategory
        Public strType As String
        Public intNo As Integer
        Public strName As String
        Public Sub New(ByVal pType As String, ByVal pNo As Integer, ByVal pName As String)
            strType = pType
            intNo = pNo
            strName = pName
        End Sub
        ''' <summary>
        ''' The combo displays strName, so the blank entry appears as an empty line.
        ''' </summary>
        Public Overrides Function toString() As String
            Return strName
        End Function
    End Class
#End Region
   
End Class
