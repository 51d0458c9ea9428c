' Settings dialog that reads the objects from clsSettings.GetInstance and clsColor.GetInstance,
' fills the rank, color and zoom controls from them, and writes the user's choices back.
' ControlRank switches the rank entry between editable and locked, and btnSetRank uses it to
' register a typed code. Apply copies the radio choices into both objects and calls Save. Apply
' and Cancel both blank the rank code when Rank is negative, then set DialogResult and close.
Option Strict On
Option Explicit On

Public Class frmSettings
    'ユーザー設定
    Private cSettings As clsSettings
    '色設定
    Private cColor As clsColor

    ''' <summary>
    ''' 初期処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cSettings = clsSettings.GetInstance
        cColor = clsColor.GetInstance

        'テキスト欄の設定
        txtRankCD.Text = cSettings.RankCD
        lblRankName.Text = cSettings.RankName

        ' An empty code leaves entry open with the button reading 登録, while a stored code locks it
        ' and shows 再設定.
        If cSettings.RankCD = "" Then
            ControlRank(True)
        Else
            ControlRank(False)
        End If

        '色の設定
        Select Case cColor.ColorSet
            ' A ColorSet outside 1 to 3 leaves every color radio unchecked.
            Case 1
                rdoColor1.Checked = True
            Case 2
                rdoColor2.Checked = True
            Case 3
                rdoColor3.Checked = True
        End Select
        ' Each row of sample labels shows palette index 1, 2 or 3, so all three can be compared
        ' before choosing.
        lblWaveOuter1.BackColor = cColor.WaveOutLight(1)
        lblDWaveOuter1.BackColor = cColor.WaveOutLabel(1)
        lblWaveInner1.BackColor = cColor.WaveInLight(1)
        lblDWaveInner1.BackColor = cColor.WaveInLabel(1)
        lblWaveOuter2.BackColor = cColor.WaveOutLight(2)
        lblDWaveOuter2.BackColor = cColor.WaveOutLabel(2)
        lblWaveInner2.BackColor = cColor.WaveInLight(2)
        lblDWaveInner2.BackColor = cColor.WaveInLabel(2)
        lblWaveOuter3.BackColor = cColor.WaveOutLight(3)
        lblDWaveOuter3.BackColor = cColor.WaveOutLabel(3)
        lblWaveInner3.BackColor = cColor.WaveInLight(3)
        lblDWaveInner3.BackColor = cColor.WaveInLabel(3)

        ' Any Zoom other than 1, including unexpected values, shows as normal size.
        Select Case cSettings.Zoom
            Case 0
                rdoNormal.Checked = True
            Case 1
                rdoZoom.Checked = True
            Case Else
                rdoNormal.Checked = True
        End Select

        Me.DialogResult = Windows.Forms.DialogResult.None
    End Sub

    ''' <summary>
    ''' 資格設定
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnSetRank_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetRank.Click
        ' When entry is enabled this registers the typed code; otherwise it only unlocks entry.
        ' RankCD is set before RankName is read, so the label shows the name for the new code. If
        ' Rank is not positive, entry stays open and no message appears.
        If txtRankCD.Enabled = True Then
            cSettings.RankCD = txtRankCD.Text
            lblRankName.Text = cSettings.RankName
            If cSettings.Rank > 0 Then
                ControlRank(False)
                MsgBox("資格が登録されました。" & vbCrLf _
                       & "この後、適用ボタンをクリックして、設定を保存してください。", MsgBoxStyle.OkOnly, "登録成功")
            End If
        Else
            ControlRank(True)
        End If


    End Sub

    ''' <summary>
    ''' 適用ボタン
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApply.Click
        Dim intColorType As Integer
        intColorType = 0
        Dim intZoom As Integer
        intZoom = 0

        '資格設定がされていない場合、キャンセル
        If cSettings.Rank < 0 Then
            ' With a negative Rank the typed code is blanked before Save rather than stored.
            cSettings.RankCD = ""
        End If

        '色設定
        Select Case True
            ' The first checked radio wins; if none is checked, 0 is written to both objects.
            Case rdoColor1.Checked
                intColorType = 1
            Case rdoColor2.Checked
                intColorType = 2
            Case rdoColor3.Checked
                intColorType = 3
        End Select
        cColor.ColorSet = intColorType

        ' The choice is kept twice, as ColorSet on cColor and as ColorType on cSettings.
        cSettings.ColorType = intColorType

        '表示サイズ設定
        Select Case True
            Case rdoNormal.Checked
                intZoom = 0
            Case rdoZoom.Checked
                intZoom = 1
        End Select
        cSettings.Zoom = intZoom

        ' Save is called only here, so Cancel writes nothing, but a code set by btnSetRank stays
        ' on cSettings unless Rank is negative.
        cSettings.Save()

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' キャンセルボタン
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        '資格設定がされていない場合、キャンセル
        If cSettings.Rank < 0 Then
            cSettings.RankCD = ""
        End If
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' 資格設定欄の活性・非活性
    ''' </summary>
    ''' <param name="pInput"></param>
    ''' <remarks></remarks>
    Private Sub ControlRank(ByVal pInput As Boolean)
        txtRankCD.Enabled = pInput
        ' IIf returns Object, so ToString is needed under Option Strict.
        btnSetRank.Text = IIf(pInput = True, "登録", "再設定").ToString
    End Sub

End Class
