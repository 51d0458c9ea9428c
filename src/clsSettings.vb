' Keeps application settings in one shared instance obtained through GetInstance. The private
' constructor derives an ID key and a rank base through clsCrypto, passing in the computer name,
' then loads the stored values. Property setters copy each change into My.Settings, and Save
' writes those to storage. RankCD accepts a hexadecimal code only when dividing it by the rank
' base gives a rank listed in dicRankName.
Imports System
Imports System.IO.IsolatedStorage
Imports System.Security.Cryptography

Public Class clsSettings
    Private Shared cInstance As clsSettings

    Private cCrypto As New clsCrypto
    Private rjdID As New RijndaelManaged
    Private rjdCertify As New RijndaelManaged

    Private strIDKey As String = ""
    Private strAccessKey As String = ""
    Private strRankCD As String = ""
    Private intRankBase As Integer = 0
    Private intRank As Integer = 0
    ''' <summary>
    ''' Keys are the only ranks the RankCD setter stores; RankName shows error texts for any other
    ''' rank.
    ''' </summary>
    Private dicRankName As New System.Collections.Generic.Dictionary(Of Integer, String) From {
        {0, "ランク未設定"},
        {10, "機能限定"},
        {20, "一般"},
        {40, "会員"},
        {70, "ＬＣＣ"},
        {90, "ＬＣＣ指導員"}
    }

    Private intZoom As Integer = 0
    Private intColorType As Integer = 1
    Private intLimit As Integer = 0

    Public Property AccessKey() As String
        Get
            Return strAccessKey
        End Get
        Set(ByVal value As String)
            strAccessKey = value
            My.Settings.AccessKey = strAccessKey
        End Set
    End Property
    Public Property RankCD() As String
        Get
            Return strRankCD
        End Get
        Set(ByVal value As String)
            ' GetRank always updates intRank, but the code and its stored setting change only for
            ' a listed rank, so after a rejected code Rank and RankCD no longer match.
            GetRank(value)
            If (dicRankName.ContainsKey(intRank)) Then
                strRankCD = value
                My.Settings.RankCD = strRankCD
            End If
        End Set
    End Property
    Public ReadOnly Property Rank() As Integer
        Get
            Return intRank
        End Get
    End Property
    Public ReadOnly Property RankName() As String
        Get
            If (dicRankName.ContainsKey(intRank)) Then
                Return dicRankName(intRank)
            ElseIf (intRank < 0) Then
                Return "入力内容が不正です"
            Else
                ' Unlisted ranks are rewritten to -1, so later reads return the invalid-input
                ' text.
                intRank = -1
                Return "定義されていません"
            End If
        End Get
    End Property
    Public ReadOnly Property IDKey() As String
        Get
            Return strIDKey
        End Get
    End Property
    Public Property Zoom() As Integer
        Get
            Return intZoom
        End Get
        Set(ByVal value As Integer)
            intZoom = value
            My.Settings.Zoom = intZoom
        End Set
    End Property
    Public Property ColorType() As Integer
        Get
            Return intColorType
        End Get
        Set(ByVal value As Integer)
            intColorType = value
            My.Settings.ColorType = intColorType
        End Set
    End Property
    Public Property Limit() As Integer
        Get
            Return intLimit
        End Get
        Set(ByVal value As Integer)
            intLimit = value
            My.Settings.Limit = intLimit
        End Set
    End Property

    Private Sub New()
        cCrypto.GenerateKeyFromPassword(rjdID, "YOUR_KEY_PASSWORD", My.Computer.Name)
        strIDKey = cCrypto.EncryptString("天占易学", rjdID, True)
        cCrypto.GenerateKeyFromPassword(rjdCertify, "YOUR_KEY_PASSWORD", strIDKey)
        strAccessKey = My.Settings.AccessKey

        Dim strCert As String = cCrypto.EncryptString("ＬＣＣ", rjdCertify, True)
        ' Each character is read as one hexadecimal digit and weighted by its 1-based position,
        ' and the sum is then integer-divided by 10: "A3" gives 10×1 + 3×2 = 16, and 16 \ 10 = 1.
        For i As Integer = 0 To strCert.Length - 1
            intRankBase += Convert.ToInt32(strCert.Substring(i, 1), 16) * (i + 1)
        Next
        intRankBase \= 10

        intZoom = My.Settings.Zoom
        intColorType = My.Settings.ColorType
        intLimit = My.Settings.Limit

        ' Assigned last because its setter calls GetRank, which divides by intRankBase.
        RankCD = My.Settings.RankCD
    End Sub
    Public Shared Function GetInstance() As clsSettings
        If IsNothing(cInstance) Then
            cInstance = New clsSettings
        End If

        Return cInstance
    End Function
    Public Function GetDecrypt(ByVal pKey As String) As String
        Return cCrypto.DecryptString(pKey, rjdCertify, True)
    End Function
    Public Sub Save()
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' An empty code means rank 0. Otherwise the hex value is divided by the rank base and kept
    ''' only if the quotient is whole: with base 100, "3E8" (1000) gives rank 10 but "3E9" gives -1.
    ''' Text that is not hexadecimal makes Convert.ToInt32 throw FormatException.
    ''' </summary>
    Private Sub GetRank(ByVal pCD As String)
        If (pCD = "") Then
            intRank = 0
        Else
            Dim intVal As Double = Convert.ToInt32(pCD, 16) / intRankBase
            If (intVal - CInt(intVal) = 0) Then
                intRank = CInt(intVal)
            Else
                intRank = -1
            End If
        End If
    End Sub
End Class
