' Shows one person's calendar wave reading. Birth data entered on the board go through
' cDalrodor.Calc, and the results fill labels, a whole-life graph, a scrollable zoomed graph, a
' nine-cycle chart, a monthly strip and a per-year note list. UpdateBoard fixes the order: Calc,
' SetValues, Reset, then SetWavePoint builds padded wp lists indexed by age plus 22, and InitGraph
' draws both clsGraph objects and scrolls to the current year. Scrolls and clicks turn pixels into
' years, redraw year pictures only when intShowYear changes, and keep the note list in step.
' Boards coordinate only through events the host handles.
Option Explicit On
Option Infer Off
Imports System.Drawing.Imaging
Imports System.Math
Public Class ucDalrodorBoard

#Region "Delegates"
    'SetWaveEvent: ホストにLabelに計算結果を反映するためのイベント
    'MoveMeUp: ホストにPanelを上に移動するためのイベント
    'MoveMeDown: ホストにPanelを下に移動するためのイベント
    'MoveGraph: 相手のスクロールバー位置を変更するためのイベント
#End Region

#Region "Properties"
    'PersonName: 入力されたお名前
    Public Property PersonName() As String
        Get
            Return txtName.Text
        End Get
        Set(ByVal Value As String)
            txtName.Text = Value
        End Set
    End Property

    'BirthDay: 計算済みの生年月日
    '(生年月日が入ってない時は現在の日付を返す)
    Public Property BirthDay() As Date
        Get
            ' Before any calculation cDalrodor is not Available, so callers get the current time
            ' rather than a default date.
            If cDalrodor.Available Then
                Return cDalrodor.BirthDay
            Else
                Return Now()
            End If
        End Get
        Set(ByVal Value As Date)
            ' The setter writes straight to cDalrodor; it does not touch dtBirth and does not mark
            ' the board unsaved.
            cDalrodor.BirthDay = Value
        End Set
    End Property

    '(true=波動作成したPanelを表示／false=最小化)
    'デフォルト表示
    Public Property ShowGraph() As Boolean
        Get
            Return bShow
        End Get
        Set(ByVal Value As Boolean)
            ' SetDisplay resizes the panel at once, so a host can collapse a board without
            ' btnDisplay being clicked.
            bShow = Value
            SetDisplay()
        End Set
    End Property


    '各パネル最初のみtrue: 波動表示をシンクロさせる
    Public Property Sync() As Boolean
        Get
            Return chkSync.Checked
        End Get
        Set(ByVal Value As Boolean)
            chkSync.Checked = Value
        End Set
    End Property

    '各パネル最初のみtrue: 削除ボタンを表示する
    Public Property CanDelete() As Boolean
        Get
            Return btnDelete.Visible
        End Get
        Set(ByVal Value As Boolean)
            btnDelete.Visible = Value
        End Set
    End Property

    '各パネル最後のパネル以外はtrue: 移動ボタンの表示をする
    Public Property CanUp() As Boolean
        Get
            Return btnUp.Enabled
        End Get
        Set(ByVal Value As Boolean)
            ' SetControls also writes btnUp.Enabled and btnDown.Enabled, so setting Certified
            ' afterwards overrides what CanUp and CanDown set.
            btnUp.Enabled = Value
        End Set
    End Property
    Public Property CanDown() As Boolean
        Get
            Return btnDown.Enabled
        End Get
        Set(ByVal Value As Boolean)
            btnDown.Enabled = Value
        End Set
    End Property

    '対象者の外面波動
    Public ReadOnly Property WaveOuter() As Integer
        Get
            ' Zero stands for no result here. SetUpsideWaveOuter and SetDownsideWaveOuter treat a
            ' zero argument as none and show a dash.
            If cDalrodor.Available Then
                Return cDalrodor.WaveOuter()
            Else
                Return 0
            End If
        End Get
    End Property

    Public ReadOnly Property PersonInfo() As clsPerson
        Get
            ' Reading this property copies the board's inputs and listed notes into cPersonNew as
            ' a side effect. It returns Nothing until SetDataToBoard has marked the data saved,
            ' and again after any edit clears bSaved.
            PutDataFromBoard()
            If bSaved Then
                Return cPersonNew
            Else
                Return Nothing
            End If
        End Get
    End Property

    Public Property Certified() As Boolean
        Get
            Return bCertified
        End Get
        Set(ByVal value As Boolean)
            ' SetControls applies the new level to the inputs at once. SetValues and SetStep read
            ' bCertified only when they next run, so labels already filled keep their old text
            ' until then.
            bCertified = value
            SetControls()
        End Set
    End Property
#End Region

#Region "Constructors"

    Public Sub New()
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        Me.InitializeComponent()
        ' Birth date defaults to today and birth time to midnight. The time is used only when type
        ' index 2 is chosen.
        dtBirth.Value = Now()
        dtBirthTime.Value = Date.Parse("00:00:00")

        cmbType.Items.Clear()
        cmbType.Items.AddRange(clsDalrodor.CALC_TYPE)
        ' Selecting index 0 raises cmbType_SelectedIndexChanged, which compares against
        ' cPersonNew, already created by its field initialiser.
        cmbType.SelectedIndex = 0

        cSettings = clsSettings.GetInstance
        cColor = clsColor.GetInstance

        ' SetZoom must run before the two SetSize calls because it overwrites the size fields with
        ' the values for the current zoom setting.
        SetZoom()

        '内面波動を表示するデフォルト設定
        chkShowIn.Checked = False
        ' The first argument marks the overview graph. DrawGraph and DrawGraphBase use it to
        ' choose shifts, label layout and marker size.
        cGraphAll = New clsGraph(True, picAll)
        cGraphAll.SetSize(WAVE_WIDTH_ALL, WAVE_HEIGHT_ALL, WAVE_SPACE_ALL_OUT, WAVE_SPACE_ALL_IN)
        cGraphZoom = New clsGraph(False, picZoom)
        cGraphZoom.SetSize(WAVE_WIDTH_ZOOM, WAVE_HEIGHT_ZOOM, WAVE_SPACE_ZOOM_OUT, WAVE_SPACE_ZOOM_IN)

        '波動作成まで無効に
        picAll.Enabled = False
        ' Both graphs stay disabled until UpdateBoard enables them, so clicks and scrolling before
        ' a calculation do nothing.
        pnlGrpZoom.Enabled = False

        '自動保存デフォルトオン
        chkAutoSave.Checked = True

        'ロック解除ボタンを無効にする
        btnUnlock.Enabled = False

        'イベントリストを非表示にする
        SetEventsState()

        '保存状態を表示する
        SetSaveState()
    End Sub

#End Region

