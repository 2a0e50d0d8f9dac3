Imports System.Drawing.Printing
Imports Xunit

''' <summary>The sample's summary report, printed page after page through RichTextBoxPrinter.</summary>
<Collection("Main window")>
Public Class ReportTests

    <Fact>
    Public Sub SampleReportIsPrintedPageAfterPageWithItsValues()
        ' Fresh applies File > New to the shared window, so this test starts from a new record
        ' rather than whatever an earlier test in the collection left.
        Dim main As frmMain = Fresh()
        ' The 26 residues go in through the composition panel, and the report's molar mass line is
        ' later compared with whatever txtMWFromComp shows.
        PasteSequence(main, "MKVLAAGIVGLLLAYSTWFDEHRKNQ")
        ' No printer here: the pages are drawn into images, as print preview does.
        Dim preview As New PreviewPrintController
        ' Set before the click, so every page the print handler draws ends up in
        ' preview.GetPreviewPageInfo.
        main.PrintDocument1.PrintController = preview
        ' A page that holds a few lines, so the report needs several.
        main.PrintDocument1.DefaultPageSettings.Margins = New Margins(100, 100, 100, main.PrintDocument1.DefaultPageSettings.PaperSize.Height - 200)
        ' Answering presses OK on each modal box the print command opens, the print dialog
        ' included, and returns their texts. The click goes through OnClick, as a user's click
        ' would.
        Dim said As List(Of String) = Answering(DialogResult.OK, Sub() Raise(main.cmdPrint, "Click"))
        ' A printing error reported in a message box would otherwise be answered and pass
        ' unnoticed.
        Assert.DoesNotContain(said, Function(text) text.Contains("Printing failed"))
        Assert.Contains("Molar mass (Da) = " & main.txtMWFromComp.Text, main.rtbReport.Text)
        Dim pages As PreviewPageInfo() = preview.GetPreviewPageInfo()
        ' Margins are in hundredths of an inch. With a top margin of 100 and a bottom margin of
        ' paper height minus 200, the printable band is height − 100 − (height − 200) = 100, one
        ' inch. The report therefore must continue onto further pages.
        Assert.True(pages.Length > 1)
        ' Each page has the report's text drawn on it.
        For Each page As PreviewPageInfo In pages
            ' The copy into a Bitmap gives GetPixel access to the preview image.
            Dim image As New Drawing.Bitmap(page.Image)
            ' Every seventh pixel is sampled in row order, index i going to x = 7i mod width and y
            ' = 7i \ width. For example, on a width of 850, i = 200 is pixel 1400, at x 550 and y
            ' 1. Any sample with brightness below 0.5 counts as drawn text, so a blank page fails.
            Assert.Contains(Enumerable.Range(0, image.Width * image.Height \ 7), Function(i) image.GetPixel((i * 7) Mod image.Width, (i * 7) \ image.Width).GetBrightness() < 0.5)
        Next
    End Sub

    <Fact>
    Public Sub ReportIsCopiedToTheClipboardAsRtf()
        ' The nine residues hold one K, which gives the 100/9 percentage checked below.
        Dim main As frmMain = Fresh()
        PasteSequence(main, "MKVLAAGIV")
        ' As a dimer: the counts are per monomer, and so is the % by number (one K of nine).
        main.txtPeptideNMer.Text = "2"
        ' The test sets Text directly, with no focus change, so Validated is raised as leaving the
        ' box would raise it.
        Raise(main.txtPeptideNMer, "Validated")
        main.chkPeptideNMer.Checked = True
        main.cmdCopyReport.PerformClick()
        ' The RTF format is read back as text; a plain-text copy would fail the header check
        ' below.
        Dim rtf As String = CStr(Clipboard.GetData(DataFormats.Rtf))
        Assert.StartsWith("{\rtf", rtf)
        Assert.Contains("Molar mass (Da) = " & main.txtMWFromComp.Text, rtf)
        ' 100 / 9 = 11.111…, which "#0.00" turns into 11.11. This is the percentage for one K per
        ' monomer, unchanged by the dimer setting.
        Assert.Contains(Format(100 / 9, "#0.00"), rtf)
        ' Two chains of eight peptide bonds.
        Assert.Contains("(per peptide bond) = " & Format(main.txtMWFromComp.Value / 16, "###.###"), rtf)
        ' Unchecked, so the shared window is not left set to a dimer for the tests that follow.
        main.chkPeptideNMer.Checked = False
    End Sub

    <Fact>
    Public Sub SequenceDialogCopiesAndPastesThroughTheClipboard()
        Dim main As frmMain = Fresh()
        Raise(main.chkMWfromComp, "Click")
        Dim copied As String = Nothing, pasted As String = Nothing, said As New List(Of String)
        ' The outer Answering hands the sequence dialog opened by cmdPeptideEdit to this routine
        ' once. The nested Answering inside runs its own timer for the message box that the empty
        ' clipboard raises.
        Answering(Sub(f)
                      Dim seq As frmSeq = DirectCast(f, frmSeq)
                      ' An empty clipboard is refused; pasted text keeps only the residue letters.
                      Clipboard.Clear()
                      said.AddRange(Answering(DialogResult.OK, Sub() seq.cmdCopyFrom.PerformClick()))
                      ' Lower case, a number, spaces and a line end are pasted. The dialog keeps
                      ' "MKVLAE", upper-cased.
                      Clipboard.SetText("mkv 10 lae" & vbCrLf)
                      seq.cmdCopyFrom.PerformClick()
                      pasted = seq.txtSeq.Text
                      ' Copy puts the bare sequence on the clipboard, without the ruler line that
                      ' the box also shows, so the two are compared with Equal and StartsWith
                      ' respectively.
                      seq.cmdCopy.PerformClick()
                      copied = Clipboard.GetText()
                      ' OK closes the dialog and passes the sequence to the working sample, which
                      ' the last assertion checks.
                      seq.cmdOk.PerformClick()
                  End Sub, Sub() main.cmdPeptideEdit.PerformClick())
        Assert.Contains(said, Function(text) text.Contains("Clipboard is empty!"))
        Assert.StartsWith("MKVLAE", pasted)
        Assert.Equal("MKVLAE", copied)
        Assert.Equal("MKVLAE", WorkingSample.Polypeptide.Sequence.Trim())
    End Sub

    <Fact>
    Public Sub EmptiedSequenceBoxTakesANewSequence()
        Dim main As frmMain = Fresh()
        PasteSequence(main, "MKVLAAGIVGLLA")
        Dim opened As String = Nothing, shown As String = Nothing
        Answering(Sub(f)
                      Dim seq As frmSeq = DirectCast(f, frmSeq)
                      ' The box shows the sequence and then a ruler, with a mark every five
                      ' residues, each four columns plus "|". Thirteen residues get marks up to
                      ' 15, the next multiple of five.
                      opened = seq.txtSeq.Text
                      ' Ctrl+A, then BackSpace, takes the ruler and the line end too; then a new sequence is typed.
                      seq.txtSeq.Text = ""
                      ' SelectedText inserts at the caret as typing does. The dialog then rebuilds
                      ' the ruler for three residues, giving the single mark "   5|".
                      seq.txtSeq.SelectedText = "MKW"
                      shown = seq.txtSeq.Text
                      seq.cmdOk.PerformClick()
                  End Sub, Sub() main.cmdPeptideEdit.PerformClick())
        Assert.Equal("MKVLAAGIVGLLA" & vbCrLf & "   5|  10|  15|", opened)
        Assert.Equal("MKW" & vbCrLf & "   5|", shown)
        Assert.Equal("MKW", WorkingSample.Polypeptide.Sequence.Trim())
    End Sub

    <Fact>
    Public Sub ImportLogPrintsItsSelectionAndCopiesIt()
        Dim main As frmMain = Fresh()
        Dim preview As New PreviewPrintController
        Dim copied As String = Nothing
        Answering(Sub(f)
                      Dim import As frmDbImport = DirectCast(f, frmDbImport)
                      import.rtbLog.AppendTextLine("First line of the log")
                      import.rtbLog.AppendTextLine("Second line of the log")
                      ' Characters 0 to 4 are "First", so only the first line's word is selected.
                      import.rtbLog.Select(0, 5)
                      ' The dialog's own print document is redirected, so its page lands in
                      ' preview rather than on a printer.
                      import.docLogPrintDoc.PrintController = preview
                      import.tabMain.SelectedIndex = 1
                      ' The nested Answering presses OK on the print dialog.
                      Answering(DialogResult.OK, Sub() import.cmdPrint.PerformClick())
                      import.cmdCopy.PerformClick()
                      copied = CStr(Clipboard.GetData(DataFormats.Rtf))
                      import.cmdDone.PerformClick()
                  End Sub, Sub() main.mnuImportV2Database.PerformClick())
        ' Only the selected word is printed, which fits on one page.
        Assert.Single(preview.GetPreviewPageInfo())
        Assert.Contains("First", copied)
        ' The copied RTF holds the selection only: "Second" lies outside characters 0 to 4.
        Assert.DoesNotContain("Second", copied)
    End Sub

    <Fact>
    Public Sub BoldLineOfTheImportLogStandsOnItsOwnLine()
        Dim main As frmMain = Fresh()
        Dim lines As String() = Nothing
        Answering(Sub(f)
                      Dim import As frmDbImport = DirectCast(f, frmDbImport)
                      import.tabMain.SelectedIndex = 1
                      import.rtbLog.AppendTextLine("Plain line")
                      import.rtbLog.AppendBoldTextLine("Bold line")
                      import.rtbLog.AppendBoldTextLine("Next bold line")
                      import.rtbLog.AppendTextLine("Last line")
                      lines = import.rtbLog.Lines
                      import.cmdDone.PerformClick()
                  End Sub, Sub() main.mnuImportV2Database.PerformClick())
        ' Take(4) compares only the four appended lines, whatever the box holds after the last
        ' one. Each bold line has to end with its own line break for the entries to split this
        ' way.
        Assert.Equal({"Plain line", "Bold line", "Next bold line", "Last line"}, lines.Take(4))
    End Sub

End Class
