' The form holds a stack of ucDalrodorBoard panels in flpMain, starting with the designer panel
' uctDalrodor01, and lets the user add, reorder, remove, sync and collapse them, then save or load
' the stack as a named group. A certification check at load decides whether the editing features
' are enabled. Each panel raises events that the form handles, and after any change to the stack
' SetMoveButtonState recomputes each panel's up/down flags, neighbour wave values and the toolbar
' state. bSaved tracks whether the stack matches cGroupOrg, the group last saved or loaded;
' cGroupNew is the group being built. Printing captures the form's screen area into PrintImage,
' and PrintPage scales it onto a landscape page.
Imports System.Drawing.Printing
Imports System.Linq

Public Class frmDalrodor
    ''' <summary>
    ''' Set once in Load. It gates SetControls and SetMoveButtonState, and it is copied into every
    ''' panel through Certified.
    ''' </summary>
    Private bCertified As Boolean = False
    Private cSettings As clsSettings
    Private cColor As clsColor
    Private bZoom As Boolean = False
    Private strTitle As String = ""
    ''' <summary>
    ''' Counts panels for naming only; the designer panel counts as 1. btnLoad_Click resets it to 0,
    ''' so names restart at uctDalrodor01 after a group is loaded, but btnRemove_Click leaves it as
    ''' it is.
    ''' </summary>
    Private intPanel As Integer = 1
    Private bAllSync As Boolean = False
    Private bAllShow As Boolean = True
    Private bSaved As Boolean = False
    Private cFileIO As clsFileIO
    ''' <summary>
    ''' cGroupOrg is the group as last saved or loaded; an empty Name means no group is current.
    ''' cGroupNew is rebuilt from it on each save.
    ''' </summary>
    Private cGroupOrg As New clsGroup
    Private cGroupNew As New clsGroup
    Private WithEvents PrintScreen As New PrintDocument
    Private PrintImage As Bitmap

    Private Sub frmDalrodor_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' If the certify form already reports certification, no dialog is shown. OK certifies,
        ' Ignore continues in trial mode, and any other result closes the form.
        Dim toCertify As New frmCertify
        If toCertify.GetCertified Then
            bCertified = True
        Else
            Select Case toCertify.ShowDialog
                Case Windows.Forms.DialogResult.OK
                    bCertified = True
                Case Windows.Forms.DialogResult.Ignore
                    bCertified = False
                Case Else
                    Me.Close()
            End Select
        End If
        toCertify.Dispose()
        toCertify = Nothing


        ' The color set is chosen from settings before any panel runs SetAttributes.
        cSettings = clsSettings.GetInstance
        cColor = clsColor.GetInstance
        cColor.ColorSet = cSettings.ColorType

        SetDispSize()

        SetControls()

        ' Only the designer panel is set here; panels made later get the flag in AddPanel.
        uctDalrodor01.Certified = bCertified
        uctDalrodor01.SetAttributes()

        ' strTitle keeps the base caption plus version, so btnSettings_Click can rebuild the
        ' caption with a new rank name.
        strTitle = Me.Text & "   Ver." & Application.ProductVersion
        If bCertified Then
            Me.Text = strTitle & String.Format("（{0}）", cSettings.RankName)
        Else
            Me.Text &= "（試用版：機能制限あり）"
        End If

        cFileIO = New clsFileIO
        ' At this point the designer panel is the only panel, so it gets neither up nor down.
        SetMoveButtonState()
    End Sub

    Private Sub txtName_Validated(sender As Object, e As EventArgs) Handles txtName.Validated
        ' Compared against cGroupNew's name, so only an actual edit of the group name marks the
        ' stack unsaved.
        If txtName.Text <> cGroupNew.Name Then
            bSaved = False
            SetSaveState()
        End If
    End Sub

    Private Sub btnAddPanel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddPanel.Click
        bSaved = False

        AddPanel()

        SetMoveButtonState()
    End Sub

    Private Sub btnRemove_Click(sender As Object, e As EventArgs) Handles btnRemove.Click
        If MsgBox("パネルをすべて削除します。よろしいですか？", MsgBoxStyle.YesNo, "削除確認") = MsgBoxResult.No Then Exit Sub

        With flpMain
            ' Removes from the last panel toward the first until none remain. With zero panels,
            ' SetMoveButtonState then offers to clear the current group.
            While .Controls.Count > 0
                Dim uctTmp As ucDalrodorBoard = .Controls.Item(.Controls.Count - 1)
                RemovePanel(uctTmp)
            End While
        End With

        bSaved = False

        SetMoveButtonState()
    End Sub

    Private Sub btnKoyomi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKoyomi.Click
        Dim toKoyomi As New frmKoyomi
        toKoyomi.ShowDialog()
        toKoyomi.Dispose()
    End Sub

    Private Sub btnSync_Click(sender As Object, e As EventArgs) Handles btnSync.Click
        bAllSync = (Not bAllSync)
        SetSync()
    End Sub

    Private Sub btnShow_Click(sender As Object, e As EventArgs) Handles btnShow.Click
        bAllShow = (Not bAllShow)
        SetShow()
    End Sub

    Private Sub uctDalrodor_SetWave(ByRef pCtl As ucDalrodorBoard) Handles uctDalrodor01.SetWave
        SetMoveButtonState()
        bSaved = False
        SetSaveState()
    End Sub

    Private Sub uctDalrodor_MoveGraph(ByRef pCtl As ucDalrodorBoard, ByVal pYear As Integer, ByVal pShift As Integer) Handles uctDalrodor01.MoveGraph
        ' Panels are told apart by Name, so names must be unique for the sender to be skipped.
        ' Every other panel is moved to the same year and shift.
        For Each ctlMain As Control In flpMain.Controls
            If TypeOf ctlMain Is ucDalrodorBoard And ctlMain.Name <> pCtl.Name Then
                Dim uctTmp As ucDalrodorBoard = ctlMain
                uctTmp.SetGraph(pYear, pShift, False)
            End If
        Next
    End Sub

    Private Sub uctDalrodor_MoveMeUp(ByRef pCtl As ucDalrodorBoard) Handles uctDalrodor01.MoveMeUp
        With flpMain
            ' No index clamp here. SetMoveButtonState sets CanUp False on the first panel and
            ' CanDown False on the last.
            .Controls.SetChildIndex(pCtl, .Controls.GetChildIndex(pCtl) - 1)
        End With
        SetMoveButtonState()
    End Sub

    Private Sub uctDalrodor_MoveMeDown(ByRef pCtl As ucDalrodorBoard) Handles uctDalrodor01.MoveMeDown
        With flpMain
            .Controls.SetChildIndex(pCtl, .Controls.GetChildIndex(pCtl) + 1)
        End With
        SetMoveButtonState()
    End Sub

    Private Sub uctDalrodor_RemoveMe(ByRef pCtl As ucDalrodorBoard) Handles uctDalrodor01.RemoveMe
        bSaved = False
        RemovePanel(pCtl)
        SetMoveButtonState()
    End Sub

    Private Sub uctDalrodor_ReadData(ByRef pCtl As ucDalrodorBoard) Handles uctDalrodor01.ReadData
        Dim toSelect As New frmSelect
        With toSelect
            .SetFileIO(cFileIO)
            .ShowDialog()
        End With
        Dim strFilename As String = toSelect.FileName
        toSelect.Dispose()
        toSelect = Nothing
        ' An empty FileName ends the handler with no change to the panel.
        If strFilename = "" Then Exit Sub

        Dim cPerson As clsPerson = cFileIO.ReadPersonData(strFilename, True)
        If IsNothing(cPerson) Then
            MsgBox("File Not Found.", MsgBoxStyle.OkOnly, "Error")
        Else
            pCtl.SetDataToBoard(cPerson, True)
            bSaved = False
            SetSaveState()
        End If
    End Sub


    Private Sub uctDalrodor_SaveData(ByRef pCtl As ucDalrodorBoard, ByVal pPersonOrg As clsPerson, ByVal pPersonNew As clsPerson) Handles uctDalrodor01.SaveData
        Dim toSave As New frmSavePerson(cFileIO, pPersonOrg, pPersonNew)
        With toSave
            .ShowDialog()
            ' The board is updated only when the dialog reports Saved; the group's bSaved is not
            ' touched here.
            If .Saved = True Then
                pCtl.SetDataToBoard(.Person, False)
            End If
            .Dispose()
        End With
        toSave = Nothing
    End Sub

    Private Sub SetControls()
        ' In trial mode these controls stay disabled; adding panels and btnKoyomi remain
        ' available.
        btnLoad.Enabled = bCertified
        txtName.Enabled = bCertified
        btnSave.Enabled = bCertified
        btnPrintScreen.Enabled = bCertified
        btnSettings.Enabled = bCertified
        btnSync.Enabled = bCertified
        btnShow.Enabled = bCertified
        btnRemove.Enabled = bCertified
    End Sub

    Private Sub SetSync()
        For Each ctlBase As Control In flpMain.Controls
            ' Every child of flpMain is cast to ucDalrodorBoard, so any other control placed there
            ' would throw.
            Dim uctTmp As ucDalrodorBoard = ctlBase
            uctTmp.Sync = bAllSync
        Next
        SetSyncText()
    End Sub

    ''' <summary>
    ''' The caption offers the opposite action of the current state.
    ''' </summary>
    Private Sub SetSyncText()
        If bAllSync = True Then
            btnSync.Text = "連動解除"
        Else
            btnSync.Text = "すべて連動"
        End If
    End Sub

    ''' <summary>
    ''' Like SetSync, this pushes one flag to every panel and then refreshes the button caption.
    ''' </summary>
    Private Sub SetShow()
        For Each ctlBase As Control In flpMain.Controls
            Dim uctTmp As ucDalrodorBoard = ctlBase
            uctTmp.ShowGraph = bAllShow
        Next
        SetShowText()
    End Sub

    Private Sub SetShowText()
        If bAllShow = True Then
            btnShow.Text = "すべて縮小"
        Else
            btnShow.Text = "すべて再表示"
        End If
    End Sub

    Private Sub AddPanel(Optional ByVal pPerson As clsPerson = Nothing)
        Dim uctTemp As New ucDalrodorBoard
        ' intPanel starts at 1 for the designer panel, so added panels are named uctDalrodor02,
        ' uctDalrodor03 and on.
        intPanel += 1
        ' Attributes are set before the panel joins flpMain. Callers run SetMoveButtonState
        ' afterwards, because AddPanel does not.
        With uctTemp
            .Name = "uctDalrodor" & intPanel.ToString("00")
            .Margin = New Padding(10, 10, 0, 0)
            .Certified = bCertified
            .SetAttributes()
        End With
        flpMain.Controls.Add(uctTemp)
        With uctTemp
            ' Added panels are wired to the same handlers that the designer panel reaches through
            ' its Handles clauses.
            AddHandler .SetWave, AddressOf uctDalrodor_SetWave
            AddHandler .MoveGraph, AddressOf uctDalrodor_MoveGraph
            AddHandler .MoveMeUp, AddressOf uctDalrodor_MoveMeUp
            AddHandler .MoveMeDown, AddressOf uctDalrodor_MoveMeDown
            AddHandler .RemoveMe, AddressOf uctDalrodor_RemoveMe
            AddHandler .ReadData, AddressOf uctDalrodor_ReadData
            AddHandler .SaveData, AddressOf uctDalrodor_SaveData
            If Not IsNothing(pPerson) Then .SetDataToBoard(pPerson, True)
        End With
        uctTemp = Nothing
    End Sub

    Private Sub RemovePanel(ByRef pCtl As ucDalrodorBoard)
        ' The panel is removed by its current index, its handlers are detached, and it is
        ' disposed, so the reference must not be used after this call.
        flpMain.Controls.RemoveAt(flpMain.Controls.GetChildIndex(pCtl))
        With pCtl
            RemoveHandler .SetWave, AddressOf uctDalrodor_SetWave
            RemoveHandler .MoveGraph, AddressOf uctDalrodor_MoveGraph
            RemoveHandler .MoveMeUp, AddressOf uctDalrodor_MoveMeUp
            RemoveHandler .MoveMeDown, AddressOf uctDalrodor_MoveMeDown
            RemoveHandler .RemoveMe, AddressOf uctDalrodor_RemoveMe
            RemoveHandler .ReadData, AddressOf uctDalrodor_ReadData
            RemoveHandler .SaveData, AddressOf uctDalrodor_SaveData
            .Dispose()
        End With
    End Sub

    Private Sub SetMoveButtonState()
        ' In trial mode the toolbar buttons keep the disabled state set by SetControls.
        If bCertified = False Then Exit Sub

        Dim intMax As Integer = flpMain.Controls.Count
        If intMax > 0 Then
            ' Each panel gets its upper and lower neighbours' WaveOuter, with 0 at either end. For
            ' three panels A, B and C: A gets up 0 and down B; the loop runs once for B, giving up
            ' A and down C; C gets up B and down 0.
            Dim uctOrg As ucDalrodorBoard = flpMain.Controls(0)
            uctOrg.CanUp = False
            uctOrg.SetUpsideWaveOuter(0)
            Dim intPrvWaveOuter As Integer = uctOrg.WaveOuter
            ' With exactly two panels, the loop runs 1 To 0 and does nothing, so the last panel
            ' takes the first panel's value as its upper neighbour.
            If intMax > 1 Then
                uctOrg.CanDown = True
                uctOrg.SetDownsideWaveOuter(CType(flpMain.Controls(1), ucDalrodorBoard).WaveOuter)
                For intLoop As Integer = 1 To intMax - 2
                    uctOrg = flpMain.Controls(intLoop)
                    uctOrg.CanUp = True
                    uctOrg.CanDown = True
                    uctOrg.SetUpsideWaveOuter(intPrvWaveOuter)
                    uctOrg.SetDownsideWaveOuter(CType(flpMain.Controls(intLoop + 1), ucDalrodorBoard).WaveOuter)
                    intPrvWaveOuter = uctOrg.WaveOuter
                Next
                uctOrg = flpMain.Controls(intMax - 1)
                uctOrg.CanUp = True
                uctOrg.CanDown = False
                uctOrg.SetUpsideWaveOuter(intPrvWaveOuter)
                uctOrg.SetDownsideWaveOuter(0)
            Else
                uctOrg.CanDown = False
                uctOrg.SetDownsideWaveOuter(0)
            End If
        Else
            ' Reached only when no panels remain. If a group is loaded, the user may clear its
            ' name and both group objects.
            If cGroupOrg.Name <> "" Then
                If MsgBox("グループもクリアしてよろしいですか？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "グループ情報") = MsgBoxResult.Yes Then
                    txtName.Text = ""
                    cGroupOrg = Nothing
                    cGroupNew = Nothing
                    cGroupOrg = New clsGroup
                    cGroupNew = New clsGroup
                End If
            End If
        End If

        ' Sync, show and remove need at least two panels. With fewer, sync is forced off and the
        ' captions are refreshed.
        btnSync.Enabled = (intMax > 1)
        If btnSync.Enabled = False Then bAllSync = False
        SetSyncText()

        btnShow.Enabled = (intMax > 1)
        ' In a single-line If, both the assignment and SetShow depend on the condition, so
        ' collapsed panels are expanded again.
        If btnShow.Enabled = False And Not bAllShow Then bAllShow = True : SetShow()
        SetShowText()

        btnRemove.Enabled = (intMax > 1)

        SetSaveState()
    End Sub

    Private Sub SetSaveState()
        ' The unsaved marker shows only once a group name exists. Save is offered whenever the
        ' stack is unsaved in certified mode.
        lblSaveState.Visible = ((bSaved = False) And (txtName.Text <> ""))
        btnSave.Enabled = ((bSaved = False) And bCertified)
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        ' A group needs a name and at least two panels.
        If txtName.Text = "" Then
            MsgBox("グループ名を入力してください。", MsgBoxStyle.OkOnly, "グループ保存")
            Exit Sub
        End If

        If flpMain.Controls.Count < 2 Then
            MsgBox("グループの登録には２名以上の人物を指定してください。", MsgBoxStyle.OkOnly, "グループ保存")
            Exit Sub
        End If

        ' Rebuilt from the saved group each time, so no member names of an earlier save are left.
        cGroupNew = cGroupOrg.Clone
        With cGroupNew
            .Name = txtName.Text
            .AllSync = bAllSync
            .PersonKeys.Clear()
            For intLoop As Integer = 0 To flpMain.Controls.Count - 1
                Dim uctTemp As ucDalrodorBoard = flpMain.Controls(intLoop)
                Dim cPerson As clsPerson = uctTemp.PersonInfo
                ' Every panel must already hold a saved person. If one does not, the handler exits
                ' with cGroupNew partly filled and cGroupOrg unchanged.
                If IsNothing(cPerson) Then
                    MsgBox("先に、個人情報を保存してください。", MsgBoxStyle.OkOnly, "グループ保存")
                    Exit Sub
                End If
                ' Keys are stored in stack order, together with each panel's Sync and ShowGraph
                ' flags.
                .AddPersonKey(cPerson.Key, uctTemp.Sync, uctTemp.ShowGraph)
                .AddPersonName(cPerson.Name)
            Next
        End With

        Dim toSave As New frmSaveGroup(cFileIO, cGroupOrg, cGroupNew)
        With toSave
            .ShowDialog()
            If .Saved = True Then
                ' Only a confirmed save makes the new group the reference for later saves and
                ' marks the stack saved.
                cGroupOrg = cGroupNew.Clone
                bSaved = True
                SetSaveState()
            End If
            .Dispose()
        End With
        toSave = Nothing
    End Sub

    Private Sub btnLoad_Click(sender As Object, e As EventArgs) Handles btnLoad.Click
        Dim toSelect As New frmSelect
        With toSelect
            .SetFileIO(cFileIO)
            ' Lists group files instead of person files.
            .GroupMode = True
            .ShowDialog()
        End With
        Dim strFilename As String = toSelect.FileName
        toSelect.Dispose()
        toSelect = Nothing
        If strFilename = "" Then Exit Sub

        Dim cGroup As clsGroup = cFileIO.ReadGroupData(strFilename)
        If IsNothing(cGroup) Then
            MsgBox("File Not Found.", MsgBoxStyle.OkOnly, "Error")
            Exit Sub
        End If


        cGroupOrg = cGroup.Clone
        With cGroupOrg
            txtName.Text = .Name
            ' Panels are removed back to front, so the remaining indices stay valid. The designer
            ' panel is removed too.
            For intLoop As Integer = flpMain.Controls.Count - 1 To 0 Step -1
                Dim uctTmp As ucDalrodorBoard = flpMain.Controls.Item(intLoop)
                RemovePanel(uctTmp)
            Next

            intPanel = 0
            For intLoop As Integer = 0 To .PersonKeys.Count - 1
                Dim strPersonFile As String = cFileIO.GetFileName(.PersonKey(intLoop), True)
                ' A key with no file, or an unreadable file, is reported and skipped, so the stack
                ' can end up with fewer panels than the group has keys.
                If strPersonFile = "" Then
                    MsgBox("File Not Found.", MsgBoxStyle.OkOnly, "Error")
                Else
                    Dim cPerson As clsPerson = cFileIO.ReadPersonData(strPersonFile)
                    If IsNothing(cPerson) Then
                        MsgBox("File Not Found.", MsgBoxStyle.OkOnly, "Error")
                    Else
                        AddPanel(cPerson)
                    End If
                End If
            Next

            ' The group's AllSync value is applied to every loaded panel.
            cGroupNew = .Clone
            bAllSync = .AllSync
            SetSync()
        End With

        ' If no person could be loaded, the stack is empty and SetMoveButtonState offers to clear
        ' the group that was just loaded.
        bSaved = True
        SetMoveButtonState()
    End Sub

    Private Sub btnPrintScreen_Click(sender As Object, e As EventArgs) Handles btnPrintScreen.Click
        ' The capture must run first, because PrintPage draws PrintImage.
        CaptureScreen()
        With PrintScreen
            .DefaultPageSettings.Landscape = True
            .DocumentName = "天命波動チェックツール"
            .Print()
        End With
    End Sub

    Private Sub PrintScreen_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintScreen.PrintPage
        Dim sngZoom As Single = 1
        Dim sngMargin As Single = 20
        ' Mono gives a printer page no visible clip; the margin bounds stand in for it there.
        Dim rctPage As RectangleF = e.Graphics.VisibleClipBounds
        If rctPage.IsEmpty Then rctPage = e.MarginBounds

        With PrintImage
            ' Zoom fits the width with a margin on both sides, then the height with one margin.
            ' Example: a 1000x700 image on an 800x600 page gives 800/1040≈0.769 from the width;
            ' 720×0.769≈554 fits 600, so that zoom is kept. Whenever the height test fires, its
            ' zoom is the smaller one.
            If .Width + (sngMargin * 2) > rctPage.Width Then
                sngZoom = rctPage.Width / (.Width + (sngMargin * 2))
            End If
            If (.Height + sngMargin) * sngZoom > rctPage.Height Then
                sngZoom = rctPage.Height / (.Height + sngMargin)
            End If

            Using fnStamp As New Font("MS UI Gothic", 11)
                ' The timestamp is drawn at the page origin, and the image is offset by the margin
                ' on both axes so the two do not overlap.
                e.Graphics.DrawString(Now.ToString("yyyy年MM月dd日 (dddd) tt hh時mm分ss秒"), fnStamp, Brushes.Black, New Point(0, 0))
            End Using

            e.Graphics.DrawImage(PrintImage, sngMargin, sngMargin, .Width * sngZoom, .Height * sngZoom)

        End With

    End Sub

    Private Sub CaptureScreen()
        Dim toGraphics As Graphics = Me.CreateGraphics

        With Me.Size
            ' The previous capture is disposed before being replaced.
            If Not IsNothing(PrintImage) Then PrintImage.Dispose()
            PrintImage = New System.Drawing.Bitmap(.Width, .Height, toGraphics)
        End With
        Dim toMemGraphics As Graphics = Graphics.FromImage(PrintImage)

        ' Copies the screen pixels at the form's outer bounds, border included, so anything
        ' covering the form is captured as well.
        toMemGraphics.CopyFromScreen(Me.Location.X, Me.Location.Y, 0, 0, Me.Size)
        toMemGraphics.Dispose()
        toGraphics.Dispose()
    End Sub

    Private Sub btnSettings_Click(sender As Object, e As EventArgs) Handles btnSettings.Click
        Dim toSetting As New frmSettings
        ' On OK, the caption, the size and every panel's attributes are refreshed. OfType skips
        ' any control in flpMain that is not a panel.
        If toSetting.ShowDialog = DialogResult.OK Then
            Me.Text = strTitle & String.Format("（{0}）", cSettings.RankName)
            SetDispSize()
            For Each uctTmp As ucDalrodorBoard In flpMain.Controls.OfType(Of ucDalrodorBoard)()
                uctTmp.SetAttributes()
            Next
        End If
        toSetting.Dispose()
    End Sub

    Private Sub SetDispSize()
        ' A Zoom setting of 1 selects a 12-point font; any other value selects 9 points.
        If cSettings.Zoom = 1 Then
            Me.Font = New Font(Me.Font.FontFamily, 12)
        Else
            Me.Font = New Font(Me.Font.FontFamily, 9)
        End If

        ' The spare width is halved, which centres the form horizontally, and the top is set to a
        ' tenth of the spare height. With a 1920x1040 working area and a 1200x800 form, Left
        ' becomes 360 and Top becomes 24. A negative spare value is used as it is, so a form
        ' larger than the working area starts off screen.
        Dim intLeft As Integer = Screen.GetWorkingArea(Me).Width - Me.Width
        Dim intTop As Integer = Screen.GetWorkingArea(Me).Height - Me.Height
        If intLeft > 0 Then intLeft /= 2
        If intTop > 0 Then intTop /= 10
        Me.Left = intLeft
        Me.Top = intTop
    End Sub

End Class