#Region "Private constant and variables"
    '暦情報クラスの参照
    Private cDalrodor As New clsDalrodor

    '保存された個人情報
    '変更された個人情報
    '出来事メモ（クラス))
    Private cPersonOrg As New clsPerson
    Private cPersonNew As New clsPerson
    Private cEvents As New List(Of clsEvents)

    '波動情報を表示する年齢範囲、前後
    Private AGE_RANGE As Integer = clsDalrodor.WP_AGE_RANGE
    Private AGE_BUFFER As Integer = 10
    Private IMG_BUFFER As Integer = 12
    ''' <summary>
    ''' With IMG_BUFFER 12 and AGE_BUFFER 10, each graph image spans IMG_RANGE = AGE_RANGE + 34
    ''' columns, and age 0 sits at wp index 22.
    ''' </summary>
    Private IMG_RANGE As Integer = AGE_RANGE + IMG_BUFFER * 2 + AGE_BUFFER

    '基本サイズ定数
    Private WAVE_WIDTH_ALL As Integer = 3
    ''' <summary>
    ''' These are the sizes for zoom setting 0. SetZoom replaces every one of them, with larger
    ''' values for setting 1, before any drawing happens.
    ''' </summary>
    Private WAVE_WIDTH_ZOOM As Integer = 30
    Private WAVE_HEIGHT_ALL As Integer = 145
    Private WAVE_HEIGHT_ZOOM As Integer = 233
    Private WAVE_SPACE_ALL_OUT As Integer = 10
    Private WAVE_SPACE_ALL_IN As Integer = 30
    Private WAVE_SPACE_ZOOM_OUT As Integer = 15
    Private WAVE_SPACE_ZOOM_IN As Integer = 35
    Private WAVE_SHIFT_ALL As Integer = 0
    Private CYCLE_WIDTH As Integer = 20

    'フォント
    Private FONT_LB_SMALL As Font = New Font("MS Gothic", 10, FontStyle.Bold)
    Private FONT_L_SMALL As Font = New Font("MS Gothic", 10)
    Private FONT_S_SMALL As Font = New Font("MS Gothic", 8)
    Private FONT_C_SMALL As Font = New Font("MS Gothic", 9)
    Private FONT_LB_BIG As Font = New Font("MS Gothic", 14, FontStyle.Bold)
    Private FONT_L_BIG As Font = New Font("MS Gothic", 14)
    Private FONT_S_BIG As Font = New Font("MS Gothic", 11)
    Private FONT_C_BIG As Font = New Font("MS Gothic", 12, FontStyle.Bold)
    ''' <summary>
    ''' FONT_LB, FONT_L, FONT_S and FONT_C stay Nothing until SetZoom points them at the small or
    ''' big set. Drawing code reads only these four.
    ''' </summary>
    Private FONT_LB As Font
    Private FONT_L As Font
    Private FONT_S As Font
    Private FONT_C As Font

    '波動情報一覧
    Private wpBirthIdx As Integer = IMG_BUFFER + AGE_BUFFER
    ''' <summary>
    ''' These are the start phase and step shift of the outer and inner curves. SetWavePoint sets
    ''' them, and DrawGraph and the label loops read them to index the wp lists.
    ''' </summary>
    Private wpStartYearOut As Integer
    Private wpShiftYearOut As Integer
    Private wpStartYearIn As Integer
    Private wpShiftYearIn As Integer
    ''' <summary>
    ''' wpCurrent is the wp index of the current age-year. wpBeforeBirth is True only from
    ''' SetWavePoint to the end of InitGraph, and only when this year's birthday has not yet come.
    ''' </summary>
    Private wpCurrent As Integer
    Private wpBeforeBirth As Boolean = False

    ''' <summary>
    ''' These are parallel lists sharing one index, where entry n is age n - 22. Outer and inner
    ''' values carry the step in X and the year within the step in Y. Padding entries are (0,0) with
    ''' cycle -9.
    ''' </summary>
    Private wpOutVal As New List(Of Point)
    Private wpInVal As New List(Of Point)
    Private wpYear As New List(Of Integer)
    Private wpAge As New List(Of Integer)
    Private wp9Cycle As New List(Of Integer)

    'Zoom画面情報クラス
    Private cGraphAll As clsGraph
    Private cGraphZoom As clsGraph
    ''' <summary>
    ''' Cached background of the nine-cycle chart. DrawGraphCycle builds it when it is Nothing, and
    ''' UpdateBoard and SetZoom dispose it.
    ''' </summary>
    Private imgCycle_Base As Image           '単年度運の背景画像

    '波動Zoom画面ズーム倍率
    Private dblZoom As Double

    'パネル高さ最大最小
    Private intPanelHeightMax As Integer
    Private intPanelHeightMin As Integer

    'Zoom画面の枠／の移動範囲調整
    Private intFrameX As Integer
    ''' <summary>
    ''' These are the left positions of pnlFrame and the middle picLineA marker at scroll offset 0,
    ''' plus the spacing of the side markers. MoveFrame adds the scaled scroll offset to them.
    ''' </summary>
    Private intLineAX As Integer
    Private intLineSpan As Integer

    '設定情報クラス
    Private cSettings As clsSettings

    '波動描画用カラー一覧
    Private cColor As clsColor

    '認定者用機能解放
    Private bCertified As Boolean = False

    '表示切り替えフラグ
    Private bShow As Boolean = True

    '検索日移動や削除メモの再描画扱いにしてイベントをとばす
    Private bAuto As Boolean = False
    ''' <summary>
    ''' MoveEventList sets bAuto and SaveEvent sets bRemove. lstYear_SelectedValueChanged uses each
    ''' one up on the next selection change.
    ''' </summary>
    Private bRemove As Boolean = False

    'データ保存完了
    Private bSaved As Boolean = False

    'イベントメモを表示しているかかどうかのステータス
    Private bShowEvents As Boolean = False

    '年単年度運の描画管制用
    Private intShowYear As Integer = -1

    'チェックされた波動を一時保管するための変数達
    Private intUpsideWaveOuter As Integer
    ''' <summary>
    ''' These hold the results of SetUpsideWaveOuter and SetDownsideWaveOuter, in the range 1 to 12,
    ''' or 0 when no neighbour value is given.
    ''' </summary>
    Private intDownsideWaveOuter As Integer

    'イベントメモリストで選択されたメモのインデックス
    '選択されたメモのクラス
    Private intIdx As Integer
    ''' <summary>
    ''' intIdx is the lstYear position that SaveEvent writes back to, and cEvent is the note being
    ''' edited for it.
    ''' </summary>
    Private cEvent As clsEvents

    '波動情報のツールチップ
    Private info As New ToolTip()
#End Region

#Region "Events"
    ''' <summary>
    ''' SetWave is raised after each calculation. MoveGraph carries the year shown and the pixel
    ''' offset within its column, so synced boards can scroll to the same spot.
    ''' </summary>
    Public Event SetWave(ByRef pCtl As ucDalrodorBoard)
    Public Event MoveGraph(ByRef pCtl As ucDalrodorBoard, ByVal pYear As Integer, ByVal pShift As Integer)
    Public Event MoveMeUp(ByRef pCtl As ucDalrodorBoard)
    Public Event MoveMeDown(ByRef pCtl As ucDalrodorBoard)
    Public Event RemoveMe(ByRef pCtl As ucDalrodorBoard)
    Public Event ReadData(ByRef pCtl As ucDalrodorBoard)
    ''' <summary>
    ''' SaveData passes both the person as loaded and the edited copy, leaving the handler to decide
    ''' what to store.
    ''' </summary>
    Public Event SaveData(ByRef pCtl As ucDalrodorBoard, ByVal pPersonOrg As clsPerson, ByVal pPersonNew As clsPerson)
#End Region

#Region "Control events"

    'フォーカスのあるパネルの背景色を変える
    Private Sub ucDalrodorBoard_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Enter
        ' The tint marks the board holding focus, and Leave restores the system colour.
        Me.BackColor = Color.LavenderBlush
    End Sub
    Private Sub ucDalrodorBoard_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Leave
        Me.BackColor = SystemColors.Control
    End Sub

    '最小化と再表示

    '波動作成した場合それを再表示するかどうかをトグルする
    Private Sub btnDisplay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles btnDisplay.Click
        bShow = Not bShow
        SetDisplay()
    End Sub

    '他のパネルを上に押し上げる
    Private Sub btnUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles btnUp.Click
        RaiseEvent MoveMeUp(Me)
    End Sub

    '他のパネルを下に押し下げる
    Private Sub btnDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles btnDown.Click
        RaiseEvent MoveMeDown(Me)
    End Sub

    'パネルを削除する
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles btnDelete.Click
        ' The board is tinted while the question is open so the user sees which panel would go. On
        ' Yes it keeps the tint, since the host removes the panel through RemoveMe.
        Dim defBack As Color = Me.BackColor
        Me.BackColor = Color.Aqua
        If MsgBox("このパネルを削除してよろしいですか？", MsgBoxStyle.YesNo, "確認") = MsgBoxResult.Yes Then
            RaiseEvent RemoveMe(Me)
        Else
            Me.BackColor = defBack
        End If

    End Sub

    'グラフの枠線を移動する
    Private Sub pnlGrpZoom_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles pnlGrpZoom.Scroll
        ' After redrawing the year pictures, the handler saves the open note before MoveEventList
        ' changes the selection, so text typed for the old year stays with the old note.
        Dim intShift As Integer = 0
        Dim intYear As Integer = 0

        '全体グラフの枠を横に移動する
        MoveFrame(e.NewValue)

        ' e.NewValue is the horizontal scroll offset in zoom pixels. Example with column width 30
        ' and offset 400: Floor(415 / 30) - 1 = 12, the year is wpYear(12) + 6, and intShift = 400
        ' - 13 * 30 = 10.
        intYear = ConvPosToYear(e.NewValue, WAVE_WIDTH_ZOOM, intShift)
        ' The cycle chart, monthly strip and step labels are rebuilt only when the year changes,
        ' not on every scrolled pixel.
        If intShowYear <> intYear Then
            '単年度運・年の波動画像移動
            DrawGraphCycle(intYear)
            DrawGraphYear(intYear)

            SetStep(intYear)
            intShowYear = intYear
        End If

        'イベントが変わっていたら保存する
        SaveEvent(chkAutoSave.Checked, False)

        'イベントリストの今まで選択していた日付部分に移動する
        MoveEventList(intYear)

        'シンクロしている場合は、周りのUserControlも同時に移動する
        If chkSync.Checked Then
            ' MoveGraph fires on every scroll event and includes the offset, so synced boards
            ' follow pixel by pixel rather than year by year.
            RaiseEvent MoveGraph(Me, intYear, intShift)
        End If

    End Sub

    '全体グラフをクリックするとその年度の波動を表示する
    Private Sub picAll_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picAll.MouseClick
        With cDalrodor
            If Not .Available Then Exit Sub

            'クリックされた座標の位置から年数を特定
            Dim intX As Integer
            ' Operator \ binds looser than *, so this subtracts 3 * 12 \ 2 = 18 pixels at zoom
            ' setting 0, or 24 at setting 1, before the conversion.
            intX = (e.X - WAVE_WIDTH_ALL * IMG_BUFFER \ 2)
            Dim intY As Integer
            Dim intIdx As Integer
            Dim st9Cycle As String
            Dim intShift As Integer = 0
            intY = ConvPosToYear(intX, WAVE_WIDTH_ALL, intShift)
            intIdx = .YearList.IndexOf(intY)
            ' A click outside the calculated years finds no index and leaves the tooltip
            ' unchanged.
            If intIdx < 0 Then Exit Sub

            ' The age shown in the tooltip is intIdx, the year's position in YearList. A cycle
            ' value of 5 is displayed as an underscore; the graphs leave it blank.
            st9Cycle = clsDalrodor.WP_9_CYCLE(.CycleList(intIdx)).ToString
            If st9Cycle = "5" Then st9Cycle = "_"

            info.SetToolTip(picAll, String.Format("{0}年　{1,3}歳" & vbCrLf & _
                                            "外面ステップ：{2}({3}年目)" & vbCrLf & _
                                            "内面ステップ：{4}({5}年目)" & vbCrLf & _
                                            "単年度運：{6}" & vbCrLf, _
                                            intY, intIdx, _
                                            .WaveOuterList(intIdx).X, .WaveOuterList(intIdx).Y, _
                                            .WaveInnerList(intIdx).X, .WaveInnerList(intIdx).Y, _
                                            st9Cycle))

        End With
    End Sub

    '波動Zoom画面をクリックするとその年度の波動を表示する
    Private Sub picZoom_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picZoom.MouseClick

        With cDalrodor
            If Not .Available Then Exit Sub

            'クリックされた座標の位置から年数を特定
            Dim intX As Integer
            ' The click is measured from picLineZC's left edge relative to pnlGrpZoom, then
            ' converted with the zoom column width, as the scroll handler does.
            intX = (e.X - (picLineZC.Left - pnlGrpZoom.Left))
            Dim intY As Integer
            Dim intIdx As Integer
            Dim st9Cycle As String
            Dim intShift As Integer = 0
            intY = ConvPosToYear(intX, WAVE_WIDTH_ZOOM, intShift)
            intIdx = .YearList.IndexOf(intY)
            If intIdx < 0 Then Exit Sub

            st9Cycle = clsDalrodor.WP_9_CYCLE(.CycleList(intIdx)).ToString
            If st9Cycle = "5" Then st9Cycle = "_"

            info.SetToolTip(picZoom, String.Format("{0}年" & vbCrLf & _
                                            "外面ステップ：{1}({2}年目)" & vbCrLf & _
                                            "内面ステップ：{3}({4}年目)" & vbCrLf & _
                                            "単年度運：{5}" & vbCrLf, _
                                            intY, _
                                            .WaveOuterList(intIdx).X, .WaveOuterList(intIdx).Y, _
                                            .WaveInnerList(intIdx).X, .WaveInnerList(intIdx).Y, _
                                            st9Cycle))

        End With
    End Sub

    Private Sub txtName_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtName.Validated
        ' Only a real difference from cPersonNew marks the board unsaved, so leaving the box
        ' unchanged keeps the saved state.
        If txtName.Text <> cPersonNew.Name Then
            bSaved = False
            SetSaveState()
        End If
    End Sub

    Private Sub dtBirth_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtBirth.Validated
        If dtBirth.Value.Date <> cPersonNew.BirthDay.Date Then
            bSaved = False
            SetSaveState()
        End If
    End Sub

    Private Sub dtBirthTime_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtBirthTime.Validated
        ' Unlike dtBirth_Validated, this compares the whole value, including the date part of
        ' dtBirthTime.
        If dtBirthTime.Value <> cPersonNew.BirthDay Then
            bSaved = False
            SetSaveState()
        End If
    End Sub

    Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click
        ' The time matters only for type index 2, and it takes effect at the next calculation.
        dtBirthTime.Value = Date.Parse("00:00:00")
    End Sub

    Private Sub cmbType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbType.SelectedIndexChanged
        ' Index 0 calculates non-strict without time, index 1 strict without time, and index 2
        ' strict with the birth time, as set in UpdateBoard.
        If cmbType.SelectedIndex <> cPersonNew.Type Then
            bSaved = False
            SetSaveState()
        End If
    End Sub

    'ボタンの基本操作
    '計算を実行した場合は他の情報をクリアーする
    Private Sub btnCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalc.Click
        ' After UpdateBoard locks the inputs, SetEventsState enables the note switch now that
        ' results exist, and SetSaveState shows the unsaved mark.
        UpdateBoard()
        SetEventsState()
        SetSaveState()
    End Sub

    Private Sub btnUnlock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUnlock.Click
        ' Inputs stay locked after every calculation until this is pressed. SetEnabled(True) also
        ' disables this button again.
        SetEnabled(True)
    End Sub

    Private Sub btnKoyomi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKoyomi.Click
        Dim frm As New frmKoyomi
        ' The second argument is True for type indexes 1 and 2, matching cDalrodor.Strict in
        ' UpdateBoard.
        frm.SetDate(dtBirth.Value, cmbType.SelectedIndex <> 0)
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    Private Sub btnEventsSwitch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEventsSwitch.Click
        bShowEvents = Not bShowEvents
        'イベントリストを表示・非表示にする
        SetEventsState()
    End Sub


    '出来事メモの操作

    'Movegraphした時と日付の移動ボタンを押した時
    Private Sub lstYear_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstYear.SelectedValueChanged
        '削除により移動がおきた場合は、処理しない
        If bRemove Then
            ' Exactly one selection change follows SaveEvent replacing the selected item. The flag
            ' is used up here so that change does not load a note or move the graph.
            bRemove = False
            Exit Sub
        End If

        '現在表示しているメモを保存する（自動）
        SaveEvent(chkAutoSave.Checked, False)
        ' A click on the selected year can save it and so leave no selection, as 更新 does.
        If lstYear.SelectedIndex < 0 Then Exit Sub

        'リストで選択されたメモを表示する
        intIdx = lstYear.SelectedIndex

        ' The note is cloned so that edits in txtEvent stay apart from the listed item until
        ' SaveEvent puts the clone back at intIdx.
        cEvent = CType(lstYear.SelectedItem, clsEvents).Clone
        Dim intYear As Integer = cEvent.Year
        txtEvent.Text = cEvent.Events

        '日付移動が上の操作によるか確認する
        If bAuto Then
            ' A selection made by code only loads the note. Moving the graph again here would echo
            ' the move that caused it.
            bAuto = False
        Else
            ' Groupを移動する
            SetGraph(intYear, 0, True)

            '  同時にスクロールされたらイベントを発生させる
            If chkSync.Checked Then RaiseEvent MoveGraph(Me, intYear, 0)
        End If

    End Sub

    Private Sub chkAutoSave_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAutoSave.CheckedChanged
        ' Manual update is offered only while automatic saving is off.
        btnUpdate.Enabled = Not chkAutoSave.Checked
    End Sub

    ''' <summary>
    ''' pForce writes the text even when it is unchanged. That still replaces the list item and
    ''' marks the board unsaved.
    ''' </summary>
    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        'すぐに内容更新
        SaveEvent(False, True)
    End Sub

    Private Sub btnRewind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRewind.Click
        ' This discards typed text by reloading the last saved text of the selected note. It needs
        ' a selection first, because UpdateBoard sets cEvent to Nothing.
        txtEvent.Text = cEvent.Events
    End Sub

    Private Sub chkShowIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowIn.Click
        If cDalrodor.Available Then
            ' The wave images are kept in each clsGraph, so toggling the inner wave only
            ' recomposes and relabels the pictures, with no recalculation.
            SetWaveGraph(cGraphAll)
            SetWaveGraph(cGraphZoom)
        End If
    End Sub
#End Region

#Region "Events firing"


    Private Sub btnLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoad.Click
        RaiseEvent ReadData(Me)
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

        '入力をチェックする
        If txtName.Text = "" Then
            ' A name is the only required input. Without one, SaveData is not raised.
            MsgBox("お名前を入力してください。", , "個人データ保存")
        Else
            ' PutDataFromBoard runs first so the handler receives cPersonNew with the current
            ' inputs and notes.
            PutDataFromBoard()
            RaiseEvent SaveData(Me, cPersonOrg, cPersonNew)
        End If

    End Sub
#End Region

#Region "Public subs and functions"

    '表示倍率や色の設定変更を反映する
    Public Sub SetAttributes()
        ' Sizes, fonts and colours are reapplied. When results exist, the zoom view goes back to
        ' the start and intShowYear is cleared so InitGraph redraws everything, the year pictures
        ' included.
        SetZoom()
        Me.cGraphAll.SetSize(WAVE_WIDTH_ALL, WAVE_HEIGHT_ALL, WAVE_SPACE_ALL_OUT, WAVE_SPACE_ALL_IN)
        Me.cGraphZoom.SetSize(WAVE_WIDTH_ZOOM, WAVE_HEIGHT_ZOOM, WAVE_SPACE_ZOOM_OUT, WAVE_SPACE_ZOOM_IN)

        lblWaveOuter.BackColor = cColor.WaveOutLight()
        lblDWaveOuter.BackColor = cColor.WaveOutLabel()
        lblDStepOuter.BackColor = cColor.WaveOutLabel()
        lblWaveInner.BackColor = cColor.WaveInLight()
        lblDWaveInner.BackColor = cColor.WaveInLabel()
        lblDStepInner.BackColor = cColor.WaveInLabel()

        If cDalrodor.Available Then
            pnlGrpZoom.AutoScrollPosition = New Point(0, 0)
            picZoom.Location = New Point(0, 0)
            intShowYear = -1
            InitGraph()
        End If
    End Sub

#End Region

#Region "Private subs and functions"

    '認定者機能の調整
    Private Sub SetControls()
        ' An uncertified board can view results but cannot load, save, rename, change type, move,
        ' or show the inner wave.
        btnLoad.Enabled = bCertified
        txtName.Enabled = bCertified
        btnSave.Enabled = bCertified
        cmbType.Enabled = bCertified
        btnUp.Enabled = bCertified
        btnDown.Enabled = bCertified
        chkShowIn.Enabled = bCertified
    End Sub

    Private Sub SetSaveState()
        ' The unsaved mark appears only when results exist. The save button needs certification as
        ' well as unsaved changes.
        lblSaveState.Visible = Not bSaved And cDalrodor.Available
        btnSave.Enabled = Not bSaved And bCertified
    End Sub

    '入力をできないようにする
    Private Sub SetEnabled(ByVal pEnabled As Boolean)
        ' The certified-only inputs stay as SetControls left them in the trial version.
        txtName.Enabled = pEnabled And bCertified
        dtBirth.Enabled = pEnabled
        dtBirthTime.Enabled = pEnabled
        cmbType.Enabled = pEnabled And bCertified
        btnLoad.Enabled = pEnabled And bCertified
        btnReset.Enabled = pEnabled
        btnCalc.Enabled = pEnabled
        btnUnlock.Enabled = Not pEnabled
    End Sub

    '(プロパティ対応)出来事メモ欄の状態と位置
    Private Sub SetEventsState()
        ' The local dblZoom shadows the field and stays 1 until results exist. Example at zoom
        ' 1.5: open gives Left CInt(16.5) = 16 and Width 420; closed gives Left 398 and Width 38,
        ' because CInt rounds halves to even.
        Dim dblZoom As Double = 1
        If cDalrodor.Available Then dblZoom = Me.dblZoom

        If bShowEvents Then
            pnlEvents.Left = CInt(11 * dblZoom)
            pnlEvents.Width = CInt(280 * dblZoom)
            btnEventsSwitch.Text = "→閉じる→"
        Else
            pnlEvents.Left = CInt(265 * dblZoom)
            pnlEvents.Width = CInt(25 * dblZoom)
            btnEventsSwitch.Text = "←開く←"
        End If
        ' The switch works only after a calculation, since the note list is filled then.
        btnEventsSwitch.Enabled = cDalrodor.Available
        lstYear.Visible = bShowEvents

        btnUpdate.Visible = bShowEvents
        btnRewind.Visible = bShowEvents
        chkAutoSave.Visible = bShowEvents
        txtEvent.Visible = bShowEvents
    End Sub

    '出来事メモを保存する
    Private Sub SaveEvent(ByVal pAuto As Boolean, ByVal pForce As Boolean)
        ' With neither flag set nothing is written. Auto-save writes only changed text, while a
        ' forced save always writes.
        Dim bCng As Boolean = False
        ' There is nothing to save before a note is selected, which is also the state right after
        ' UpdateBoard.
        If IsNothing(cEvent) Then Exit Sub

        '自動更新なら前と内容が違うかチェック
        If pAuto Then
            If Not cEvent.Events = txtEvent.Text Then bCng = True
        End If

        '強制更新ならチェックせず更新
        If pForce Then
            bCng = True
        End If

        If bCng Then
            cEvent.Events = txtEvent.Text
            ' Set before the remove so that lstYear_SelectedValueChanged ignores the selection
            ' change the remove causes. Only removing the selected item changes the selection, so
            ' an auto-save from moving to another year leaves the flag off.
            bRemove = (lstYear.SelectedIndex = intIdx)
            With lstYear
                ' The list item is replaced by cEvent itself rather than edited in place.
                ' PutDataFromBoard reads notes from lstYear, and cEvents takes the same note by
                ' its year, so a new calculation lists it too.
                .Items.Remove(.Items(intIdx))
                .Items.Insert(intIdx, cEvent)
            End With
            ' cEvents must hold a note with cEvent's year. Otherwise FindIndex returns -1 and the
            ' assignment throws.
            cEvents(cEvents.FindIndex(Function(pEv) pEv.Year = cEvent.Year)) = cEvent

            '保存情報の更新
            bSaved = False
            SetSaveState()

        End If

    End Sub

    Private Sub UpdateBoard()

        '生年月日を指定
        '次数計算手法を指定
        Dim wkTime As String
        ' Only type index 2 keeps the entered time; the other types calculate from midnight.
        If cmbType.SelectedIndex = 2 Then
            wkTime = dtBirthTime.Value.ToString("HH:mm:ss")
        Else
            wkTime = "00:00:00"
        End If
        ' dtBirth is rewritten with the time actually used, so cDalrodor and PutDataFromBoard see
        ' the same value.
        dtBirth.Value = Date.Parse(dtBirth.Value.ToString("yyyy/MM/dd ") & wkTime)
        cDalrodor.BirthDay = dtBirth.Value
        ' Index 0 gives non-strict, while 1 and 2 give strict; only 2 uses the time.
        cDalrodor.Strict = (cmbType.SelectedIndex <> 0)
        cDalrodor.IgnoreTime = Not (cmbType.SelectedIndex = 2)


        '波動の計算処理
        cDalrodor.Calc()
        ' Order matters here. Calc fills cDalrodor's lists, SetWavePoint builds the padded wp lists
        ' from them, and InitGraph draws from those.
        SetValues()
        Reset()
        ' The graphs accept clicks and scrolling from the first calculation on.
        picAll.Enabled = True
        pnlGrpZoom.Enabled = True

        SetWavePoint()
        ' The year-cycle background holds the birth-year row, so a calculation builds it again.
        If Not IsNothing(imgCycle_Base) Then
            imgCycle_Base.Dispose()
            imgCycle_Base = Nothing
        End If
        InitGraph()

        '計算が完了した場合、年度イベント一覧をClearし作り直す
        txtEvent.Clear()
        ' The note selected before is let go, so the first selection in the new list does not
        ' auto-save the cleared text over it.
        cEvent = Nothing
        lstYear.Items.Clear()

        ' Notes are created only when the list is empty, one empty note per calculated year. After
        ' SetDataToBoard or an earlier calculation, the existing notes are listed unchanged.
        If cEvents.Count = 0 Then
            Dim cEv As clsEvents
            cEvents.Clear()
            For i As Integer = 0 To cDalrodor.YearList.Count - 1
                cEv = New clsEvents(cDalrodor.YearList(i))
                cEvents.Add(cEv)
            Next
        End If

        lstYear.Items.AddRange(cEvents.ToArray())
        ' This selects the note of the current age-year, which loads it into txtEvent through
        ' lstYear_SelectedValueChanged. If no note has that year, nothing is selected.
        MoveEventList(wpYear(wpCurrent))
        ' The birth inputs stay locked until btnUnlock is pressed.
        SetEnabled(False)

        ' The event is raised last, so handlers see the finished results, graphs and note list.
        RaiseEvent SetWave(Me)

    End Sub

    Private Sub Reset()
        ' SetWavePoint clears these lists again. The -1 makes the forced SetGraph in InitGraph
        ' redraw the year pictures.
        wpOutVal.Clear()
        wpInVal.Clear()
        wpYear.Clear()
        wpAge.Clear()
        wp9Cycle.Clear()

        intShowYear = -1
    End Sub

    '計算の結果を表示
    Private Sub SetValues()
        With cDalrodor

            lblDStarYear.Text = .Kyusei.StarYear
            lblDStarMonth.Text = .Kyusei.StarMonth
            lblDStarDay.Text = .Kyusei.StarDay
            lblDEtoYear.Text = .Eto.EtoYear & "(" & .Eto.ValYear.ToString & ")"
            lblDEtoMonth.Text = .Eto.EtoMonth & "(" & .Eto.ValMonth.ToString & ")"
            lblDEtoDay.Text = .Eto.EtoDay & "(" & .Eto.ValDay.ToString & ")"
            lblDWaveOuter.Text = .WaveOuter.ToString & " (" & clsEto.GetJuniShi(.WaveOuter, True) & ")"
            ' The inner wave, the difference and the two moon-age extras are shown only to
            ' certified users; others see "-".
            If bCertified Then
                lblDWaveInner.Text = .WaveInner.ToString & " (" & clsEto.GetJuniShi(.WaveInner, True) & ")"
                lblDDiff.Text = .WaveDiff
            Else
                lblDWaveInner.Text = "-"
                lblDDiff.Text = "-"
            End If

            lblDSekki.Text = .Sekki
            SetBackColor(lblDSekki, .SekkiBorder)
            lblDSunLongitude.Text = .SunLongitude.ToString("##0.000")
            lblDSunZodiac.Text = .SunZodiac
            SetBackColor(lblDSunZodiac, .SunBorder)
            lblDMoonLongitude.Text = .MoonLongitude.ToString("##0.000")
            lblDMoonZodiac.Text = .MoonZodiac
            SetBackColor(lblDMoonZodiac, .MoonBorder)
            lblDMoonAge.Text = .MoonAge.ToString("#0.0")
            If bCertified Then
                lblDMoonAgeQuarter.Text = .MoonAgeQuarter.ToString("#0")
                lblDMoonAgeFull.Text = .MoonAgeFull.ToString("#0")
            Else
                lblDMoonAgeQuarter.Text = "-"
                lblDMoonAgeFull.Text = "-"
            End If

        End With
    End Sub

    '節気の境目かそうでないかを表示する
    Private Sub SetBackColor(ByRef pLabel As Label, ByVal pState As Boolean)
        ' Yellow when the flag is True, GhostWhite otherwise. This is used for the solar-term,
        ' sun-sign and moon-sign labels.
        If pState Then
            pLabel.BackColor = Color.Yellow
        Else
            pLabel.BackColor = Color.GhostWhite
        End If
    End Sub

    '単年度運情報を置き換える
    Private Sub SetStep(ByVal pYear As Integer)
        With cDalrodor
            ' Years outside YearList clamp to the first or the AGE_RANGE-th entry, so scrolling
            ' into the padding shows the nearest calculated year. YearList needs at least
            ' AGE_RANGE entries.
            Dim intPos As Integer = .YearList.IndexOf(pYear)
            If intPos < 0 Then
                If .YearList(0) > pYear Then
                    intPos = 0
                ElseIf .YearList(AGE_RANGE - 1) < pYear Then
                    intPos = AGE_RANGE - 1
                End If
            ElseIf intPos > AGE_RANGE - 1 Then
                ' Positions past AGE_RANGE - 1 clamp as well, so these labels never go beyond the
                ' AGE_RANGE-th year.
                intPos = AGE_RANGE - 1
            End If
            Dim st9Cycle As String = clsDalrodor.WP_9_CYCLE(.CycleList(intPos)).ToString
            If st9Cycle = "5" Then st9Cycle = "_"
            lblStep.Text = String.Format("{0}年", .YearList(intPos))
            lblDStepOuter.Text = .WaveOuterList(intPos).X.ToString & " (" & clsEto.GetJuniShi(.WaveOuterList(intPos).X, True) & ")"
            If bCertified Then
                lblDStepInner.Text = .WaveInnerList(intPos).X.ToString & " (" & clsEto.GetJuniShi(.WaveInnerList(intPos).X, True) & ")"
            Else
                lblDStepInner.Text = "-"
            End If

            lblDCycle.Text = st9Cycle
            ' The age is the clamped list position, so a year before birth shows age 0.
            lblAge.Text = String.Format("{0,3}歳", intPos)
        End With
    End Sub

    Public Sub SetUpsideWaveOuter(ByVal pOuter As Integer)
        ' A zero argument, or no results on this board, clears the value and shows a dash.
        If pOuter = 0 Or Not cDalrodor.Available Then
            intUpsideWaveOuter = 0
            lblDUpside.Text = "－"
        Else
            ' This adds the given value to this board's outer wave on a 1 to 12 scale, where 0
            ' after Mod becomes 12. Example: 9 + 3 = 12, Mod 12 gives 0, shown as 12; 9 + 5 = 14
            ' gives 2.
            intUpsideWaveOuter = (cDalrodor.WaveOuter + pOuter) Mod 12
            If intUpsideWaveOuter = 0 Then intUpsideWaveOuter = 12
            lblDUpside.Text = intUpsideWaveOuter.ToString
        End If
    End Sub

    Public Sub SetDownsideWaveOuter(ByVal pOuter As Integer)
        If pOuter = 0 Or Not cDalrodor.Available Then
            intDownsideWaveOuter = 0
            lblDDownside.Text = "－"
        Else
            ' Same arithmetic as SetUpsideWaveOuter, for the other neighbour.
            intDownsideWaveOuter = (cDalrodor.WaveOuter + pOuter) Mod 12
            If intDownsideWaveOuter = 0 Then intDownsideWaveOuter = 12
            lblDDownside.Text = intDownsideWaveOuter.ToString
        End If
    End Sub

    Private Sub ShowInnerWaveInfo()
        ' The local bShow shadows the display-state field, so only chkShowIn decides visibility
        ' here.
        Dim bShow As Boolean = chkShowIn.Checked
        lblWaveInner.Visible = bShow
        lblDWaveInner.Visible = bShow
        lblDiff.Visible = bShow
        lblDDiff.Visible = bShow
        lblDStepInner.Visible = bShow
    End Sub

    Private Sub SetDisplay()
        If bShow Then
            ' Heights come from SetZoom: 300 and 35 at zoom setting 0, 400 and 45 at setting 1.
            Me.Height = intPanelHeightMax
            btnDisplay.Text = "縮小"
        Else
            Me.Height = intPanelHeightMin
            btnDisplay.Text = "再表示"
        End If
    End Sub

    '個人情報の表示
    Public Sub SetDataToBoard(ByVal pPerson As clsPerson, Optional ByVal pDrawGraph As Boolean = True)
        ' The given object is kept as cPersonOrg, and cPersonNew comes from its Clone and receives
        ' all later edits.
        cPersonOrg = pPerson

        With cPersonOrg
            txtName.Text = .Name
            ' Setting the type raises cmbType_SelectedIndexChanged, which may clear bSaved. bSaved
            ' is set True at the end, after every such change.
            cmbType.SelectedIndex = .Type
            chkShowIn.Checked = .ShowInside
            dtBirth.Value = .BirthDay
            ' dtBirthTime gets the full value, and only its time part is shown and used.
            dtBirthTime.Value = .BirthDay
            ' The person's notes replace the board's, so UpdateBoard shows them instead of
            ' creating empty ones.
            cEvents.Clear()
            cEvents.AddRange(.Events)
        End With

        cPersonNew = cPersonOrg.Clone()
        ' With pDrawGraph False, the inputs and notes are loaded but nothing is calculated or
        ' drawn until btnCalc runs UpdateBoard.
        If pDrawGraph Then UpdateBoard()

        ' The note panel starts closed after every load.
        bShowEvents = False
        SetEventsState()
        ' This is the only place bSaved becomes True. Edits to the name, date, time, type or a
        ' note set it False again.
        bSaved = True
        SetSaveState()

    End Sub

    'Boardの表示内容で更新
    Private Sub PutDataFromBoard()
        With cPersonNew
            .Name = txtName.Text
            .Type = cmbType.SelectedIndex
            .BirthDay = dtBirth.Value
            .ShowInside = chkShowIn.Checked
            ' Notes are taken from lstYear, which holds the items SaveEvent put back, so the
            ' person's list matches what the board shows.
            .Events.Clear()
            For i As Integer = 0 To lstYear.Items.Count - 1
                .Events.Add(CType(lstYear.Items(i), clsEvents))
            Next
        End With
    End Sub

    Private Sub SetZoom()

        ' Setting 1 gives the 1.5-times layout; any other value gives the base sizes.
        If cSettings.Zoom = 1 Then
            dblZoom = 1.5
            WAVE_WIDTH_ALL = 4
            WAVE_WIDTH_ZOOM = 45
            WAVE_HEIGHT_ALL = 188
            WAVE_HEIGHT_ZOOM = 308
            WAVE_SPACE_ALL_OUT = 15
            WAVE_SPACE_ALL_IN = 45
            WAVE_SPACE_ZOOM_OUT = 22
            WAVE_SPACE_ZOOM_IN = 47
            WAVE_SHIFT_ALL = 40
            CYCLE_WIDTH = 30
            intPanelHeightMax = 400
            intPanelHeightMin = 45
            intFrameX = 448
            intLineAX = 476
            intLineSpan = 28
            FONT_LB = FONT_LB_BIG
            FONT_L = FONT_L_BIG
            FONT_S = FONT_S_BIG
            FONT_C = FONT_C_BIG

            chkSync.Font = New Font("MS UI Gothic", 12)
            btnUnlock.Font = New Font("MS UI Gothic", 12)
            lblMoonAgeQuarter.Font = New Font("MS UI Gothic", 10)
            lblMoonAgeFull.Font = New Font("MS UI Gothic", 10)
            chkAutoSave.Font = New Font("MS UI Gothic", 12)
            btnUpdate.Font = New Font("MS UI Gothic", 12)
            btnRewind.Font = New Font("MS UI Gothic", 12)

        Else
            dblZoom = 1
            WAVE_WIDTH_ALL = 3
            WAVE_WIDTH_ZOOM = 30
            WAVE_HEIGHT_ALL = 145
            WAVE_HEIGHT_ZOOM = 230
            WAVE_SPACE_ALL_OUT = 10
            WAVE_SPACE_ALL_IN = 30
            WAVE_SPACE_ZOOM_OUT = 15
            WAVE_SPACE_ZOOM_IN = 35
            WAVE_SHIFT_ALL = 0
            CYCLE_WIDTH = 20
            intPanelHeightMax = 300
            intPanelHeightMin = 35
            intFrameX = 288
            intLineAX = 307
            intLineSpan = 19
            FONT_LB = FONT_LB_SMALL
            FONT_L = FONT_L_SMALL
            FONT_S = FONT_S_SMALL
            FONT_C = FONT_C_SMALL

            chkSync.Font = New Font("MS UI Gothic", 8.25)
            btnUnlock.Font = New Font("MS UI Gothic", 8.25)
            lblMoonAgeQuarter.Font = New Font("MS UI Gothic", 6.75)
            lblMoonAgeFull.Font = New Font("MS UI Gothic", 6.75)
            chkAutoSave.Font = New Font("MS UI Gothic", 8.25)
            btnUpdate.Font = New Font("MS UI Gothic", 8.25)
            btnRewind.Font = New Font("MS UI Gothic", 8.25)
        End If

        ' The zoom picture is exactly 11 columns wide.
        picZoom.Width = WAVE_WIDTH_ZOOM * 11
        picZoom.Height = WAVE_HEIGHT_ZOOM
        ' The cached cycle background was drawn at the old sizes, so it is dropped and rebuilt on
        ' next use.
        If Not IsNothing(imgCycle_Base) Then
            imgCycle_Base.Dispose()
            imgCycle_Base = Nothing
        End If

    End Sub

#End Region

#Region "Wave Graph functions"

    ''' <summary>
    ''' This rebuilds the wp lists around cDalrodor's results, with 22 entries of padding before
    ''' birth and 11 after, and works out the current index and both curve phases.
    ''' </summary>
    Private Sub SetWavePoint()
        wpStartYearOut = 0
        wpShiftYearOut = 0
        wpStartYearIn = 0
        wpShiftYearIn = 0
        wpCurrent = 0

        wpOutVal.Clear()
        wpInVal.Clear()
        wpYear.Clear()
        wpAge.Clear()
        wp9Cycle.Clear()

        'グラフに表示する外面・内面波動の開始座標を調整する
        Dim intTime As Integer = (cDalrodor.WaveOuter + 10) Mod 12
        ' Example: outer value 3 gives intTime (3 + 10) Mod 12 = 1, so the shift is minus
        ' WP_STEP_YEAR(1) and the start is WP_STEP_YEAR(0). Value 2 gives intTime 0 and a start of
        ' 0.
        wpShiftYearOut = -1 * clsDalrodor.WP_STEP_YEAR(intTime)
        Dim intTimeIn As Integer = (cDalrodor.WaveInner + 10) Mod 12
        wpShiftYearIn = -1 * clsDalrodor.WP_STEP_YEAR(intTimeIn)
        Dim i As Integer
        For i = 0 To intTime - 1
            wpStartYearOut += clsDalrodor.WP_STEP_YEAR(i)
        Next

        '出生前の余白部分
        For i = 0 To IMG_BUFFER - 1
            ' Leading padding is 12 entries for ages -22 to -11, with years counted back from the
            ' birth year, values (0,0) and cycle -9.
            wpOutVal.Add(New Point(0, 0))
            wpYear.Add(cDalrodor.BirthDay.Year + i - AGE_BUFFER - IMG_BUFFER)
            wpAge.Add(i - AGE_BUFFER - IMG_BUFFER)
            wp9Cycle.Add(-9)
        Next

        '出生前の年と表示年齢を準備する
        For i = 0 To AGE_RANGE + AGE_BUFFER
            ' Ages -10 to -1 get padding entries in every list. From i = AGE_BUFFER only wpAge
            ' grows, with ages 0 to AGE_RANGE, because the post-birth year, value and cycle
            ' entries come from cDalrodor's lists below. Index 22 (wpBirthIdx) holds age 0.
            If i = AGE_BUFFER Then
                wpAge.Add(0)
            ElseIf i < AGE_BUFFER Then
                wpOutVal.Add(New Point(0, 0))
                wpYear.Add(wpYear.Last() + 1)
                wpAge.Add(wpAge.Last() + 1)
                wp9Cycle.Add(-9)
            Else
                wpAge.Add(wpAge.Last() + 1)
            End If
        Next

        '計算された波動を追加する
        wpOutVal.AddRange(cDalrodor.WaveOuterList)
        ' Calculated values start at index 22, age 0, so wp index n matches index n - 22 of
        ' YearList, WaveOuterList and CycleList.
        wpYear.AddRange(cDalrodor.YearList)
        wp9Cycle.AddRange(cDalrodor.CycleList)

        '後ろの余白部分
        For i = 1 To IMG_BUFFER - 1
            ' Trailing padding is 11 entries. wpAge keeps counting past AGE_RANGE and ends
            ' IMG_RANGE entries long.
            wpOutVal.Add(New Point(0, 0))
            wpYear.Add(wpYear.Last() + 1)
            wpAge.Add(wpAge.Last() + 1)
            wp9Cycle.Add(-9)
        Next

        ' IndexOf returns -1 when the current year is not in the list, and the clamp below then
        ' moves wpCurrent to 0.
        wpCurrent = wpYear.IndexOf(Now.Year)
        ' Example: born 10 March, today 1 February. The birthday has not come yet, so wpCurrent
        ' moves back one and the current age-year is the one that began last March.
        If cDalrodor.BirthDay.Month > Now.Month Then
            wpBeforeBirth = True
        ElseIf cDalrodor.BirthDay.Month = Now.Month Then
            If cDalrodor.BirthDay.Day > Now.Day Then
                wpBeforeBirth = True
            End If
        End If
        If wpBeforeBirth Then wpCurrent -= 1
        If wpCurrent < 0 Then wpCurrent = 0

        'グラフに表示する内面波動の開始座標を調整する
        For i = 0 To intTimeIn - 1
            wpStartYearIn += clsDalrodor.WP_STEP_YEAR(i)
        Next
        '出生前の余白部分
        For i = 0 To IMG_BUFFER - 1
            wpInVal.Add(New Point(0, 0))
        Next

        ' Only the first AGE_BUFFER passes add padding, so wpInVal also has 22 entries before the
        ' inner list and shares the wp index layout.
        For i = 0 To AGE_RANGE + AGE_BUFFER
            If i < AGE_BUFFER Then
                wpInVal.Add(New Point(0, 0))
            End If
        Next
        '後ろの余白部分
        wpInVal.AddRange(cDalrodor.WaveInnerList)
        For i = 1 To IMG_BUFFER - 1
            wpInVal.Add(New Point(0, 0))
        Next
    End Sub

    ''' <summary>
    ''' InitGraph needs the wp lists already filled by SetWavePoint.
    ''' </summary>
    Private Sub InitGraph()
        cGraphAll.Clear()
        cGraphZoom.Clear()
        DrawGraph(cGraphAll)
        DrawGraph(cGraphZoom)
        ' The scroll is forced because this board may not be synced.
        SetGraph(wpYear(wpCurrent), 0, True)
        ' Clearing the flag after the initial scroll makes every later SetGraph draw the monthly
        ' strip for the year it is given.
        wpBeforeBirth = False
    End Sub

    ''' <summary>
    ''' This computes the outer and inner polygons for one clsGraph, draws them into fresh wave
    ''' images, then composes the picture through SetWaveGraph.
    ''' </summary>
    Private Sub DrawGraph(ByRef pGraph As clsGraph)

        With pGraph

            '外面・内面波動の振幅
            Dim intY As Integer = .intCenter - .intSpaceOut
            ' The curve peaks intSpaceOut or intSpaceIn pixels below the top. At zoom setting 0
            ' the zoom graph has centre 115, so the outer curve peaks at y 15 and the inner at y
            ' 35.
            Dim intYin As Integer = .intCenter - .intSpaceIn

            Dim wpInPos As New List(Of Point)

            '外面波動
            Dim i As Integer
            Dim bStart As Boolean = False

            ' Loop index i stands for wp index i + IMG_BUFFER, so the column for wp index n sits
            ' at x = intWidth * n, plus WAVE_SHIFT_ALL on the overview.
            Dim intX As Integer = .intWidth * IMG_BUFFER + CInt(IIf(.bAll, WAVE_SHIFT_ALL, 0))

            ' intYear is the first loop index drawn. With a shift of -3 it is 7, so the curve
            ' opens at i = 7 with a point on the centre line, and each later i gets y = centre -
            ' wpYearY(wpStartYearOut + i - 7) * amplitude. If intYear is not below AGE_BUFFER, no
            ' points are added.
            Dim intYear As Integer = AGE_BUFFER + wpShiftYearOut
            For i = 0 To AGE_RANGE + AGE_BUFFER
                If i < AGE_BUFFER Then
                    If (i - intYear) >= 0 Then
                        If Not bStart Then
                            .wpOutPos.Add(New Point(intX + i * .intWidth, .intCenter))
                            bStart = True
                        End If
                    End If
                End If
                If bStart Then
                    .wpOutPos.Add(New Point(intX + i * .intWidth, _
                                                CInt(.intCenter - wpYearY(wpStartYearOut + i - intYear) * intY)))
                End If
            Next
            ' The closing point returns to the centre line at x = intX + (AGE_RANGE + AGE_BUFFER)
            ' * intWidth, so FillPolygon encloses the area between the curve and the axis.
            .wpOutPos.Add(New Point(intX + (i - 1) * .intWidth, .intCenter))

            '内面波動
            bStart = False

            intYear = AGE_BUFFER + wpShiftYearIn
            For i = 0 To AGE_RANGE + AGE_BUFFER
                If i < AGE_BUFFER Then
                    If (i - intYear) >= 0 Then
                        If Not bStart Then
                            wpInPos.Add(New Point(intX + i * .intWidth, .intCenter))
                            bStart = True
                        End If
                    End If
                End If
                If bStart Then
                    wpInPos.Add(New Point(intX + i * .intWidth, _
                                                CInt(.intCenter - wpYearY(wpStartYearIn + i - intYear) * intYin)))
                End If
            Next
            wpInPos.Add(New Point(intX + (i - 1) * .intWidth, .intCenter))

            ' Both wave images span IMG_RANGE columns. The outer polygon stays in wpOutPos because
            ' DrawGraphBase places labels on its points; the inner points live only in this
            ' method.
            .imgWaveOut = New Bitmap(.intWidth * IMG_RANGE, .picGraph.Height - 4)
            .imgWaveIn = New Bitmap(.intWidth * IMG_RANGE, .picGraph.Height - 4)
            DrawGraphWave(.imgWaveOut, .bAll, True, intX, .intCenter, .intWidth, .wpOutPos, wpOutVal)
            DrawGraphWave(.imgWaveIn, .bAll, False, intX, .intCenter, .intWidth, wpInPos, wpInVal)
            SetWaveGraph(pGraph)

        End With

    End Sub

    Private Function wpYearY(ByVal pYear As Integer, Optional ByVal pRange As Integer = 80) As Double
        ' This is the sine of the position within a period of pRange steps. With 80, step 20 gives
        ' 1, step 40 gives 0 and step 60 gives -1. VB's Mod keeps the sign, so -20 also gives -1.
        Return Sin(2 * PI / pRange * (pYear Mod pRange))
    End Function

    Private Sub SetWaveGraph(ByVal pGraph As clsGraph)
        With pGraph
            ' A new composite is built on each call: white ground, the outer wave, the inner wave
            ' when chkShowIn is checked, and the label layer on top. The label layer is rebuilt
            ' here because it also depends on chkShowIn.
            .picGraph.Image = New Bitmap(.intWidth * IMG_RANGE, .intHeight - 4)
            Dim g As Graphics = Graphics.FromImage(.picGraph.Image)
            g.FillRectangle(Brushes.White, New Rectangle(0, 0, .picGraph.Width * 2, .picGraph.Height))
            DrawGraphBase(.imgBase, .picGraph, .bAll, .intCenter, .intWidth, .wpOutPos)
            g.DrawImage(.imgWaveOut, 0, 0, .imgWaveOut.Width, .imgWaveOut.Height)
            If chkShowIn.Checked Then
                g.DrawImage(.imgWaveIn, 0, 0, .imgWaveIn.Width, .imgWaveIn.Height)
            End If
            g.DrawImage(.imgBase, 0, 0, .imgBase.Width, .imgBase.Height)
            .picGraph.Refresh()
        End With
    End Sub

    ''' <summary>
    ''' pImage is ByRef so the caller's imgBase receives the new label bitmap. For the zoom graph,
    ''' this method also repaints the fixed captions in picScale.
    ''' </summary>
    Private Sub DrawGraphBase(ByRef pImage As Image, _
                              ByVal pPic As PictureBox, _
                              ByVal pAll As Boolean, _
                              ByVal pCenterY As Integer, _
                              ByVal pWidth As Integer, _
                              ByRef pPos As List(Of Point))

        Dim penThickLine As New Pen(Color.Black, 2)

        Dim fnOutside As Font = FONT_LB
        Dim fnNormal As Font = FONT_L
        Dim fnSmall As Font = FONT_S
        Dim intFontSpace As Integer = 2

        ' Text rows are offsets from the centre line in multiples of the normal font height: year
        ' at the top, age just above the line, cycle just below it, outer values above and inner
        ' values further down.
        Dim intDYear As Integer = pCenterY - CInt(fnNormal.Height * 6.5)
        Dim intDYearChk As Integer = pCenterY - (fnNormal.Height + 3)
        Dim intDCycle As Integer = pCenterY + 3
        Dim intDOuter As Integer = pCenterY - (fnNormal.Height * 4)
        Dim intDInner As Integer = intDOuter + fnNormal.Height + 3
        Dim intDOuterStep As Integer = pCenterY + CInt(fnNormal.Height * 2.5)
        Dim intDInnerStep As Integer = intDOuterStep + fnNormal.Height + 3


        ' Only the zoom graph draws the fixed row captions, into picScale, which sits outside the
        ' scrolled picture.
        If Not pAll Then
            With picScale
                'ラベルと現在の位置表示
                .Image = New Bitmap(.Width, .Height)
            End With
            Dim g As Graphics = Graphics.FromImage(picScale.Image)
            With g
                'ラベルと現在の位置表示
                .FillRectangle(Brushes.White, New Rectangle(0, 0, picScale.Width, picScale.Height))

                ' The caption box is 58 by 32 at zoom setting 0 and 88 by 45 otherwise.
                Dim intLblWidth As Integer = IIf(cSettings.Zoom = 0, 58, 88)
                Dim intLblHeight As Integer = IIf(cSettings.Zoom = 0, 32, 45)

                'ラベルの背景色
                .FillRectangle(New SolidBrush(cColor.WaveOutLight), _
                               intFontSpace, intDOuter - 3, _
                               intLblWidth, intLblHeight)

                .DrawString("外面", fnOutside, cColor.WaveOutBrush, intFontSpace, intDOuter)
                If chkShowIn.Checked Then
                    .FillRectangle(New SolidBrush(cColor.WaveInLight), _
                                   intFontSpace, intDInnerStep - 3, _
                                   intLblWidth, intLblHeight)
                    .DrawString("内面", fnNormal, cColor.WaveInBrush, intFontSpace, intDInnerStep)
                End If
                .DrawLine(penThickLine, 0, pCenterY, picScale.Size.Width, pCenterY)

                .DrawString("　　西暦", fnNormal, Brushes.Black, intFontSpace, intDYear)
                .DrawString("外面波動", fnNormal, Brushes.DarkBlue, intFontSpace, intDOuter)
                .DrawString("　　　年数", fnSmall, Brushes.DarkBlue, intFontSpace, intDInner)
                .DrawString("　　年齢", fnOutside, Brushes.Black, intFontSpace, intDYearChk)
                .DrawString("単年度運", fnNormal, Brushes.Black, intFontSpace, intDCycle)
                If chkShowIn.Checked Then
                    .DrawString("内面波動", fnNormal, Brushes.DarkGreen, intFontSpace, intDOuterStep)
                    .DrawString("　　　年数", fnSmall, Brushes.DarkGreen, intFontSpace, intDInnerStep)
                End If
                .Dispose()
            End With

            picScale.Refresh()
        End If

        pImage = New Bitmap(pWidth * IMG_RANGE, pPic.Height - 4)
        Dim g2 As Graphics = Graphics.FromImage(pImage)
        With g2
            Dim intIndex As Integer
            If pAll Then
                '外面と内面の座標を調整し、エリアべつに色を付ける
                intDOuter = pCenterY - CInt(fnNormal.Height * 2.5)
                intDInner = pCenterY + CInt(fnNormal.Height * 1.5)
                Dim intLblWidth As Integer = IIf(cSettings.Zoom = 0, 30, 45)
                Dim intLblHeight As Integer = IIf(cSettings.Zoom = 0, 18, 28)
                .FillRectangle(New SolidBrush(cColor.WaveOutLight), _
                               intFontSpace, intDOuter - 3, _
                               intLblWidth, intLblHeight)

                .DrawString("外面", fnOutside, cColor.WaveOutBrush, intFontSpace, intDOuter)

                If chkShowIn.Checked Then
                    .FillRectangle(New SolidBrush(cColor.WaveInLight), _
                                   intFontSpace, intDInner - 3, _
                                   intLblWidth, intLblHeight)
                    .DrawString("内面", fnNormal, cColor.WaveInBrush, intFontSpace, intDInner)
                End If

                '外面、内面情報を表示する
                Dim intBefOut As Integer = 0
                Dim intBefIn As Integer = 0
                Dim intChkWidth As Integer
                For i As Integer = 1 To pPos.Count - 2
                    ' This maps point i back to its wp index, as in DrawGraphWave. The outer shift
                    ' serves both rows because pPos is the outer polygon.
                    intIndex = i + IMG_BUFFER + AGE_BUFFER + wpShiftYearOut - 1
                    If wpAge(intIndex) >= 0 And wpAge(intIndex) < AGE_RANGE Then
                        ' A value is written only where it differs from the previous column, so
                        ' each step is labelled once, at its first year. Two-digit values are
                        ' indented 2 pixels and single digits 6.
                        If Not intBefOut = wpOutVal(intIndex).X Then
                            intBefOut = wpOutVal(intIndex).X
                            If intBefOut > 9 Then
                                intChkWidth = 2
                            Else
                                intChkWidth = 6
                            End If
                            .DrawString(intBefOut.ToString, fnOutside, Brushes.DarkBlue, pPos(i).X + intChkWidth, intDOuter)
                        End If
                        If chkShowIn.Checked Then
                            If Not intBefIn = wpInVal(intIndex).X Then
                                intBefIn = wpInVal(intIndex).X
                                If intBefIn > 9 Then
                                    intChkWidth = 2
                                Else
                                    intChkWidth = 6
                                End If
                                .DrawString(intBefIn.ToString, fnOutside, Brushes.DarkGreen, pPos(i).X + intChkWidth, intDInner)
                            End If

                        End If

                    End If
                Next i

                ' Red disc three columns wide, centred half a column right of x = wpCurrent *
                ' width plus WAVE_SHIFT_ALL, marking the current age-year. The zoom marker below
                ' is half a column wide, centred on the same column centre in the age row.
                .FillPie(Brushes.Red, _
                         New Rectangle(New Point(wpCurrent * pWidth - pWidth + WAVE_SHIFT_ALL, _
                                                 pCenterY - pWidth * 3 - 2), _
                                                 New Size(pWidth * 3, pWidth * 3)), _
                         0, 360)
            Else
                '1年毎に表示し、高さを決める
                For i As Integer = 1 To pPos.Count - 2
                    intIndex = i + IMG_BUFFER + AGE_BUFFER + wpShiftYearOut - 1
                    ' Ages 0 to AGE_RANGE get a year and an age, while cycle and wave values need
                    ' an age below AGE_RANGE. Years alternate between two rows 15 pixels apart so
                    ' neighbouring numbers do not collide.
                    If wpAge(intIndex) >= 0 And wpAge(intIndex) <= AGE_RANGE Then
                        .DrawString(wpYear(intIndex).ToString, fnNormal, _
                                    Brushes.Black, pPos(i).X, intDYear + ((i Mod 2) * 15))
                        .DrawString(wpAge(intIndex).ToString.PadLeft(3), fnOutside, _
                                    Brushes.Black, pPos(i).X + 2, intDYearChk)

                        If wpAge(intIndex) < AGE_RANGE Then
                            ' A cycle value of 5 is left blank.
                            If Not (clsDalrodor.WP_9_CYCLE(wp9Cycle(intIndex)) = 5) Then
                                .DrawString(clsDalrodor.WP_9_CYCLE(wp9Cycle(intIndex)).ToString, fnNormal, _
                                            Brushes.Black, pPos(i).X + 12, intDCycle)
                            End If

                            .DrawString(wpOutVal(intIndex).X.ToString, fnNormal, _
                                        Brushes.DarkBlue, pPos(i).X + 8, intDOuter)
                            .DrawString(wpOutVal(intIndex).Y.ToString, fnSmall, _
                                        Brushes.DarkBlue, pPos(i).X + 14, intDInner)
                            If chkShowIn.Checked Then
                                .DrawString(wpInVal(intIndex).X.ToString, fnNormal, _
                                            Brushes.DarkGreen, pPos(i).X + 8, intDOuterStep)
                                .DrawString(wpInVal(intIndex).Y.ToString, fnSmall, _
                                            Brushes.DarkGreen, pPos(i).X + 14, intDInnerStep)
                            End If
                        End If
                    End If
                Next i

                'Zoomの場合：現在位置の表示
                .FillPie(Brushes.Red, _
                         New Rectangle(New Point(wpCurrent * pWidth + pWidth \ 4, intDYearChk - pWidth \ 2), _
                                       New Size(pWidth \ 2, pWidth \ 2)), _
                         0, 360)
            End If
        End With

    End Sub

    ''' <summary>
    ''' The outer wave gets a 2-pixel outline and a thick axis, and the inner wave a 1-pixel
    ''' outline.
    ''' </summary>
    Private Sub DrawGraphWave(ByVal pImage As Image, ByVal pAll As Boolean, ByVal pOutside As Boolean, _
                              ByVal pStartX As Integer, ByVal pCenterY As Integer, ByVal pWidth As Integer, _
                              ByRef pPos As List(Of Point), ByVal pVal As List(Of Point))
        Dim penThickLine As New Pen(Color.Black, 2)
        Dim penThinLine As New Pen(Color.Black, 1)
        Dim g As Graphics = Graphics.FromImage(pImage)
        With g
            Dim sbr As SolidBrush
            Dim p As Pen
            If pOutside Then
                sbr = New SolidBrush(cColor.WaveOutLight)
                p = penThickLine
            Else
                sbr = New SolidBrush(cColor.WaveInLight)
                p = penThinLine
            End If

            '上下する線
            .FillPolygon(sbr, pPos.ToArray, Drawing2D.FillMode.Winding)
            .DrawLines(p, pPos.ToArray)

            ' The axis runs from the second column to the last column of the curve.
            .DrawLine(penThickLine, _
                      pStartX + pWidth, pCenterY, _
                      pStartX + (AGE_RANGE + AGE_BUFFER) * pWidth, pCenterY)


            Dim intIndex As Integer
            Dim myPen As Pen
            For i As Integer = 1 To pPos.Count - 2
                intIndex = i + IMG_BUFFER + AGE_BUFFER
                If pOutside Then
                    intIndex += wpShiftYearOut - 1
                Else
                    intIndex += wpShiftYearIn - 1
                End If
                ' Thick vertical lines mark entries whose Y is 1. On the zoom graph the thin ones
                ' are skipped, so only those years get a line there.
                If pVal(intIndex).Y = 1 Then
                    myPen = penThickLine
                Else
                    myPen = penThinLine
                End If

                '戻るのは年号のみ表示
                '全てグレーの場合は線をとばす
                If Not pAll And myPen.Equals(penThinLine) Then
                    Continue For
                End If

                .DrawLine(myPen, pPos(i).X, pCenterY, pPos(i).X, pPos(i).Y)
            Next
        End With
    End Sub

    ''' <summary>
    ''' This redraws the nine-cycle chart for pYear, using the cached background plus a layer with
    ''' the age and the rotated cycle row.
    ''' </summary>
    Private Sub DrawGraphCycle(ByVal pYear As Integer)
        Dim fnStd As Font = FONT_C
        Dim intBase As Integer
        Dim aryBrushes() As Brush = New Brush() {Brushes.LightSeaGreen, Brushes.PaleGreen, Brushes.Plum, Brushes.Tan, _
                                                  Brushes.LightYellow, Brushes.LightPink, Brushes.LightGoldenrodYellow, _
                                                  Brushes.White, Brushes.LightCyan}
        Dim intDXValue As Integer
        Dim intDBefore As Integer
        Dim intDAfter As Integer
        Dim intDCycle As Integer
        Dim intDBase As Integer
        Dim intDBase2 As Integer


        intBase = CInt(picYear.Height / 2)
        ' Bar height is 3.2 columns: 64 pixels at CYCLE_WIDTH 20, or 96 at 30. intDAfter leaves
        ' four font heights plus 2 pixels on the left for the row captions.
        intDXValue = CInt(CYCLE_WIDTH * 3.2)
        intDBefore = 2
        intDAfter = ((fnStd.Height * 2) * 2) + 2
        intDCycle = intBase - (fnStd.Height * 2) - 2
        intDBase = intBase - fnStd.Height - 2
        intDBase2 = intBase + 5
        Dim intDBase3 As Integer = 6
        Dim intTop As Integer

        ' The background holds the bars, half-ellipse outline, axis numbers and birth-year row. It
        ' is reused until a calculation or SetZoom disposes it.
        If IsNothing(imgCycle_Base) Then
            Dim imgCycleWave As Image
            Dim imgCycle_Black As Image
            imgCycleWave = New Bitmap(picYear.Size.Width, picYear.Size.Height)
            imgCycle_Black = New Bitmap(picYear.Size.Width, picYear.Size.Height)
            imgCycle_Base = New Bitmap(picYear.Size.Width, picYear.Size.Height)

            Dim gCycleWave As Graphics = Graphics.FromImage(imgCycleWave)
            With gCycleWave
                ' There are nine columns: 0 to 3 stand above the axis, 5 to 8 below it, and column
                ' 4 stays empty.
                For i As Integer = 0 To 8
                    Select Case i
                        Case 0 To 3
                            intTop = intBase - intDXValue
                        Case 4 To 8
                            intTop = intBase
                    End Select

                    If Not i = 4 Then
                        .FillRectangle(aryBrushes(i), _
                                       New Rectangle(intDAfter + CYCLE_WIDTH * i, intTop, _
                                       CYCLE_WIDTH, intDXValue))
                    End If
                Next

            End With
            gCycleWave.Dispose()

            Dim gCycle_Black As Graphics = Graphics.FromImage(imgCycle_Black)
            With gCycle_Black
                .FillRectangle(Brushes.White, New Rectangle(0, 0, imgCycle_Black.Width, imgCycle_Black.Height))

                ' The black half-ellipses act as a mask. When this image is drawn with black keyed
                ' transparent, white covers everything outside them, so the coloured bars show
                ' only inside the curves.
                .FillPie(Brushes.Black, _
                   New Rectangle(intDAfter, intBase - CInt(intDXValue / 2), _
                   CYCLE_WIDTH * 4, intDXValue), _
                   180, 180)
                .FillPie(Brushes.Black, _
                   New Rectangle(intDAfter + CYCLE_WIDTH * 5, intBase - CInt(intDXValue / 2), _
                   CYCLE_WIDTH * 4, intDXValue), _
                   0, 180)
            End With
            gCycle_Black.Dispose()

            Dim gCycle_Base As Graphics = Graphics.FromImage(imgCycle_Base)
            With gCycle_Base
                '枠線を置く
                Dim imgAttributes As New ImageAttributes
                imgAttributes.SetColorKey(Color.Black, Color.Black)
                Dim d As Integer

                .DrawImage(imgCycleWave, New Point(0, 0))
                .DrawImage(imgCycle_Black, New Rectangle(0, 0, imgCycle_Black.Width, imgCycle_Black.Height), _
                           0, 0, imgCycle_Black.Width, imgCycle_Black.Height, GraphicsUnit.Pixel, imgAttributes)


                '0年(px)のライン
                '単年度運範囲の丸
                .DrawLine(Pens.Black, 0, intBase, _
                          picYear.Width, intBase)
                .DrawArc(Pens.Black, _
                         New Rectangle(intDAfter, intBase - CInt(intDXValue / 2), _
                         CYCLE_WIDTH * 4, intDXValue), _
                         180, 180)
                .DrawArc(Pens.Black, _
                         New Rectangle(intDAfter + CYCLE_WIDTH * 5, _
                         intBase - CInt(intDXValue / 2), _
                         CYCLE_WIDTH * 4, intDXValue), _
                         0, 180)
                ' Ten column boundaries get vertical ticks of height CycleY(i) * intDXValue / 2,
                ' which meet the arcs.
                For i As Integer = 0 To 9
                    .DrawLine(Pens.Black, intDAfter + CYCLE_WIDTH * i, intBase, _
                                          intDAfter + CYCLE_WIDTH * i, _
                                          intBase - CInt(CycleY(i) * intDXValue / 2))
                    If i < 9 And Not i = 4 Then
                        .DrawString(clsDalrodor.WP_9_BASE(i).ToString, fnStd, Brushes.Black, intDAfter + CYCLE_WIDTH * i + intDBase3, intDBase2)
                    End If

                Next

                .DrawString("  生年", fnStd, Brushes.Black, intDBefore, intDBase)
                For i As Integer = 0 To 8
                    ' In the birth-year row, column i shows WP_9_CYCLE((c + i + 5) Mod 9), where c
                    ' is the cycle at wpBirthIdx. For example, c = 4 puts index 0 in column 0.
                    ' Value 5 is left blank.
                    d = (wp9Cycle(wpBirthIdx) + i + 5) Mod 9
                    If Not (clsDalrodor.WP_9_CYCLE(d) = 5) Then
                        .DrawString(clsDalrodor.WP_9_CYCLE(d).ToString, fnStd, _
                                    Brushes.Black, intDAfter + CYCLE_WIDTH * i + intDBase3, intDBase)
                    End If
                Next

            End With

            '次の表示用に後始末
            gCycle_Base.Dispose()

        End If


        Dim imgWave As Image
        imgWave = New Bitmap(picYear.Size.Width, picYear.Size.Height)
        Dim g As Graphics = Graphics.FromImage(imgWave)
        With g

            ' The age and the same rotated row are drawn for the chosen year only when it lies
            ' within ages 0 to AGE_RANGE; otherwise only the background shows.
            Dim intIdx As Integer = wpYear.IndexOf(pYear)
            Dim myIdx2 As Integer
            If intIdx > -1 Then
                If wpAge(intIdx) >= 0 And wpAge(intIdx) <= AGE_RANGE Then
                    .DrawString(String.Format("{0,4}歳", wpAge(intIdx)), fnStd, _
                                    Brushes.Black, intDBefore, intDCycle)
                    For i As Integer = 0 To 8
                        myIdx2 = (wp9Cycle(intIdx) + i + 5) Mod 9
                        If Not (clsDalrodor.WP_9_CYCLE(myIdx2) = 5) Then
                            .DrawString(clsDalrodor.WP_9_CYCLE(myIdx2).ToString, fnStd, _
                                                   Brushes.Black, intDAfter + CYCLE_WIDTH * i + intDBase3, intDCycle)
                        End If

                    Next

                End If
            End If
        End With
        g.Dispose()

        With picYear
            ' Background and year layer are combined into a fresh image on each call. The
            ' temporary layer is disposed and the cached background kept.
            .Image = New Bitmap(picYear.Size.Width, picYear.Size.Height)
            Dim g2 As Graphics = Graphics.FromImage(.Image)
            With g2
                .DrawImage(imgCycle_Base, 0, 0, imgCycle_Base.Width, imgCycle_Base.Height)
                .DrawImage(imgWave, 0, 0, imgWave.Width, imgWave.Height)
            End With
            g2.Dispose()
            .Refresh()
        End With
        imgWave.Dispose()
    End Sub

    Private Function CycleY(ByVal pCycle As Integer) As Double
        ' Boundaries 1, 2 and 3 give sin 60°, 90° and 120°, which are 0.866, 1 and 0.866. That is
        ' the height of an ellipse four columns wide at a quarter, half and three quarters of its
        ' width. Boundaries 6 to 8 mirror this below the axis, and 0, 4, 5 and 9 give 0.
        If pCycle > 0 And pCycle < 4 Then
            Dim d As Integer = pCycle
            Return Sin(Math.PI / 6 * (d + 1))
        ElseIf pCycle > 5 And pCycle < 9 Then
            Dim d As Integer = pCycle - 5
            Return -1 * Sin(Math.PI / 6 * (d + 1))
        Else
            Return 0
        End If
    End Function

    '年ごとの月起点上下する線描画
    Private Sub DrawGraphYear(ByVal pYear As Integer)
        ' Example: year 2024 gives intTime (2020 Mod 12) + 1 = 5. With outer value 3, intOuter =
        ' (3 + 5 - 2) Mod 12 + 1 = 7, which is the value written for the first month.
        Dim intTime As Integer = (pYear - 4) Mod 12 + 1
        Dim intOuter As Integer = (cDalrodor.WaveOuter + intTime - 2) Mod 12 + 1

        '周期の波動を描画ポイントリストに入れ込む
        Dim wpWavePos As New List(Of Point)

        With picYearWave
            '描画先となるピクチャーボックス
            .Image = New Bitmap(.Size.Width, .Size.Height)

            '幅と高さを求める
            Dim intWidth As Integer = CYCLE_WIDTH
            Dim intHeight As Integer = FONT_S.Height * 2

            '前方タグ部分
            Dim intDBefore As Integer = 3
            'タグ部分計算
            Dim intDAfter As Integer = .Width - 4
            Dim intDBase As Integer = CInt(.Height / 2)
            Dim intDTag As Integer = CInt(.Height / 3)
            Dim myFont As Font = FONT_S

            wpWavePos.Add(New Point(intDBefore, intDBase))
            ' There are 61 points, five per month over 12 months, with a period of 60, so the
            ' strip shows one full sine cycle. Each step of intOuter moves the phase by five
            ' points.
            For i As Integer = 0 To 60
                wpWavePos.Add(New Point(intDBefore + CInt(i * intWidth / 5), CInt(intDBase - wpYearY((intOuter - 1) * 5 + i, 60) * intHeight)))
            Next
            wpWavePos.Add(New Point(intDBefore + CInt(60 * intWidth / 5), intDBase))
            wpWavePos.Add(New Point(intDBefore, intDBase))

            '描画開始
            Dim g As Graphics = Graphics.FromImage(.Image)
            With g
                Dim sbrCycle As New SolidBrush(Color.FromArgb(120, Color.LightPink))
                Dim pLine As New Pen(Color.Gray, 1)
                .FillPolygon(sbrCycle, wpWavePos.ToArray, Drawing2D.FillMode.Winding)
                .DrawLines(pLine, wpWavePos.ToArray)
                .DrawLine(pLine, intDBefore, intDBase, intDAfter, intDBase)
                pLine.Dispose()


                pLine = New Pen(Color.LightGray, 1)
                For i As Integer = 1 To wpWavePos.Count - 2
                    ' A grey line at every fifth point marks the start of each month.
                    If (i - 1) Mod 5 = 0 Then
                        .DrawLine(pLine, wpWavePos(i).X, intDBase, wpWavePos(i).X, wpWavePos(i).Y)
                    End If
                Next

                Dim intOuterSize As Integer = 0
                For i As Integer = 1 To 12
                    ' Two-digit values are set back twice the font size from the column's right
                    ' edge, and single digits 1.5 times.
                    intOuterSize = CInt(IIf(intOuter > 9, CInt(myFont.Size * 2), CInt(myFont.Size * 1.5)))
                    .DrawString(intOuter.ToString, myFont, _
                                Brushes.Black, i * intWidth - intOuterSize, intDTag)
                    .DrawString(String.Format("{0,2}月", i), myFont, _
                                Brushes.Black, (i - 1) * intWidth, intDBase + 3)
                    ' Values run from 1 to 12 and wrap from 12 back to 1.
                    intOuter += 1
                    If intOuter > 12 Then intOuter = 1
                Next
                .Dispose()
            End With
            g = Nothing
            .Refresh()
        End With

        ' This replaces the first four characters of lblYear with the year and keeps the rest, so
        ' lblYear must already hold at least four characters.
        lblYear.Text = String.Format("{0,4}", pYear) & lblYear.Text.Substring(4)
    End Sub

    Private Function ConvPosToYear(ByVal pPos As Integer, ByVal pWidth As Integer, Optional ByRef pShift As Integer = 0) As Integer
        ' This inverts SetGraph's position formula. Round trip at width 30 for a year at wp index
        ' 30: ConvYearToIndex gives 24 and x = 25 * 30 + 1 = 751. Here (751 + 15) / 30 floors to
        ' 25, giving index 24, and wpYear(24) + 6 equals wpYear(30) while the years run
        ' consecutively.
        Dim pIdx As Integer = CInt(Floor((pPos + pWidth \ 2) / pWidth)) - 1
        ' Positions left of the first column clamp to index 0.
        If pIdx < 0 Then pIdx = 0
        Dim pYear As Integer = wpYear(pIdx) + CInt(IMG_BUFFER / 2)
        pShift = pPos - (pIdx + 1) * pWidth
        Return pYear

    End Function

    Private Function ConvYearToIndex(ByVal pYear As Integer) As Integer
        Dim intFrom As Integer = CInt(IMG_BUFFER / 2)
        Dim intFromMax As Integer = CInt(IMG_BUFFER + AGE_BUFFER + AGE_RANGE + IMG_BUFFER / 2) + 1
        ' Years before wpYear(6) map to 0, and years after wpYear(AGE_RANGE + 29) map to AGE_RANGE
        ' + 23, which keeps the scroll inside the image.
        Dim intIdx As Integer = wpYear.IndexOf(pYear) - CInt(IMG_BUFFER / 2)
        If pYear < wpYear(intFrom) Then
            intIdx = 0
        ElseIf pYear > wpYear(intFromMax) Then
            intIdx = intFromMax - CInt(IMG_BUFFER / 2)
        End If
        Return intIdx

    End Function

    'Zoom画面の方のスクロールに連動して枠を移動する
    Private Sub MoveFrame(ByVal pPos As Integer)
        Dim intW As Integer = picAll.Width - pnlFrame.Width + 4
        ' The zoom offset is scaled to overview pixels by the column-width ratio: 3/30 of 400 is
        ' 40. At setting 1, 4/45 of 400 rounds to 36, then intLineSpan - 6 = 22 is added. The
        ' result is clamped to picAll's width less the frame's.
        Dim intPos As Integer = CInt(WAVE_WIDTH_ALL / WAVE_WIDTH_ZOOM * pPos)
        If cSettings.Zoom = 1 Then
            intPos = intPos + (intLineSpan - 6)
        End If

        If intPos > intW Then intPos = intW
        If intPos < 0 Then intPos = 0

        ' The frame and the three line markers move together, with the outer two one intLineSpan
        ' either side of the middle one.
        pnlFrame.Left = intFrameX + intPos
        picLineAL.Left = intLineAX - intLineSpan + intPos
        picLineAC.Left = intLineAX + intPos
        picLineAR.Left = intLineAX + intLineSpan + intPos
    End Sub

