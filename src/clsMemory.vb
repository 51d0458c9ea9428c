Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Windows.Forms

''' <summary>
''' Shared state for stored records: key, name, memo, update date, common flag and the clsFileIO
''' with its path. SetFileIO must run before MakeKey, FileName or any save, since they read cFileIO
''' or strPath.
''' </summary>
Public MustInherit Class clsMemory
    Inherits Object

    Protected strKind As String
    Protected strKey As String
    Protected strName As String
    Protected strMemo As String

    Protected dtUpdate As Date                              '最終更新

    Protected cFileIO As clsFileIO
    Protected strPath As String

    Protected bCommon As Boolean = False                  '共通データの場合True

    Public Property Common() As Boolean
        Get
            Return (bCommon)
        End Get
        Set(value As Boolean)
            bCommon = value
        End Set
    End Property

    Public Property Key() As String
        Get
            Return (strKey)
        End Get
        Set(value As String)
            strKey = value
        End Set
    End Property

    Public Property Name() As String
        Get
            Return (strName)
        End Get
        Set(value As String)
            strName = value
        End Set
    End Property

    Public Property Memo() As String
        Get
            Return (strMemo)
        End Get
        Set(value As String)
            strMemo = value
        End Set
    End Property

    Public Property UpdateDate() As Date
        Get
            Return (dtUpdate)
        End Get
        Set(value As Date)
            dtUpdate = value
        End Set
    End Property

    Public MustOverride ReadOnly Property FileName(Optional pSearch As Boolean = False) As String

    Public Sub SetFileIO(ByVal pFileIO As clsFileIO)

        cFileIO = pFileIO
        strPath = cFileIO.Path

    End Sub

    Public Sub MakeKey()

        strKind = cFileIO.Prefix(bCommon)
        ' Prefix plus ten uppercase hex digits of the OLE date times 1,000,000. OADate 45000.5
        ' becomes 45000500000, so the key is "CMN0A7A3D2320", 13 characters, the length
        ' ParseFileName expects.
        strKey = strKind & CLng(Now.ToOADate * 1000000).ToString("X10")

    End Sub

    ''' <summary>
    ''' Inverts MakeKey to microsecond precision; a key shorter than 13 characters throws.
    ''' </summary>
    Public ReadOnly Property RegistDate() As Date
        Get
            ' The ten hex digits MakeKey wrote after the prefix; a group's two category digits follow them.
            Return Date.FromOADate(Convert.ToInt64(strKey.Substring(3, 10), 16) / 1000000)
        End Get
    End Property

    Public Overridable Sub ParseFileName(ByVal pFileName As String)

        ' Decided by the runtime type name, so groups drop two trailing characters and other types
        ' none.
        Dim intExt As Integer = IIf(Me.GetType.Name = "clsGroup", 2, 0)

        If pFileName.Substring(0, 3) = clsFileIO.PRE_PRV Then

            ' A private key is everything before the first ".", and no name is kept.
            strKey = pFileName.Substring(0, pFileName.IndexOf("."c))
            strKey = strKey.Substring(0, strKey.Length - intExt)
            bCommon = False
            strName = ""

        Else

            strKey = pFileName.Substring(0, 13 + intExt)

            ' A common name follows the key directly, so trailing characters outside 0-9A-F are
            ' trimmed off the cut. For "CMN0A7A3D2320Sample.psn" (intExt 0), the first 13
            ' characters end in "0" and stay as the key.
            While Not Regex.IsMatch(strKey.Last, "[0-9A-F]")
                strKey = strKey.Substring(0, strKey.Length - 1)
            End While

            strKey = strKey.Substring(0, strKey.Length - intExt)
            bCommon = True
            ' The 4 removed characters are the ".psn" or ".tgp" extension, so the example yields
            ' "Sample".
            strName = pFileName.Substring(strKey.Length, pFileName.Length - strKey.Length - 4)

        End If

    End Sub

End Class
