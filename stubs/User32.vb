' Stand-in for user32's SendMessage with EM_FORMATRANGE, which RichTextBoxPrinter sends and Mono
' can't: it lays the box's text out from the range's start in the FORMATRANGE rectangle (twips, as
' the printer sets them), draws it on the page's device context when wp is not zero, and returns
' the index of the first character that did not fit. The text is drawn in the box's font, without
' the runs' own fonts.
Imports System.Runtime.InteropServices

Module User32
    Private Const EM_FORMATRANGE As Integer = &H400 + 57
    Private Const Hundredth2Twips As Single = 14.4

    Public Function SendMessage(ByVal hWnd As IntPtr, ByVal msg As Integer, ByVal wp As IntPtr, ByVal lp As IntPtr) As IntPtr
        ' A null FORMATRANGE only frees the cached formatting, which this stand-in keeps none of.
        If msg <> EM_FORMATRANGE OrElse lp = IntPtr.Zero Then Return IntPtr.Zero
        Dim box As RichTextBox = DirectCast(Control.FromHandle(hWnd), RichTextBox)
        ' FORMATRANGE: hdc, hdcTarget, rc and rcPage (left, top, right, bottom), then cpMin, cpMax.
        Dim rc As Integer = 2 * IntPtr.Size
        Dim area As RectangleF = RectangleF.FromLTRB(Marshal.ReadInt32(lp, rc) / Hundredth2Twips, Marshal.ReadInt32(lp, rc + 4) / Hundredth2Twips,
                                                     Marshal.ReadInt32(lp, rc + 8) / Hundredth2Twips, Marshal.ReadInt32(lp, rc + 12) / Hundredth2Twips)
        Dim cpMin As Integer = Marshal.ReadInt32(lp, rc + 32)
        Dim cpMax As Integer = Marshal.ReadInt32(lp, rc + 36)
        If cpMax < 0 OrElse cpMax > box.TextLength Then cpMax = box.TextLength
        Dim text As String = box.Text.Substring(cpMin, cpMax - cpMin)
        Dim fitted, lines As Integer
        Dim page As Graphics = Graphics.FromHdc(Marshal.ReadIntPtr(lp))
        ' For a printer's HDC libgdiplus hands back the page's own Graphics, still busy (GetHdc
        ' refuses), on which it draws text at 100/72 of the size it measures and clips at the
        ' rectangle as given; there the page is laid out at 72/100 and drawn unclipped, so the
        ' text fills the rectangle. A print preview page is a separate Graphics of its own.
        Dim onPrinter As Boolean = False
        Try
            page.ReleaseHdc(page.GetHdc())
        Catch ex As MemberAccessException
            onPrinter = True
        End Try
        Dim k As Single = If(onPrinter, 72 / 100.0F, 1)
        Dim format As New StringFormat(StringFormat.GenericDefault)
        format.FormatFlags = format.FormatFlags Or StringFormatFlags.NoClip
        page.MeasureString(text, box.Font, New SizeF(area.Width * k, area.Height * k), format, fitted, lines)
        If wp <> IntPtr.Zero Then page.DrawString(text.Substring(0, fitted), box.Font, Brushes.Black, New RectangleF(area.X * k, area.Y * k, area.Width * k, area.Height * k), format)
        ' The printer page's Graphics is the printing code's to end, so it is neither disposed nor
        ' finalized here.
        If onPrinter Then GC.SuppressFinalize(page) Else page.Dispose()
        Return New IntPtr(cpMin + fitted)
    End Function
End Module