#End Region


#Region "Move graph functions"
    '他からの指示で自身をスクロールさせる
    '初めて移動する時は描画する（連動の場合or特に指定）
    Public Sub SetGraph(ByVal pYear As Integer, ByVal pShift As Integer, Optional ByVal pForce As Boolean = False)
        If Not cDalrodor.Available Then Exit Sub
        ' Calls from the host are ignored unless this board is synced; callers inside the board
        ' pass pForce to scroll anyway.
        If Not chkSync.Checked And Not pForce Then Exit Sub

        Dim intX As Integer
        Dim intIdx As Integer = ConvYearToIndex(pYear)
        ' Index 0 means scroll fully left. Otherwise the left edge goes to column intIdx + 1, plus
        ' the sender's offset, plus one pixel.
        If intIdx = 0 Then
            intX = 0
        Else
            intX = (intIdx + 1) * WAVE_WIDTH_ZOOM + pShift + 1
        End If
        pnlGrpZoom.AutoScrollPosition = New Point(intX, 0)
        MoveFrame(intX)

        '単年度運と年の波動だけ描画し直し
        If intShowYear <> pYear Then
            DrawGraphCycle(pYear)
            ' wpBeforeBirth is True only in the first InitGraph after a calculation. There pYear
            ' is the year the current age began, last calendar year, so + 1 draws the monthly
            ' strip for the present year.
            DrawGraphYear(pYear + CInt(IIf(wpBeforeBirth, 1, 0)))
            SetStep(pYear)
            intShowYear = pYear
        End If

        ' Forced calls skip the note list. lstYear_SelectedValueChanged forces after its selection
        ' has already moved, and UpdateBoard selects the note itself after InitGraph.
        If Not pForce Then MoveEventList(pYear)

    End Sub

    '出来事メモのスクロール位置調整
    Private Sub MoveEventList(ByVal pYear As Integer)
        ' bAuto tells lstYear_SelectedValueChanged that this selection came from code, so it
        ' neither scrolls this panel nor raises MoveGraph again. Without it, synced panels would
        ' echo each move back and forth. It is set only when the selection really changes, since
        ' selecting the item already selected raises no event to use it up.
        For i As Integer = 0 To lstYear.Items.Count - 1
            ' Only the first note with that year is selected; with no match, the selection stays
            ' as it was.
            If CType(lstYear.Items(i), clsEvents).Year = pYear Then
                '自動スクロールであることを伝えておく
                bAuto = (lstYear.SelectedIndex <> i)
                lstYear.SelectedIndex = i
                Exit For
            End If
        Next

    End Sub

