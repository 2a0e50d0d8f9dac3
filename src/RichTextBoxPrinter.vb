''' <summary>
''' Supports the printing of a RichTextBox across multiple printing pages.
''' </summary>
''' <example>
''' This example prints the first page of a RichTextBox.
''' <code>
'''		Private Sub printDocument1_PrintPage(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
'''			Dim charFrom As Integer = 0, charTo As Integer
'''			charTo = Convert.ToInt32(richTextBox1.Text.Length)
'''			'Calculate the number of characters that can fit on the page and
'''			'set "charFrom" to the number of the first character not printed
'''			'(this will be the first character on the next page)
'''			charFrom = Sedna_Terp.RichTextBoxPrinter.Print(richTextBox1, charFrom, charTo, e)	
'''			'Check whether there are more characters for a new page
'''			e.HasMorePages = charFrom < charTo
'''		End Sub
''' </code>
''' </example>
Public Class RichTextBoxPrinter
	'Constants
	''' <summary>Used to send a message to the underlying Win32 control.</summary>
	Private Const WM_USER As Integer = &H400
	''' <summary>The EM_FORMATRANGE message is used by a rich edit control to 
	''' format a range of text for a specified device.</summary>
	Private Const EM_FORMATRANGE As Integer = WM_USER + 57
	''' <summary>There are 14.4 twips in a hundredth of an inch</summary>
	Private Const Hundredth2Twips As Double = 14.4

	'Declare the SendMessage API so that we can send a message directly to 
	'the underlying Win32 classes, bypassing the .NET event model.
	Private Shared Function SendMessage(ByVal hWnd As IntPtr, ByVal msg As Integer, ByVal wp As IntPtr, ByVal lp As IntPtr) As IntPtr
		Return User32.SendMessage(hWnd, msg, wp, lp)
	End Function

	''' <summary>The structure represents a range of text in a rich edit control.</summary>
	<Runtime.InteropServices.StructLayout(Runtime.InteropServices.LayoutKind.Sequential)> _
	Private Structure CHARRANGE
		Public cpMin As Integer
		Public cpMax As Integer
	End Structure

	''' <summary>The FORMATRANGE structure is used by a rich edit control's programmed and 
	''' Dynamic Data Exchange (DDE) methods to format a range of text for a target device.</summary>
	<Runtime.InteropServices.StructLayout(Runtime.InteropServices.LayoutKind.Sequential)> _
	Private Structure FORMATRANGE
		''' <summary>
		''' Field order and types must match the Win32 FORMATRANGE layout, because the structure is
		''' marshaled as is.
		''' </summary>
		Public hdc As IntPtr						'Actual device context to draw to
		Public hdcTarget As IntPtr				  'Target device context used for word-breaking
		Public rc As RECT						   'Region of the device to use for drawing
		Public rcPage As RECT					   'Whole size of page
		Public chrg As CHARRANGE					'Range of text to draw
	End Structure

	''' <summary>This RECT structure defines the top, left, bottom, and right dimensions of a rectangle.</summary>
	<Runtime.InteropServices.StructLayout(Runtime.InteropServices.LayoutKind.Sequential)> _
	Private Structure RECT
		Public Left As Integer
		Public Top As Integer
		Public Right As Integer
		Public Bottom As Integer
	End Structure


	Public Sub New()
	End Sub

	''' <summary>Calculates and renders the text that fits into a page.</summary>
	''' <param name="box">The RichTextBox to print</param>
	''' <param name="charFrom">
	''' Character position from which to start printing.
	''' This parameter is updated with the first character position 
	''' not printed when the function returns.
	''' </param>
	''' <param name="charTo">Last character position to print</param>
	''' <param name="e">Information about the pages being printed</param>
	''' <returns>True if more pages exist, false if all remaining text has been output</returns>
	Public Shared Function Print(ByVal box As System.Windows.Forms.RichTextBox, _
	   ByRef charFrom As Integer, ByVal charTo As Integer, _
	   ByVal e As System.Drawing.Printing.PrintPageEventArgs) As Boolean

		' Formats and renders one page per call and advances charFrom, so the caller repeats until
		' False is returned.
		Dim fmt As FORMATRANGE
		Dim hdc As IntPtr
		Dim res As IntPtr
		Dim wpar As IntPtr
		Dim err As Integer

		' An empty box prints nothing and leaves charFrom unchanged.
		If box.Text.Length = 0 Then Return False

		'Calculate the area to render and print
		hdc = e.Graphics.GetHdc
		fmt.hdc = hdc			'Use the same DC for measuring and rendering
		fmt.hdcTarget = hdc	  'Point at printer hDC
		' rc is in twips, from hundredths of an inch. The hard margin is subtracted because the
		' printer DC origin is the corner of the printable area. Margin 100 with hard margin 25
		' gives 75 * 14.4 = 1080.
		fmt.rc.Top = Convert.ToInt32((e.MarginBounds.Top - e.PageSettings.HardMarginY) * Hundredth2Twips)
		fmt.rc.Bottom = Convert.ToInt32((e.MarginBounds.Bottom - e.PageSettings.HardMarginY) * Hundredth2Twips)
		fmt.rc.Left = Convert.ToInt32((e.MarginBounds.Left - e.PageSettings.HardMarginX) * Hundredth2Twips)
		fmt.rc.Right = Convert.ToInt32((e.MarginBounds.Right - e.PageSettings.HardMarginX) * Hundredth2Twips)
		' The factor 14.4 makes one inch 1440 twips, so the page area is
		' measured at full size.
		fmt.rcPage.Top = Convert.ToInt32(e.PageBounds.Top * Hundredth2Twips)
		fmt.rcPage.Bottom = Convert.ToInt32(e.PageBounds.Bottom * Hundredth2Twips)
		fmt.rcPage.Left = Convert.ToInt32(e.PageBounds.Left * Hundredth2Twips)
		fmt.rcPage.Right = Convert.ToInt32(e.PageBounds.Right * Hundredth2Twips)

		'Specify the area of the rich text box to print
		fmt.chrg.cpMin = charFrom
		fmt.chrg.cpMax = charTo

		'Allocate memmory for the SendMessage call
		wpar = Runtime.InteropServices.Marshal.AllocCoTaskMem(Runtime.InteropServices.Marshal.SizeOf(fmt))
		' fDeleteOld is False because the block was just allocated and holds no old structure.
		Runtime.InteropServices.Marshal.StructureToPtr(fmt, wpar, False)

		'Send the rendered data for printing
		res = SendMessage(box.Handle, EM_FORMATRANGE, New IntPtr(1), wpar)
		' Read right after SendMessage, which is declared with SetLastError, before any other call
		' can overwrite the error.
		err = Runtime.InteropServices.Marshal.GetLastWin32Error

		'Free the block of memory allocated previously
		Runtime.InteropServices.Marshal.FreeCoTaskMem(wpar)
		' The HDC is released before any exception, so e.Graphics stays usable.
		e.Graphics.ReleaseHdc(hdc)

		' A zero result means no text was formatted; it is reported with the Win32 error code.
		If res = IntPtr.Zero Then
			Throw New ApplicationException(String.Format("Printing failed, error code={0}", err))
		End If

		' The result is the first character that did not fit, which becomes the start of the next
		' page.
		charFrom = res.ToInt32

		' After the last page, the control's cached formatting data is freed.
		If charFrom >= charTo Then SendMessage(box.Handle, EM_FORMATRANGE, IntPtr.Zero, IntPtr.Zero)

		Return charFrom < charTo
	End Function

End Class
