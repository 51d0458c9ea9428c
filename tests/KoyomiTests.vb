''' <summary>
''' Drives the calendar dialog through the real UI, with each test running on its own UI thread via
''' Ui.Run. A test queues a handler with Ui.Answer for the modal frmKoyomi and then presses the
''' button that opens it. The handler runs inside the dialog's message loop, copies the grid and
''' control values into locals, and must close the form, or PerformClick never returns. The
''' assertions then check those captured values.
''' </summary>
Public Class KoyomiTests
    Private Shared Function Row(ByVal k As frmKoyomi, ByVal i As Integer) As String
        ' Cells are joined in column order, so every expected string depends on the grid's column
        ' layout.
        Return String.Join("|", k.grdDayInfo.Rows(i).Cells.Cast(Of DataGridViewCell).Select(Function(c) CStr(c.Value)))
    End Function

    <Fact>
    Public Sub BoardButtonShowsTheBirthMonthDayByDay()
        Ui.Run(Sub()
                   Dim b = Ui.OpenMain().uctDalrodor01
                   Ui.Calc(b, #5/1/1980#)
                   Dim first As String = "", rows As Integer, cols As Integer
                   ' Queued before the click, because PerformClick blocks while the dialog is
                   ' open.
                   Ui.Answer(Sub(f)
                                 Dim k As frmKoyomi = f
                                 first = Row(k, 0)
                                 rows = k.grdDayInfo.Rows.Count
                                 cols = k.grdDayInfo.Columns.Count
                                 k.Close()
                             End Sub)
                   b.btnKoyomi.PerformClick()
                   ' One row per day of May, so row 0 is 1 May.
                   Assert.Equal(31, rows)
                   Assert.Equal(18, cols)
                   Assert.Equal("40.406|牡牛座|穀雨|1980|5|1|" & #5/1/1980#.ToString("ddd") &
                                "|6|二黒土星|九紫火星|五黄土星|庚申|庚辰|甲戌|蠍座|16.0|17|2", first)
               End Sub)
    End Sub

    <Fact>
    Public Sub MainButtonOpensThisMonthAndMovesByMonthYearAndType()
        Ui.Run(Sub()
                   Dim main = Ui.OpenMain()
                   Dim shown As New List(Of String)
                   Ui.Answer(Sub(f)
                                 Dim k As frmKoyomi = f
                                 shown.Add(k.txtYear.Text & "/" & k.cmbMonth.Text & "/" & k.grdDayInfo.Rows.Count)
                                 ' January 2021 followed by btnNext gives February, so row 2 is 3
                                 ' February.
                                 k.tbrYear.Value = 2021
                                 k.cmbMonth.Text = "01"
                                 k.btnNext.PerformClick()
                                 shown.Add(Row(k, 2))
                                 ' The same day under the other type changes the year and month
                                 ' columns, while the day eto stays 壬午.
                                 k.cmbType.SelectedIndex = 1
                                 shown.Add(Row(k, 2))
                                 k.btnPrev.PerformClick()
                                 shown.Add(k.txtYear.Text & "/" & k.cmbMonth.Text & "/" & k.grdDayInfo.Rows.Count)
                                 ' The unparseable year is rejected on validation and the text
                                 ' returns to 2021; the later valid year moves the slider.
                                 k.txtYear.Text = "20x1"
                                 Ui.Raise(k.txtYear, "OnValidated", EventArgs.Empty)
                                 shown.Add(k.txtYear.Text)
                                 k.txtYear.Text = "1999"
                                 Ui.Raise(k.txtYear, "OnValidated", EventArgs.Empty)
                                 shown.Add(k.tbrYear.Value.ToString())
                                 k.Close()
                             End Sub)
                   main.btnKoyomi.PerformClick()
                   Dim today = Date.Today
                   Assert.Equal(today.Year & "/" & today.ToString("MM") & "/" & Date.DaysInMonth(today.Year, today.Month), shown(0))
                   ' 3 Feb 2021: before the standard term border of the 4th, on the strict one.
                   Assert.Contains("|立春|2021|2|3|", shown(1))
                   Assert.Contains("|七赤金星|六白金星|一白水星|庚子|己丑|壬午|", shown(1))
                   Assert.Contains("|六白金星|五黄土星|一白水星|辛丑|庚寅|壬午|", shown(2))
                   Assert.Equal("2021/01/31", shown(3))
                   Assert.Equal("2021", shown(4))
                   Assert.Equal("1999", shown(5))
               End Sub)
    End Sub
End Class