#End Region

#Region "Private class"

    '(ユーザーコントロール内で使用する為の画像と座標、位置、大きさを保持する)クラス
    Private Class clsGraph

        '(True: AllGraph / False: ZoomGraph)クラスのタイプ
        'Zoomの場合、外面内面で場所が変わる
        Public bAll As Boolean

        '横幅／高さ／中心／外面細線との幅／内面細線の幅
        Public intWidth As Integer
        Public intHeight As Integer
        Public intCenter As Integer
        Public intSpaceOut As Integer
        Public intSpaceIn As Integer

        '画像の座標
        '1年ずつ求める座標はここに保持する
        Public wpOutPos As New List(Of Point)

        'ベースとなる画像／波動画像
        Public imgBase As Image
        ''' <summary>
        ''' DrawGraph sets the two wave images and DrawGraphBase sets imgBase afterwards. Clear
        ''' assumes all three exist once imgBase does.
        ''' </summary>
        Public imgWaveOut As Image
        Public imgWaveIn As Image

        '描画先となるピクチャーボックス
        Public picGraph As PictureBox

        Public Sub New(ByVal pAll As Boolean, ByVal pPic As PictureBox)
            bAll = pAll
            ' This holds one graph's sizes, its outer polygon and its three image layers, all
            ' drawn into picGraph.
            picGraph = pPic
        End Sub

        Public Sub SetSize(ByVal pWidth As Integer, _
                           ByVal pHeight As Integer, _
                           ByVal pOut As Integer, _
                           ByVal pIn As Integer)
            intWidth = pWidth
            intHeight = pHeight
            ' CInt rounds halves to even, so heights 145, 188, 230 and 308 give centres 72, 94,
            ' 115 and 154.
            intCenter = CInt(intHeight / 2)
            intSpaceOut = pOut
            intSpaceIn = pIn
        End Sub

        Public Sub Clear()
            ' The outer polygon is emptied so DrawGraph can rebuild it; InitGraph calls this
            ' before every redraw.
            wpOutPos.Clear()
            If Not IsNothing(imgBase) Then
                imgBase.Dispose()
                imgBase = Nothing
                imgWaveOut.Dispose()
                imgWaveOut = Nothing
                imgWaveIn.Dispose()
                imgWaveIn = Nothing
            End If
        End Sub

    End Class

#End Region
End Class
