Imports System.Threading

''' <summary>
''' Runs a test on a UI thread of its own and answers the dialogs the program opens, as a user
''' would click them.
''' </summary>
Friend Module Ui
    ''' <summary>Captions of the message boxes answered so far in this test.</summary>
    Public Seen As New List(Of String)

    Public Sub Run(ByVal body As Action)
        Dim err As Exception = Nothing
        Seen.Clear()
        Dim t As New Thread(Sub()
                                AddHandler Application.ThreadException, Sub(s, e) err = If(err, e.Exception)
                                Try
                                    body()
                                Catch ex As Exception
                                    err = ex
                                End Try
                                For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                    f.Dispose()
                                Next
                            End Sub)
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        If Not t.Join(120000) Then Throw New TimeoutException("UI test hung on a dialog")
        If err IsNot Nothing Then Throw New Exception(err.ToString(), err)
    End Sub

    ''' <summary>
    ''' Answers the next modal dialogs in turn, one action each: a message box or one of the
    ''' program's own forms. Each action runs from the dialog's message loop.
    ''' </summary>
    Public Sub Answer(ByVal ParamArray acts() As Action(Of Form))
        Dim queue As New Queue(Of Action(Of Form))(acts)
        Dim handled As New List(Of Form)
        Dim tmr As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler tmr.Tick, Sub()
                                 Dim f As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(x) x.Modal AndAlso x.Visible AndAlso Not handled.Contains(x))
                                 If f Is Nothing Then Exit Sub
                                 handled.Add(f)
                                 Dim act As Action(Of Form) = queue.Dequeue()
                                 If queue.Count = 0 Then tmr.Stop()
                                 f.BeginInvoke(Sub() act(f))
                             End Sub
        tmr.Start()
    End Sub

    ''' <summary>A message box answer: notes its caption in Seen and closes it with the given button.</summary>
    Public Function Box(Optional ByVal result As DialogResult = DialogResult.OK) As Action(Of Form)
        Return Sub(f)
                   Seen.Add(f.Text)
                   f.DialogResult = result
               End Sub
    End Function

    ''' <summary>
    ''' Starts the main window as the program does: the licence dialog comes first and is left
    ''' with a trial start. certified then sets the window's certified flag, as the licence dialog's
    ''' OK would have, and the panels follow it.
    ''' </summary>
    Public Function OpenMain(Optional ByVal certified As Boolean = False) As frmDalrodor
        clsSettings.GetInstance.Limit = 50
        Answer(Sub(f) CType(f, frmCertify).btnUseTry.PerformClick())
        Dim main As New frmDalrodor
        main.Show()
        If certified Then
            GetType(frmDalrodor).GetField("bCertified", Hidden).SetValue(main, True)
            GetType(frmDalrodor).GetMethod("SetControls", Hidden).Invoke(main, Nothing)
            main.uctDalrodor01.Certified = True
        End If
        Return main
    End Function

    ''' <summary>Types a birth date into a board and presses 基本波動点を表示.</summary>
    Public Sub Calc(ByVal board As ucDalrodorBoard, ByVal birth As Date, Optional ByVal type As Integer = 0)
        board.dtBirth.Value = birth
        board.cmbType.SelectedIndex = type
        board.btnCalc.PerformClick()
    End Sub

    Private ReadOnly Hidden As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance

    ''' <summary>Raises a protected On... event method of a control, as the user's action would.</summary>
    Public Sub Raise(ByVal ctl As Control, ByVal onMethod As String, ByVal args As EventArgs)
        Dim m = ctl.GetType().GetMethod(onMethod, Hidden)
        m.Invoke(ctl, New Object() {args})
    End Sub

    ''' <summary>Drags a board's zoom graph scroll bar to pos.</summary>
    Public Sub ScrollZoom(ByVal b As ucDalrodorBoard, ByVal pos As Integer)
        b.pnlGrpZoom.AutoScrollPosition = New Drawing.Point(pos, 0)
        Raise(b.pnlGrpZoom, "OnScroll", New ScrollEventArgs(ScrollEventType.ThumbPosition, 0, pos, ScrollOrientation.HorizontalScroll))
    End Sub

    ''' <summary>A private field of one of the program's objects.</summary>
    Public Function Field(ByVal obj As Object, ByVal name As String) As Object
        Return obj.GetType().GetField(name, Hidden).GetValue(obj)
    End Function

    ''' <summary>Empties the Data folder the program keeps its people and groups in.</summary>
    Public Function ClearData() As String
        Dim dir = IO.Path.Combine(Application.StartupPath, "Data")
        If IO.Directory.Exists(dir) Then
            For Each f In IO.Directory.GetFiles(dir)
                IO.File.Delete(f)
            Next
        End If
        Return dir
    End Function
End Module
