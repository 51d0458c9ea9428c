Imports System.IO
Imports System.Security.Cryptography
Imports System.Windows.Forms

''' <summary>
''' Owns the Data folder under the startup path and two ciphers: a common one from a fixed password
''' and a private one from the computer name. Each file holds an encrypted header line of "~"-joined
''' fields, an encrypted memo line, then one encrypted line per item. Read functions return Nothing
''' on any error; save functions show a message and return False.
''' </summary>
Public Class clsFileIO
    Inherits Object

    ''' <summary>
    ''' Keys start with one of these three-character prefixes; MakeKey, RegistDate and ParseFileName
    ''' all rely on that length.
    ''' </summary>
    Public Const PRE_CMN As String = "CMN"                          '共通
    Public Const PRE_PRV As String = "PRV"                          '個人
    Public Const EXT_GRP As String = ".tgp"
    Public Const EXT_PSN As String = ".psn"
    Public Const SEP_CHAR As String = "~"

    Public CATEGORY_CMN() As String = New String() _
        {"芸能人", "文化・芸術", "政治・経済", "専門職", "学術（理系）", "学術（文系）", "偉人・賢人", "歴史上の人物", "その他１", "その他２"}
    Public CATEGORY_PRV() As String = New String() _
        {"家族・親戚", "友人・知人", "趣味仲間", "知り合い", "仕事関係", "お客様１", "お客様２", "お客様３", "その他１", "その他２"}

    Public Const PWD_COMMON As String = "YOUR_COMMON_PASSWORD"
    Public Const PWD_SALT As String = "YOUR_PASSWORD_SALT"

    Public Const PWD_RANK As String = "YOUR_RANK_PASSWORD"

    Private cCrypto As New clsCrypto

    Private strPath As String

    ''' <summary>
    ''' Keys are set once in New; every read and write chooses between the two ciphers by the
    ''' record's Common flag through Rijndael.
    ''' </summary>
    Private rjdCommon As New RijndaelManaged
    Private rjdPrivate As New RijndaelManaged

    Private strPCName As String

    Public ReadOnly Property Path() As String
        Get
            Return strPath
        End Get
    End Property

    ''' <summary>
    ''' Default property, so fo(True) gives "CMN"; MakeKey uses it to start new keys.
    ''' </summary>
    Default Public ReadOnly Property Prefix(pCommon As Boolean) As String
        Get
            If pCommon Then
                Return PRE_CMN
            Else
                Return PRE_PRV
            End If
        End Get
    End Property

    Public ReadOnly Property Rijndael(pCommon As Boolean) As RijndaelManaged
        Get
            If pCommon Then
                Return (rjdCommon)
            Else
                Return (rjdPrivate)
            End If
        End Get
    End Property

    ''' <summary>
    ''' Creates Data if missing; a failure there propagates out of the constructor. Because the
    ''' private key comes from My.Computer.Name, PRV files written under one computer name fail to
    ''' decrypt under another, and reads then return Nothing.
    ''' </summary>
    Public Sub New()

        MyBase.New()

        '作業データ用に配下を設定
        strPath = System.IO.Path.Combine(Application.StartupPath, "Data")
        If Not Directory.Exists(strPath) Then
            Directory.CreateDirectory(strPath)
        End If
        strPCName = My.Computer.Name

        '暗号化キーを作成
        cCrypto.GenerateKeyFromPassword(rjdCommon, PWD_SALT, PWD_COMMON)
        cCrypto.GenerateKeyFromPassword(rjdPrivate, PWD_SALT, strPCName)

    End Sub

    ''' <summary>
    ''' Dir returns only the first matching file name, without its folder, or "" when nothing
    ''' matches. Key "CMN0A7A3D2320" for a person searches "CMN0A7A3D2320*.psn".
    ''' </summary>
    Public Function GetFileName(ByVal strKey As String, ByVal bPerson As Boolean) As String

        Dim strExt As String
        Dim strFile As String

        strExt = IIf(bPerson, EXT_PSN, EXT_GRP).ToString()
        strFile = Dir(System.IO.Path.Combine(strPath, strKey & "*" & strExt))

        Return (strFile)

    End Function

    ''' <summary>
    ''' Takes a bare file name such as GetFileName returns. SetFileIO must come before ParseFileName
    ''' and FileName, which need the Data path; ParseFileName also sets Common, which chooses the
    ''' cipher.
    ''' </summary>
    Public Function ReadGroupData(ByVal pFileName As String) As clsGroup

        Try

            Dim cGrp As New clsGroup
            Dim strLine As String

            Dim strWork As String
            Dim strHeader() As String
            Dim strParts() As String

            '別名ではSetしない方がいいっぽい
            With cGrp

                .SetFileIO(Me)

                .ParseFileName(pFileName)

                Using srFile As New StreamReader(.FileName())

                    ' If decryption fails, the "" header splits into one element, so strHeader(1)
                    ' later throws and the whole read returns Nothing.
                    strLine = cCrypto.DecryptString(srFile.ReadLine, Rijndael(.Common))
                    strHeader = strLine.Split(New String() {SEP_CHAR}, StringSplitOptions.None)
                    .Memo = cCrypto.DecryptString(srFile.ReadLine, Rijndael(.Common))

                    .PersonKeys.Clear()

                    ' Each remaining line is "key~name"; a line without "~" makes strParts(1)
                    ' throw and fails the whole read.
                    While srFile.EndOfStream = False
                        strWork = cCrypto.DecryptString(srFile.ReadLine, Rijndael(.Common))
                        strParts = strWork.Split(New String() {SEP_CHAR}, StringSplitOptions.None)
                        .PersonKeys.Add(strParts(0))
                        .AddPersonName(strParts(1))
                    End While

                End Using

                ' Header values are applied last and overwrite the name ParseFileName took from
                ' the file name.
                .Name = strHeader(0)
                .AllSync = IIf(strHeader(1) = "1", True, False)
                ' Parsed in the current culture, matching the Date.ToString() used when saving.
                .UpdateDate = CDate(strHeader(2))

            End With

            Return (cGrp)

        Catch ex As Exception

            Return Nothing

        End Try

    End Function

    ''' <summary>
    ''' A new group gets a fresh key. For an existing one, the old file name is captured as a search
    ''' pattern before UpdateKey changes the key. The data is written to FileName &amp; ".new", the
    ''' old file is deleted, and the new one is moved into place.
    ''' </summary>
    Public Function SaveGroupData(ByVal pGroup As clsGroup, ByVal pNew As Boolean) As Boolean

        Try

            Dim strLine(2) As String
            Dim strOld As String = ""

            With pGroup

                If Not pNew Then
                    'キーを更新してから保存しないとだめ
                    strOld = .FileName(True)
                    .UpdateKey()
                End If

                .SetFileIO(Me)

                If pNew Then
                    .MakeKey()
                End If

                strLine(0) = .Name
                strLine(1) = IIf(.AllSync, "1", "0").ToString
                strLine(2) = .UpdateDate.ToString()

                ' Written beside the old file first, which goes only once the new one is complete.
                Using swFile As New StreamWriter(.FileName() & ".new", False)

                    ' Literal "~" matches SEP_CHAR. Memo may hold line breaks, since its encrypted
                    ' Base64 form has none.
                    swFile.WriteLine(cCrypto.EncryptString(String.Join("~", strLine), Rijndael(.Common)))
                    swFile.WriteLine(cCrypto.EncryptString(.Memo, Rijndael(.Common)))

                    For intIndex As Integer = 0 To .PersonKeys.Count - 1
                        ' PersonNames is indexed alongside PersonKeys, so it needs at least as
                        ' many entries.
                        swFile.WriteLine(cCrypto.EncryptString(.PersonKeys(intIndex) & "~" & .PersonNames(intIndex), Rijndael(.Common)))
                    Next

                End Using

                ' DeleteData returns False only on an exception, so this throws only then.
                ' File.Move fails if a file with the target name already exists.
                If Not pNew AndAlso Not DeleteData(strOld) Then Throw New IOException(strOld)
                File.Move(.FileName() & ".new", .FileName())

            End With

            Return (True)

        Catch ex As Exception

            MsgBox("ERROR!! " & ex.Message, , "SaveGroupData")
            Return (False)

        End Try

    End Function

    ''' <summary>
    ''' With bAll False, only the header is read; Memo and Events stay as the new clsPerson had
    ''' them.
    ''' </summary>
    Public Function ReadPersonData(ByVal pFileName As String, Optional ByVal bAll As Boolean = True) As clsPerson

        Try

            Dim cPsn As New clsPerson
            Dim strLine As String

            Dim strWork As String
            Dim strHeader() As String
            Dim strParts() As String

            Dim cEvent As clsEvents

            '別名ではSetしない方がいいっぽい
            With cPsn

                .SetFileIO(Me)

                .ParseFileName(pFileName)

                Using srFile As New StreamReader(.FileName())

                    strLine = cCrypto.DecryptString(srFile.ReadLine, Rijndael(.Common))
                    strHeader = strLine.Split(New String() {SEP_CHAR}, StringSplitOptions.None)

                    If bAll Then

                        .Memo = cCrypto.DecryptString(srFile.ReadLine, Rijndael(.Common))

                        .Events.Clear()

                        While srFile.EndOfStream = False
                            strWork = cCrypto.DecryptString(srFile.ReadLine, Rijndael(.Common))
                            strParts = strWork.Split(New String() {SEP_CHAR}, StringSplitOptions.None)

                            ' Each line is "year~text"; a non-numeric year or a missing "~" fails
                            ' the whole read.
                            cEvent = New clsEvents(CInt(strParts(0)))
                            cEvent.Events = strParts(1)
                            .Events.Add(cEvent)

                        End While

                    End If

                End Using

                .Name = strHeader(0)
                .Kana = strHeader(1)
                ' Written with seconds by SavePersonData's explicit format and read back by CDate.
                .BirthDay = CDate(strHeader(2))
                .Type = CInt(strHeader(3))
                .ShowInside = IIf(strHeader(4) = "1", True, False)
                .UpdateDate = CDate(strHeader(5))

            End With

            Return (cPsn)

        Catch ex As Exception

            Return Nothing

        End Try

    End Function

    ''' <summary>
    ''' Same write-beside-then-replace order as SaveGroupData, but an existing person keeps its key,
    ''' so only a changed name moves the file. The old name is a search pattern captured before
    ''' SetFileIO.
    ''' </summary>
    Public Function SavePersonData(ByVal pPerson As clsPerson, ByVal pNew As Boolean) As Boolean

        Try

            Dim strLine(5) As String
            Dim strOld As String = ""

            With pPerson

                If Not pNew Then
                    strOld = .FileName(True)
                End If

                .SetFileIO(Me)

                If pNew Then
                    .MakeKey()
                End If

                strLine(0) = .Name
                strLine(1) = .Kana
                strLine(2) = .BirthDay.ToString("yyyy/MM/dd HH:mm:ss")
                strLine(3) = .Type.ToString
                strLine(4) = IIf(.ShowInside, "1", "0").ToString
                strLine(5) = .UpdateDate.ToString()

                ' Written beside the old file first, which goes only once the new one is complete.
                Using swFile As New StreamWriter(.FileName() & ".new", False)

                    swFile.WriteLine(cCrypto.EncryptString(String.Join("~", strLine), Rijndael(.Common)))
                    swFile.WriteLine(cCrypto.EncryptString(.Memo, Rijndael(.Common)))

                    For intIndex As Integer = 0 To .Events.Count - 1
                        swFile.WriteLine(cCrypto.EncryptString(.Events(intIndex).Year.ToString() & "~" & .Events(intIndex).Events, Rijndael(.Common)))
                    Next

                End Using

                If Not pNew AndAlso Not DeleteData(strOld) Then Throw New IOException(strOld)
                File.Move(.FileName() & ".new", .FileName())

            End With

            Return (True)

        Catch ex As Exception

            MsgBox("ERROR!! " & ex.Message, , "SavePersonData")
            Return (False)

        End Try

    End Function

    ''' <summary>
    ''' pFile may hold a wildcard in its file part. Exactly one match is deleted; with zero or
    ''' several matches nothing is deleted and True is still returned. False comes only from an
    ''' exception, such as a missing folder.
    ''' </summary>
    Public Function DeleteData(ByVal pFile As String) As Boolean

        Try

            Dim strPath As String
            Dim strFile As String

            Dim strFiles() As String

            strPath = System.IO.Path.GetDirectoryName(pFile)
            strFile = System.IO.Path.GetFileName(pFile)

            strFiles = System.IO.Directory.GetFiles(strPath, strFile)

            If strFiles.Length = 1 Then
                System.IO.File.Delete(strFiles(0))
            End If

            Return (True)

        Catch ex As Exception

            Return (False)

        End Try

    End Function


End Class
