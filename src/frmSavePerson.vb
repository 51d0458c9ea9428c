''' <summary>
''' Dialog that shows a previously selected person record next to newly entered data, and saves the
''' entered data through the shared file I/O object either as a new record or over the existing one.
''' The constructor keeps clones of both records and fills the controls from them. Each save button
''' copies the editable fields back into the new clone, calls SavePersonData, and closes the form.
''' After the dialog closes, the caller reads Saved and Person to learn whether anything was
''' written.
''' </summary>
Public Class frmSavePerson
	' 個人情報保存ウィンドウ

	Private cFileIO As clsFileIO
	Private cPersonOrg As clsPerson		' 選択された個人情報
	Private cPersonNew As clsPerson		' 入力情報
	Private bSaved As Boolean = False	' 保存されたか？

#Region "プロパティ"
	Public ReadOnly Property Person() As clsPerson
		Get
			Return cPersonNew
		End Get
	End Property

	Public ReadOnly Property Saved() As Boolean
		Get
			Return bSaved
		End Get
	End Property
#End Region

#Region "初期処理"
	Public Sub New(ByRef pFileIO As clsFileIO, ByVal pPsnOrg As clsPerson, ByVal pPsnNew As clsPerson)

		' この呼び出しは、Windows フォーム デザイナで必要です。
		InitializeComponent()

		' InitializeComponent() 呼び出しの後で初期化を追加します。
		cFileIO = pFileIO
		cPersonOrg = pPsnOrg.Clone
		cPersonNew = pPsnNew.Clone

		' ウィンドウの設定
		SetWindow()

	End Sub

	Private Sub SetWindow()
		' Winのセット

		' コンボボックス
		cmbType.Items.Clear()
		cmbType.Items.AddRange(clsDalrodor.CALC_TYPE)
		cmbBType.Items.Clear()
		cmbBType.Items.AddRange(clsDalrodor.CALC_TYPE)

		' 変更前情報
		If cPersonOrg.Name = "" Then
			' 未選択時は削除
			grpPrevInfo.Visible = False
			' An empty Name on the original record means there is nothing to overwrite, so only a
			' new save is offered and the cancel button moves into the overwrite button's place.
			btnSaveOverwrite.Visible = False
			btnCancel.Top = btnSaveOverwrite.Top
			Me.Height = 160
		Else
			' 別名で保存
			Dim i As Integer = btnSave.Top
			' Swaps the two button positions so that overwrite takes the first slot when an
			' original record exists.
			btnSave.Top = btnSaveOverwrite.Top
			btnSaveOverwrite.Top = i
			btnSave.Text = "別の情報として保存"
			With cPersonOrg
				txtBName.Text = .Name
				txtBKana.Text = .Kana
				dtBBirth.Value = .BirthDay
				cmbBType.SelectedIndex = .Type
				chkBShowInside.Checked = .ShowInside
				dtBRegist.Value = .RegistDate
				dtBUpdate.Value = .UpdateDate
			End With
		End If

		' 入力情報
		With cPersonNew
			txtName.Text = .Name
			txtKana.Text = .Kana
			dtBirth.Value = .BirthDay
			cmbType.SelectedIndex = .Type
			chkShowInside.Checked = .ShowInside
			txtMemo.Text = .Memo

			' 公開情報
			chkPCmn.Checked = .Common
			If .Common = True Then
				' データとしてすでに公開済みならば、保存方法の選択はさせない
				chkPCmn.Enabled = False
			End If
		End With

	End Sub
#End Region

#Region "公開チェックの処理"
	Private Sub chkPCmn_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPCmn.CheckedChanged
		' 公開情報チェック変更時

		If chkPCmn.Checked = True And cPersonNew.Common = False Then
			' 非公開データを公開情報として上書きさせない
			btnSaveOverwrite.Enabled = False
		Else
			' Overwrite is allowed again once publishing is unchecked, or when the data was
			' already public.
			btnSaveOverwrite.Enabled = True
		End If

	End Sub
#End Region

#Region "保存処理"
	Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
		' 保存ボタン押下

		SaveData(True)

	End Sub

	Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
		' キャンセルボタン押下

		Me.Close()

	End Sub

	Private Sub btnSaveOverwrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveOverwrite.Click
		' 上書き保存ボタン押下

		SaveData(False)

	End Sub

	Private Sub SaveData(ByVal pNew As Boolean)
		' データ保存(pNew:新規データ保存(True)か上書き保存(False))

		With cPersonNew
			' Only Common, Kana and Memo are read back from the controls, so name, birthday, type
			' and ShowInside keep the values passed in.
			.Common = chkPCmn.Checked
			.Kana = txtKana.Text
			.Memo = txtMemo.Text
			.UpdateDate = Now
		End With

		If cFileIO.SavePersonData(cPersonNew, pNew) = True Then
			MsgBox("保存しました。", MsgBoxStyle.OkOnly, "情報保存")
			' bSaved stays False when SavePersonData returns False, yet the form closes either
			' way.
			bSaved = True
		End If

		Me.Close()

	End Sub
#End Region

End Class
