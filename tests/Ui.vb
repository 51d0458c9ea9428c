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
End Module
