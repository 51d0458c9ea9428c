Imports System.Text
Imports System.Security.Cryptography
Imports System.Windows.Forms

Public Class clsCrypto
    Inherits Object

#Region "Password Cipher"

    ''' <summary>
    ''' Derives key and IV from the password and the UTF-8 salt with Rfc2898DeriveBytes at 1000
    ''' iterations, so the same password and salt give the same key and IV on every call. That is
    ''' what lets a file encrypted by one clsFileIO be read by another. With RijndaelManaged's
    ''' default 256-bit key and 128-bit block, this takes 32 bytes and then 16.
    ''' </summary>
    Public Sub GenerateKeyFromPassword(ByRef pRjd As RijndaelManaged, pSalt As String, pPassword As String)

        Dim bytSalt As Byte() = System.Text.Encoding.UTF8.GetBytes(pSalt)

        Dim pdb As New Rfc2898DeriveBytes(pPassword, bytSalt)

        pdb.IterationCount = 1000

        With pRjd

            ' The key is drawn before the IV from one byte stream, so the IV is the bytes that
            ' follow the key; swapping these two lines changes both values.
            .Key = pdb.GetBytes(.KeySize \ 8)
            .IV = pdb.GetBytes(.BlockSize \ 8)

        End With

    End Sub

    ''' <summary>
    ''' Encrypts the UTF-8 bytes with the instance's current key and IV. The result is Base64 or
    ''' uppercase hex, and DecryptString must be called with the same bHex value.
    ''' </summary>
    Public Function EncryptString(ByVal sourceString As String, ByRef pRijndael As RijndaelManaged, Optional bHex As Boolean = False) As String

        Dim strEncrypted As String

        'UnicodeStringを変換
        Dim byteString = Encoding.UTF8.GetBytes(sourceString)

        Dim encryptor As ICryptoTransform = pRijndael.CreateEncryptor()
        Dim encrypted As Byte() = encryptor.TransformFinalBlock(byteString, 0, byteString.Length)
        encryptor.Dispose()

        'Hexに変換
        If bHex Then
            strEncrypted = ""
            For i As Integer = 0 To encrypted.Length - 1
                ' Two digits per byte (10 becomes "0A"), so the hex text is twice the byte count,
                ' which DecryptString's halving relies on.
                strEncrypted &= encrypted(i).ToString("X2")
            Next
            Return (strEncrypted)
        Else
            Return (Convert.ToBase64String(encrypted))
        End If

    End Function

    ''' <summary>
    ''' Any failure, whether bad Base64 or hex, a null input, or a wrong key or padding, shows a
    ''' message box and returns "". That result is the same as decrypting an encrypted empty string.
    ''' </summary>
    Public Function DecryptString(ByVal sourceString As String, ByRef pRijndael As RijndaelManaged, Optional bHex As Boolean = False) As String

        Try

            Dim strDecrypted As String

            'バイト列に変換
            Dim encrypted As Byte()
            If bHex Then
                ' Reads Length \ 2 bytes, so a trailing odd character is ignored: "0A1" yields one
                ' byte.
                Dim stringBytes(sourceString.Length \ 2 - 1) As Byte
                For i As Integer = 0 To sourceString.Length \ 2 - 1
                    stringBytes(i) = [Byte].Parse(sourceString.Substring(i * 2, 2), Globalization.NumberStyles.HexNumber)
                Next
                encrypted = stringBytes
            Else
                encrypted = Convert.FromBase64String(sourceString)
            End If

            '復号化
            Dim decryptor As ICryptoTransform = pRijndael.CreateDecryptor()
            Dim decrypted As Byte() = decryptor.TransformFinalBlock(encrypted, 0, encrypted.Length)
            decryptor.Dispose()

            'バイト列を文字列に変換
            strDecrypted = Encoding.UTF8.GetString(decrypted)

            Return (strDecrypted)

        Catch ex As Exception

            MsgBox("復号化に失敗しました。", , "データ読込")
            Return ("")

        End Try

    End Function

    ''' <summary>
    ''' Stringをバイト数で丸める
    ''' </summary>
    Public Function CutString(ByVal pSource As String, ByVal pLength As Integer) As String

        ' Keeps whole characters while the running UTF-8 total stays within pLength. For "aあb"
        ' with a limit of 3, a is 1 byte and あ would make 4, so the result is "a". A pLength of 0
        ' or less gives "".
        Dim byteResult As New List(Of Byte)
        Dim byteWork As Byte()

        Dim intBytes As Integer = 0

        For i As Integer = 0 To pSource.Length - 1
            ' A surrogate pair is one character and is taken whole.
            Dim intChars As Integer = IIf(Char.IsSurrogatePair(pSource, i), 2, 1)
            byteWork = Encoding.UTF8.GetBytes(pSource.Substring(i, intChars))
            If intBytes + byteWork.Length > pLength Then
                Exit For
            End If
            intBytes += byteWork.Length
            byteResult.AddRange(byteWork)
            ' Skips the low half of a surrogate pair already consumed; the For step adds the
            ' remaining 1.
            i += intChars - 1
        Next

        '切り出されたバイト列を変換
        Return System.Text.Encoding.UTF8.GetString(byteResult.ToArray())

    End Function

#End Region

End Class
