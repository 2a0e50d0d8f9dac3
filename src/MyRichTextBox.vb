' A RichTextBox that appends plain text, bold text and tables to the end of its content by
' wrapping RTF fragments and inserting them through AppendRTFCodes. AppendTable measures each cell
' in pixels with the selection font and takes each column's widest cell. It then turns those
' widths into padded cumulative right edges, converts them to twips, and emits one \trowd row
' definition shared by all rows. RescaleTables later multiplies every \cellx value in the whole
' Rtf. ResizeRTB stores the control's geometry on its first call and scales from that on later
' calls. Screen DPI is read once, at construction.
Imports System.ComponentModel
Public Class MyRichTextBox
    Inherits System.Windows.Forms.RichTextBox

    ''' <summary>
    ''' Holds the RTF of the most recent table; AppendTable resets it at the start of each build.
    ''' </summary>
    Private strTableCodes As String = ""
    Private crlf As String = vbCrLf
    Private intDPIX As Integer
    Private intDPIY As Integer


#Region "Text Appending Methods"
    <Description("Append text with rtf codes; adds {\rtf1 on start and closes with }")>
    Public Sub AppendRTFCodes(ByVal codes As String)
        Dim codestring As String = "{\rtf1 " & crlf & codes & crlf & "}" & crlf

        ' Collapsing the selection to the end makes the SelectedRtf assignment append instead of
        ' replacing selected text.
        Me.SelectionStart = Me.TextLength
        Me.SelectionLength = 0
        Me.SelectedRtf = codestring
    End Sub

    <Description("Append table with dimensions of passed matrix (rows, columns)")>
    Public Sub AppendTable(ByVal Table(,) As String, ByVal CenterColumns As Boolean, ByVal BoldFirstRow As Boolean)
        Dim row As Integer
        Dim col As Integer

        ' Despite the name, TextRenderer gives these widths in pixels; they become twips only when
        ' the \cellx codes are written.
        Dim ColTwips(UBound(Table, 1), UBound(Table, 2)) As Integer
        Dim grfx As Graphics = Me.CreateGraphics
        Dim sf As System.Drawing.StringFormat = StringFormat.GenericTypographic
        Dim tf As TextFormatFlags = TextFormatFlags.NoPadding

        'measure width of initial 25 spaces to get average
        Dim tempfive5 As String = ""
        Dim tempsimple5 As String = ""
        Dim i As Integer

        ' The 25 "a " string is 25 spaces longer than the 25 "a" string, so the width difference
        ' divided by 25 is one space: 300 minus 200 pixels gives gw = 4.
        For i = 0 To 24
            tempfive5 = tempfive5 & "a "
            tempsimple5 = tempsimple5 & "a"
        Next i

        Dim gw As Single
        gw = (TextRenderer.MeasureText(grfx, tempfive5, Me.SelectionFont, Size.Empty, tf).Width - TextRenderer.MeasureText(grfx, tempsimple5, Me.SelectionFont, Size.Empty, tf).Width) / 25
        Dim fontb As New Font(Me.SelectionFont.FontFamily, Me.SelectionFont.Size, FontStyle.Bold)
        Dim gwb As Single
        ' The bold space width is used only to centre the bold first row.
        gwb = (TextRenderer.MeasureText(grfx, tempfive5, fontb, Size.Empty, tf).Width - TextRenderer.MeasureText(grfx, tempsimple5, fontb, Size.Empty, tf).Width) / 25


        For row = 0 To UBound(ColTwips, 1)
            For col = 0 To UBound(ColTwips, 2)
                If row = 0 And BoldFirstRow Then
                    ' A 4% margin is added, and storing into Integer rounds the result.
                    ColTwips(row, col) = 1.04 * TextRenderer.MeasureText(grfx, Table(row, col), fontb, Size.Empty, tf).Width
                Else
                    ColTwips(row, col) = 1.04 * TextRenderer.MeasureText(grfx, Table(row, col), Me.SelectionFont, Size.Empty, tf).Width
                End If
            Next col
        Next row


        Dim coldimrow(UBound(ColTwips, 2)) As Integer

        ' coldimrow ends up holding the widest cell of each column, so all rows share one set of
        ' boundaries.
        For col = 0 To UBound(ColTwips, 2)
            For row = 0 To UBound(ColTwips, 1)
                If ColTwips(row, col) > coldimrow(col) Then
                    coldimrow(col) = ColTwips(row, col)
                End If
            Next row
        Next col

        Dim colplus1(UBound(ColTwips, 2)) As Integer

        Array.Copy(coldimrow, colplus1, UBound(ColTwips, 2) + 1)

        ' Adding the indent to the first column shifts every later boundary too, because the edges
        ' are summed below.
        If Me.SelectionIndent <> 0 Then
            colplus1(0) += Me.SelectionIndent
        End If

        ' Summing from the last column down means each column adds earlier widths that are still
        ' unsummed; summing upward would double-count. Widths 50, 60, 70 become edges 50, 110,
        ' 180.
        For col = UBound(ColTwips, 2) To 1 Step -1
            For row = 0 To col - 1
                colplus1(col) += colplus1(row)
            Next row
        Next col

        For col = 0 To UBound(ColTwips, 2)
            ' Each column gets 2*gw of padding, so edge k moves by 2*gw*(k+1); with gw = 4, edges
            ' 50, 110, 180 become 58, 126, 204.
            colplus1(col) += 2 * gw * (col + 1)
            coldimrow(col) += 2 * gw
        Next col

        strTableCodes = "\trowd " & crlf
        For col = 0 To UBound(ColTwips, 2)
            ' Pixels become twips at 1440 per inch over the screen DPI: at 96 DPI, edge 204
            ' becomes 3060.
            strTableCodes &= "\cellx" & _
                Format(CInt(colplus1(col) * (1440 / grfx.DpiX)), "") & " "
        Next col
        strTableCodes &= crlf

        'populate table with the specified text
        For row = 0 To UBound(ColTwips, 1)
            strTableCodes &= "\intbl "
            For col = 0 To UBound(ColTwips, 2)
                If CenterColumns Then
                    If BoldFirstRow And row = 0 Then
                        ' Centring pads with half the spare width, counted in spaces: a 68-pixel
                        ' column, a 44-pixel cell and gw = 4 give 24 / 8 = 3 spaces.
                        strTableCodes &= "\b " & Space((coldimrow(col) - ColTwips(row, col)) / (2 * gwb)) & _
                            Table(row, col) & "\b0\cell "
                    Else
                        strTableCodes &= Space((coldimrow(col) - ColTwips(row, col)) / (2 * gw)) & _
                            Table(row, col) & "\cell "
                    End If
                Else
                    If BoldFirstRow And row = 0 Then
                        ' The space after \b only ends the control word, so one visible space
                        ' leads the cell, matching the plain branch.
                        strTableCodes &= "\b  " & Table(row, col) & "\b0\cell "
                    Else
                        strTableCodes &= " " & Table(row, col) & "\cell "
                    End If
                End If
            Next col
            If row = 0 And BoldFirstRow Then
                strTableCodes &= "\row\b0 " & crlf
            Else
                strTableCodes &= "\row " & crlf
            End If
        Next row

        strTableCodes &= crlf

        AppendRTFCodes(strTableCodes)

        fontb.Dispose()

    End Sub


    <Description("Append text and start new line")>
    Public Sub AppendTextLine(ByVal text As String)
        Me.AppendText(text & crlf)
    End Sub

    <Description("Append bold text and start new line with normal text")>
    Public Sub AppendBoldTextLine(ByVal text As String)
        ' Mono's RichTextBox starts no new line for an inserted \par, so the line ends as
        ' AppendTextLine's do.
        AppendRTFCodes("\b " & text & "\b0 ")
        Me.AppendText(crlf)
    End Sub

    <Description("Append bold text and return to normal text")>
    Public Sub AppendBoldText(ByVal text As String)
        AppendRTFCodes("\b " & text & "\b0 ")
    End Sub

    Private Sub MyRichTextBox_FontChanged(ByVal sender As Object, _
          ByVal e As System.EventArgs) Handles Me.FontChanged

        ' Keeping the selection font in step with Font means later appends and table measurements
        ' use the new font.
        Me.SelectionFont = Me.Font

    End Sub
#End Region

#Region "shape and size methods"
    <Description("Current screen horizontal dots per inch")>
    Public ReadOnly Property DpiX As Integer
        Get
            Return intDPIX
        End Get
    End Property

    <Description("Current screen vertical dots per inch")>
    Public ReadOnly Property DpiY As Integer
        Get
            Return intDPIY
        End Get
    End Property

    ''' <summary>
    ''' Runs only from the constructor, so DpiX and DpiY keep their start-up values.
    ''' </summary>
    Private Sub SetDPI()
        Dim grfx As Graphics = Me.CreateGraphics
        intDPIX = grfx.DpiX
        intDPIY = grfx.DpiY
        grfx.Dispose()
    End Sub

    Public Sub New()
        MyBase.New()

        SetDPI()

    End Sub

    Public Sub RescaleTables(ByVal factor As Single)
        Dim crbtext As String
        Dim nextps, nextbs, nextfs As Integer
        Dim nextval As Integer

        crbtext = Me.Rtf
        nextps = 1

 Getbetween:
        ' Each pass finds the next \cellx; its number ends at whichever comes first, the next
        ' space or the next backslash.
        nextps = InStr(nextps, crbtext, "\cellx")
        If nextps = 0 Then GoTo Endofeditk
        nextps = nextps + 6
        nextbs = InStr(nextps, crbtext, " ")
        nextfs = InStr(nextps, crbtext, "\")
        If nextfs < nextbs Then nextbs = nextfs
        ' Val reads the digits, and assigning to Integer rounds the scaled value: \cellx3060 with
        ' factor 0.5 becomes 1530.
        nextval = factor * Val(Mid(crbtext, nextps, nextbs - nextps))
        crbtext = Mid(crbtext, 1, nextps - 1) & Format(nextval, "") & Mid(crbtext, nextbs)
        ' Moving past the new number makes the next search continue after it, so the same value is
        ' not scaled again.
        nextps = nextps + Len(Format(nextval, ""))

        GoTo Getbetween

Endofeditk:
        Me.Rtf = crbtext

    End Sub

    ''' <summary>
    ''' p turns True after the first ResizeRTB call has captured the initial geometry.
    ''' </summary>
    Dim p As Boolean
    Dim intLastWidth As Integer
    Public InitialTop As Integer
    Public InitialLeft As Integer
    Public InitialHeight As Integer
    Public InitialWidth As Integer

    Public Sub ResizeRTB(heightratio As Single, widthratio As Single)
        ' called by program.Resizer.ControlResized routine 
        ' The first call corrects form size, second + call repositions and resizes to fit
        If p Then
            ' Scaling from the stored initial values keeps repeated calls from compounding:
            ' InitialWidth 400 with widthratio 1.5 always gives 600.
            Me.Height = InitialHeight * heightratio
            Me.Top = InitialTop * heightratio
            Me.Width = InitialWidth * widthratio
            Me.Left = InitialLeft * widthratio
        Else
            InitialTop = Me.Top
            InitialWidth = Me.Width
            InitialLeft = Me.Left
            InitialHeight = Me.Height
            intLastWidth = Me.ClientRectangle.Width
            p = True
        End If
    End Sub

#End Region

End Class
