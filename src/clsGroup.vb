''' <summary>
''' Keeps a group record on top of clsMemory: a category number, an all-sync flag, a list of person
''' keys and a separate list of person names. Each person key entry is stored as one string, the key
''' followed by two T/F flag characters, and the indexed properties below split that string back
''' apart. The category travels as the last two hex digits of strKey. MakeKey or ParseFileName must
''' put them there before UpdateKey or a search-mode FileName can trim them off again.
''' </summary>
Public Class clsGroup
    Inherits clsMemory

    ' [ MEMBER ] ---------------------------------------------------------------------
    Private intCategory As Integer 'Category
    Private bAllSync As Boolean 'All Sync

    'PersonKeys
    Private strPersonKeys As New List(Of String)   ' PersonKeys + Linked(T/F) + Show(T/F)
    Private strPersonNames As New List(Of String)

    ' [ PROPERTY   ] ------------------------------------------------------------------
    Public Property Category() As Integer
        Get
            Return intCategory
        End Get
        Set(ByVal value As Integer)
            intCategory = value
        End Set
    End Property

    Public Property AllSync() As Boolean
        Get
            Return bAllSync
        End Get
        Set(ByVal value As Boolean)
            bAllSync = value
        End Set
    End Property

    Public Property PersonKeys() As List(Of String)
        Get
            Return strPersonKeys
        End Get
        Set(ByVal value As List(Of String))
            strPersonKeys = value
        End Set
    End Property
    ''' <summary>
    ''' Drops the two flag characters, so "AB12TF" gives "AB12". An index outside the list gives an
    ''' empty string.
    ''' </summary>
    Default Public Readonly Property PersonKey(ByVal pIdx As Integer) As String
        Get
            If pIdx >= 0 And pIdx < strPersonKeys.Count Then
                Return strPersonKeys.Item(pIdx).Substring(0, (strPersonKeys.Item(pIdx).Length - 2))
            Else
                Return ""
            End If
        End Get
    End Property

    Public Readonly Property PersonNames(ByVal pIdx As Integer) As String
        Get
            If pIdx >= 0 And pIdx < strPersonNames.Count Then
                Return strPersonNames.Item(pIdx)
            Else
                Return ""
            End If
        End Get
    End Property

    Public Readonly Property PersonLinked(ByVal pIdx As Integer) As Boolean
        Get
            If pIdx >= 0 And pIdx < strPersonKeys.Count Then
                ' Reads the next-to-last character, the linked flag. "AB12TF" gives True.
                Select Case Right(strPersonKeys.Item(pIdx), 2).Substring(0, 1)
                    Case "T"
                        Return True
                    Case Else
                        Return False
                End Select
            Else
                Return False
            End If
        End Get
    End Property

    Public Readonly Property PersonShow(ByVal pIdx As Integer) As Boolean
        Get
            If pIdx >= 0 And pIdx < strPersonKeys.Count Then
                ' Reads the last character, the show flag. "AB12TF" gives False.
                Select Case Right(strPersonKeys.Item(pIdx), 1)
                    Case "T"
                        Return True
                    Case Else
                        Return False
                End Select
            Else
                Return False
            End If
        End Get
    End Property

    Public Sub AddPersonName(ByVal pName As String)
        strPersonNames.Add(pName)
    End Sub
    Public Sub RemovePersonName(ByVal pName As String)
        strPersonNames.Remove(pName)
    End Sub

    ' [ MEMBER FUNCTION ] ---------------------------------------------------------------------
    '/ <summary>
    '/ File Path + File Name
    '/ </summary>
    Public Overrides ReadOnly Property FileName(Optional ByVal pSearch As Boolean = False) As String
        Get
            ' Only common groups add the name to the file name. Other groups use just the key, for
            ' example "ABC05.tgp".
            Dim strKeyPart As String = strKey
            Dim strNamePart As String = ""
            If bCommon Then
                If pSearch Then
                    ' In search mode the two category digits are cut from the key and the name
                    ' becomes a wildcard. A key of "ABC05" then gives the pattern "ABC*.tgp",
                    ' which matches the group in any category.
                    strKeyPart = Left(strKeyPart, strKeyPart.Length - 2)
                    strNamePart = "*"
                Else
                    strNamePart = strName
                End If
            End If
            Return System.IO.Path.Combine(strPath, strKeyPart & strNamePart & ".tgp")
        End Get
    End Property

    ''' <summary>
    ''' Shadows, not Overrides, so a call made through a clsMemory reference runs only the base
    ''' version and adds no category digits.
    ''' </summary>
    Public Shadows Sub MakeKey()
        MyBase.MakeKey()
        ' Category 10 appends "0A". A category of 256 or more yields three or more digits, which
        ' the two-character trims elsewhere would cut wrongly.
        strKey &= intCategory.ToString("X2")
    End Sub

    Public Sub UpdateKey()
        ' Replaces the last two characters, so the key must already end in category digits.
        strKey = Left(strKey, strKey.Length - 2)
        strKey &= intCategory.ToString("X2")
    End Sub

    Public Sub AddPersonKey(ByVal pKey As String, ByVal pLinked As Boolean, ByVal pShow As Boolean)
        strPersonKeys.Add(pKey & IIf(pLinked, "T", "F").ToString & IIf(pShow, "T", "F").ToString)
    End Sub

    Public Sub RemovePersonKey(ByVal pIdx As Integer)
        If pIdx >= 0 And pIdx < strPersonKeys.Count Then
            strPersonKeys.RemoveAt(pIdx)
        End If
    End Sub

    Public Overrides Sub ParseFileName(ByVal pFileName As String)
        MyBase.ParseFileName(pFileName)
        ' The two hex characters right after the base key are the category. Re-appending them puts
        ' them back in uppercase.
        intCategory = Convert.ToInt32(pFileName.Substring(strKey.Length, 2), 16)
        strKey &= intCategory.ToString("X2")
        If bCommon Then
            ' In a common file name the category digits sit between the key and the name, so they
            ' are removed from the parsed name.
            strName = strName.Substring(2)
        End If
    End Sub

    Public Function Clone() As clsGroup
        Dim pCopy As New clsGroup

        pCopy.bCommon = bCommon
        pCopy.strKind = strKind
        pCopy.strKey = strKey
        pCopy.strName = strName
        pCopy.intCategory = intCategory
        pCopy.bAllSync = bAllSync

        pCopy.dtUpdate = dtUpdate
        pCopy.strMemo = strMemo
        pCopy.cFileIO = cFileIO

        pCopy.strPath = strPath

        ' Key entries are added one by one to the copy's own list, so later changes to either
        ' group's key list do not affect the other.
        If Not IsNothing(PersonKeys) Then
            If PersonKeys.Count > 0 Then
                For Each itm As String In PersonKeys
                    pCopy.PersonKeys.Add(itm)
                Next
            End If
        End If

        Return pCopy

    End Function
End Class
