Option Strict Off
Option Explicit On

Partial Class frmDbImport
    Inherits System.Windows.Forms.Form

#Region "Windows Designer Generated Code "
	
#End Region	

#Region "control events"	
	''' <summary>
	''' Just prints the damn page.
	''' </summary>
	Private Sub cmdPrint_Click(sender As Object, e As EventArgs) Handles cmdPrint.Click
		'if there is something selected
		'then cause the dialog to initialize
		'so the selection option is enabled and preset
		'************************************************
		'this also resets the printersettings if the page setup was clicked
		PrintDialog1.Document = docLogPrintDoc
		PrintDialog1.PrinterSettings = docLogPrintDoc.PrinterSettings
		' Under Option Strict Off a nonzero SelectionLength counts as True, so the Selection range
		' is offered and preset only when some text is selected.
		If rtbLog.SelectionLength Then
			PrintDialog1.AllowSelection = True
			PrintDialog1.PrinterSettings.PrintRange = Printing.PrintRange.Selection
		Else
			PrintDialog1.AllowSelection = False
			PrintDialog1.PrinterSettings.PrintRange = Printing.PrintRange.AllPages
		End If

		Dim result As DialogResult = PrintDialog1.ShowDialog
		If result = System.Windows.Forms.DialogResult.OK Then
			'we don't need to assign the printer settings back here
			' it was allready bound in ShowDialog method call
			docLogPrintDoc.PrinterSettings = PrintDialog1.PrinterSettings

			'decide which chars will be printed based on the range selected
			If docLogPrintDoc.PrinterSettings.PrintRange = Printing.PrintRange.Selection Then
				mCharFrom = rtbLog.SelectionStart
				' The end is exclusive: SelectionStart 10 with SelectionLength 5 gives mCharFrom
				' 10 and mCharTo 15.
				mCharTo = mCharFrom + rtbLog.SelectionLength
			Else
				mCharFrom = 0
				' With no selection printed, the range covers the whole log.
				mCharTo = rtbLog.TextLength
			End If
			docLogPrintDoc.Print()
		End If
	End Sub

	''' <summary>
	''' docprintDoc should do the printing just fine using the 
	''' default Printer and Page settings. The HasMorePages property tells the print document when the output ends.
	''' </summary>
	Private Sub docLogPrintDoc_PrintPage(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs) Handles docLogPrintDoc.PrintPage
		Try
			' PrintPage runs again for each further page for as long as HasMorePages is True.
			e.HasMorePages = RichTextBoxPrinter.Print(rtbLog, mCharFrom, mCharTo, e)
		Catch ex As Exception
			MessageBox.Show(ex.Message, "Printing failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
			' Cancelling ends the whole job, so the error is shown once rather than once per
			' remaining page.
			e.Cancel = True
		End Try
	End Sub

	''' <summary>
	''' Sets selected text on the clipboard or an entire page if no selection.
	''' </summary>
	Private Sub cmdCopy_Click(sender As Object, e As EventArgs) Handles cmdCopy.Click
		Try
			Dim getData As DataObject = New DataObject

			' Only the selection is copied when one exists, otherwise the whole log, both as RTF.
			If rtbLog.SelectionLength Then
				getData.SetData(DataFormats.Rtf, rtbLog.SelectedRtf)
			Else
				getData.SetData(DataFormats.Rtf, rtbLog.Rtf)
			End If
			Clipboard.SetDataObject(getData)

		Catch ex As Exception
			MsgBox("Error - '" & Err.Description & "' during Log copy to Clipboard. Aborting...", _
					MsgBoxStyle.Exclamation, Globals_Renamed.TheProgram)
		End Try
	End Sub

#End Region
	
End Class
