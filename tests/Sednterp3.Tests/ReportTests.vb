Imports System.Drawing.Printing
Imports Xunit

''' <summary>The sample's summary report, printed page after page through RichTextBoxPrinter.</summary>
<Collection("Main window")>
Public Class ReportTests

    <Fact>
    Public Sub SampleReportIsPrintedPageAfterPageWithItsValues()
        Dim main As frmMain = Fresh()
        PasteSequence(main, "MKVLAAGIVGLLLAYSTWFDEHRKNQ")
        ' No printer here: the pages are drawn into images, as print preview does.
        Dim preview As New PreviewPrintController
        main.PrintDocument1.PrintController = preview
        ' A page that holds a few lines, so the report needs several.
        main.PrintDocument1.DefaultPageSettings.Margins = New Margins(100, 100, 100, main.PrintDocument1.DefaultPageSettings.PaperSize.Height - 200)
        Dim said As List(Of String) = Answering(DialogResult.OK, Sub() Raise(main.cmdPrint, "Click"))
        Assert.DoesNotContain(said, Function(text) text.Contains("Printing failed"))
        Assert.Contains("Molar mass (Da) = " & main.txtMWFromComp.Text, main.rtbReport.Text)
        Dim pages As PreviewPageInfo() = preview.GetPreviewPageInfo()
        Assert.True(pages.Length > 1)
        ' Each page has the report's text drawn on it.
        For Each page As PreviewPageInfo In pages
            Dim image As New Drawing.Bitmap(page.Image)
            Assert.Contains(Enumerable.Range(0, image.Width * image.Height \ 7), Function(i) image.GetPixel((i * 7) Mod image.Width, (i * 7) \ image.Width).GetBrightness() < 0.5)
        Next
    End Sub

End Class
