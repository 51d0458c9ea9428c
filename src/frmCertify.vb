' Decides whether the program may run, using either a stored access key or a count of remaining
' trial uses. A caller first calls GetCertified, which migrates user settings when flagged, loads
' the shared settings object, and returns True only when the stored key checks out; otherwise it
' sets up the trial label and button and returns False. The buttons then report the user's choice
' through DialogResult: OK after a valid key is saved, Ignore after one trial use is spent, and
' Cancel on close.
Imports System.Windows.Forms

Public Class frmCertify

    Private cSettings As clsSettings
    Private strAccessKey As String = ""


    Public Function GetCertified() As Boolean
        ' Settings are migrated only once, because the flag is cleared and saved right after.
        If My.Settings.NeedUpgrade() = True Then
            My.Settings.Upgrade()
            My.Settings.NeedUpgrade = False
            My.Settings.Save()
        End If
        ' 設定クラスの取得
        Init()
        ' アクセスキーの取得
        strAccessKey = cSettings.AccessKey
        ' With no stored key the result is always False, even while trial uses remain, so the
        ' caller must show this form to let the user choose.
        If strAccessKey = "" Then
            ' アクセスキーが未登録の場合
            If cSettings.Limit < 1 Then
                ' 試用回数が規定数を超えている場合
                MsgBox("試用回数が５０回となりましたので、これ以上の試用はできません。", MsgBoxStyle.OkOnly, "試用不可")
                ' ラベルを[試用不可]に設定
                lblLimit.Text = String.Format("試用できません")
                ' With zero or fewer uses left, only entering a key or closing remains.
                btnUseTry.Enabled = False
            Else
                ' ラベルに残りの試用回数を設定
                lblLimit.Text = String.Format("あと{0}回試用可能", cSettings.Limit.ToString)
                btnUseTry.Enabled = True
            End If
            Return False
        Else
            If CheckCertifiedKey(strAccessKey) Then
                ' アクセスキーが存在し、正しい場合
                Return True
            Else
                ' アクセスキーが存在し、不正な場合
                MsgBox("認証キーが正しくありません。認証キーを再登録してください。", MsgBoxStyle.OkOnly, "認証失敗")
                Return False
            End If
        End If
    End Function

    ''' <summary>
    ''' The button handlers use cSettings, so this must have run through GetCertified before the
    ''' form is shown.
    ''' </summary>
    Private Sub Init()
        ' テキストボックスの初期化
        txtIDKey.Text = ""
        txtCertifiedKey.Text = ""
        ' 設定クラスの取得
        cSettings = clsSettings.GetInstance
        ' IDキーの設定
        txtIDKey.Text = cSettings.IDKey
    End Sub

    Private Function CheckCertifiedKey(pKey As String) As Boolean
        ' A key is valid only if the settings object decrypts it to this exact text.
        If cSettings.GetDecrypt(pKey) = "天占易学" Then
            Return True
        Else
            Return False
        End If
    End Function

    Private Sub btnCertify_Click(sender As Object, e As EventArgs) Handles btnCertify.Click
        ' An empty box does nothing and shows no message.
        If txtCertifiedKey.Text <> "" Then
            ' 認証キーが入力されている場合
            If CheckCertifiedKey(txtCertifiedKey.Text) Then
                ' 認証キーが正しい場合
                MsgBox("このＰＣでの使用制限が解除されました。", MsgBoxStyle.OkOnly, "認証成功")
                ' 設定に認証キーを書き出し
                cSettings.AccessKey = txtCertifiedKey.Text
                ' Saving the key means the next GetCertified call returns True without showing the
                ' form.
                cSettings.Save()
                ' ウィンドウを閉じる
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
                Me.Close()
            Else
                ' 認証キーが不正な場合
                MsgBox("認証キーが正しくありません。認証キーは、メールからコピー・貼り付けしてください。", MsgBoxStyle.OkOnly, "認証失敗")
            End If
        End If
    End Sub

    Private Sub btnUseTry_Click(sender As Object, e As EventArgs) Handles btnUseTry.Click
        ' 設定クラスの制限回数をデクリメントし、設定を保存する
        cSettings.Limit -= 1
        cSettings.Save()
        ' ウィンドウを閉じる
        Me.DialogResult = System.Windows.Forms.DialogResult.Ignore
        Me.Close()
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        ' ウィンドウを閉じる
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
