''' <summary>
''' Dialog that confirms saving a group: the edited group is shown and editable, and the pre-edit
''' group is shown beside it when it has a name. The constructor stores both groups and the file
''' handler, then fills the controls through SetWindow while bInit keeps the checkbox handler from
''' reacting. Saving copies the control values back into the edited group, drops unchecked members,
''' and passes it to SaveGroupData. The pNew flag is True from the save button and False from the
''' overwrite button. Saved reports whether that call returned True.
''' </summary>
Public Class frmSaveGroup
    Private cFileIO As clsFileIO

    Private cGroupOrg As clsGroup
    Private cGroupNew As clsGroup

    ''' <summary>
    ''' True only while SetWindow runs, so setting chkGCmn.Checked there does not toggle
    ''' cGroupNew.Common.
    ''' </summary>
    Private bInit As Boolean = False
    Private bSaved As Boolean = False

    ' グループ情報が保存されたかどうか
    Public ReadOnly Property Saved() As Boolean
        Get
            Return bSaved
        End Get
    End Property

    Public Sub New(ByRef pFileIO As clsFileIO, ByVal pGrpOrg As clsGroup, ByVal pGrpNew As clsGroup)
        InitializeComponent()
        ' フォームデータの取得
        cFileIO = pFileIO
        cGroupOrg = pGrpOrg
        cGroupNew = pGrpNew
        SetWindow()
    End Sub

    ' ウィンドウの状態を設定
    Private Sub SetWindow()
        bInit = True
        Dim iTemp As Integer

        ' 変更前情報を設定
        If cGroupOrg.Name = "" Then
            grpPrevInfo.Visible = False
            btnSaveOverwrite.Visible = False
            btnCancel.Top = btnSaveOverwrite.Top + 15
            Me.Height = 170
        Else
            ' Swaps the save and overwrite buttons' positions so overwrite takes the save button's
            ' former place.
            iTemp = btnSave.Top
            btnSave.Top = btnSaveOverwrite.Top
            btnSaveOverwrite.Top = iTemp
            btnSave.Text = "別の情報として保存"

            With cGroupOrg
                txtBName.Text = .Name
                SetCategory(cmbBCategory, .Common, .Category)
                lblBType.Text = GetTypeText(.Common)
                dtBRegist.Value = .RegistDate
                dtBUpdate.Value = .UpdateDate
            End With
        End If

        ' 変更後情報を設定
        With cGroupNew
            txtName.Text = .Name
            SetCategory(cmbCategory, .Common, .Category)
            lblType.Text = GetTypeText(.Common)
            txtMemo.Text = .Memo
            chkGCmn.Checked = .Common
            ' A group that is already public cannot be switched back to private here.
            If .Common = True Then
                chkGCmn.Enabled = False
            End If

            For i As Integer = 0 To .PersonKeys.Count - 1
                clbMembersList.Items.Add(.PersonNames(i), True)
                ' Any member whose key starts with "PRV" also locks the checkbox.
                If .PersonKey(i).Substring(0, 3) = "PRV" Then
                    chkGCmn.Enabled = False
                End If
            Next
        End With

        bInit = False
    End Sub

    ' カテゴリーコンボボックスの設定
    Private Sub SetCategory(ByRef pCmb As ComboBox, ByVal pCommon As Boolean, Optional ByVal pIndex As Integer = 0)
        With pCmb
            .Items.Clear()
            If pCommon = True Then
                .Items.AddRange(cFileIO.CATEGORY_CMN.ToArray())
            Else
                .Items.AddRange(cFileIO.CATEGORY_PRV.ToArray())
            End If
            ' When called without an index, the selection resets to the first category, which is
            ' why the handler asks the user to pick again.
            .SelectedIndex = pIndex
        End With
    End Sub

    ' データ種の名称を取得
    Private Function GetTypeText(ByVal pCommon As Boolean) As String
        If pCommon Then
            Return "公開"
        Else
            Return "非公開"
        End If
    End Function

    ' 公開データとして保存するチェックボックス
    Private Sub chkGCmn_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkGCmn.CheckedChanged
        If bInit = True Then
            Exit Sub
        End If

        ' Common still holds the value from before this click, so this case is a private group
        ' being made public, and overwriting is blocked.
        If (chkGCmn.Checked = True And cGroupNew.Common = False) Then
            btnSaveOverwrite.Enabled = False
        Else
            btnSaveOverwrite.Enabled = True
        End If

        ' Toggling works because Common stays in step with the checkbox: bInit skips the setup
        ' assignments, and every later change passes through here.
        cGroupNew.Common = Not cGroupNew.Common
        SetCategory(cmbCategory, cGroupNew.Common)
        lblType.Text = GetTypeText(cGroupNew.Common)
        MsgBox("カテゴリーを再設定してください。", MsgBoxStyle.OkOnly, "データ種変更")
    End Sub

    ' 保存ボタン
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        SaveData(True)
    End Sub

    ' キャンセルボタン
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Close()
    End Sub

    ' 上書き保存ボタン
    Private Sub btnSaveOverwrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveOverwrite.Click
        SaveData(False)
    End Sub

    Private Sub SaveData(ByVal pNew As Boolean)
        ' 情報を取得
        With cGroupNew
            .Common = chkGCmn.Checked
            .Category = cmbCategory.SelectedIndex
            .Memo = txtMemo.Text
            .UpdateDate = Now()

            ' チェックが外されていたら削除
            For i As Integer = clbMembersList.Items.Count - 1 To 0 Step -1
                If clbMembersList.GetItemChecked(i) = False Then
                    .PersonKeys.Remove(.PersonKeys(i))
                    .RemovePersonName(.PersonNames(i))
                End If
            Next
        End With

        ' 保存処理
        If cFileIO.SaveGroupData(cGroupNew, pNew) = True Then
            MsgBox("保存しました。", MsgBoxStyle.OkOnly, "情報保存")
            bSaved = True
        End If

        Close()
    End Sub

End Class
