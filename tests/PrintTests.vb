Imports System.IO

''' <summary>
''' Prints on this machine's default printer: here the CUPS PDF printer that .ci/run sets up, which
''' writes each job as a PDF into ~/PDF.
''' </summary>
Public Class PrintTests
    <Fact>
    Public Sub PrintScreenPrintsTheCapturedWindow()
        Dim outDir = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        Dim before = If(Directory.Exists(outDir), Directory.GetFiles(outDir), New String() {})
        Ui.Run(Sub()
                   Dim main = Ui.OpenMain(True)
                   Ui.Calc(main.uctDalrodor01, #5/1/1980#)
                   Application.DoEvents()
                   Assert.True(main.btnPrintScreen.Enabled)
                   main.btnPrintScreen.PerformClick()
               End Sub)
        Dim printed As String = Nothing
        For i = 1 To 120
            Threading.Thread.Sleep(500)
            If Not Directory.Exists(outDir) Then Continue For
            printed = Directory.GetFiles(outDir, "*.pdf").Except(before).FirstOrDefault()
            If printed IsNot Nothing AndAlso New FileInfo(printed).Length > 0 Then Exit For
        Next
        Assert.NotNull(printed)
        Threading.Thread.Sleep(1000)
        Dim pdf = File.ReadAllText(printed, Text.Encoding.GetEncoding("iso-8859-1"))
        Assert.Contains("/Subtype/Image", pdf.Replace(" ", ""))
    End Sub
End Class
