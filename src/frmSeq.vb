' A dialog for editing a polypeptide's amino acid sequence in one text box. The first line holds
' the residues, and after a CRLF a ruler marks every fifth position. Typing, clipboard pasting and
' clearing are filtered or repaired so that the first line keeps only the codes taken from the
' main form's amino acid grid. CreateRuler rebuilds the ruler whenever TotalSegs changes, and
' lastlen keeps the caret on the first line. Only OK writes the first line back to the working
' sample.
#Region "Imports statements"
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VBStrings = Microsoft.VisualBasic.Strings
Imports System.Windows.Forms.Cursor
Imports System.Data.SqlClient
Imports LarcomAndYoung.Windows.Forms
Imports Sednterp_3.Database_module
#End Region

Friend Class frmSeq
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Length of the sequence line without its CRLF, which the caret handlers use to keep the caret
	''' out of the ruler.
	''' </summary>
	Private lastlen As Integer
    ''' <summary>
    ''' Ruler mark count, equal to the residue count integer-divided by 5, plus one; 10 residues
    ''' give 3 marks (5, 10, 15), and an empty sequence gives 1.
    ''' </summary>
    Private TotalSegs As Integer
    ''' <summary>
    ''' Concatenated non-blank codes from the grid's second column; a character is accepted only if
    ''' InStr finds it here.
    ''' </summary>
    Private LetterCodes As String
    Private mblnSettingButtons As Boolean
	
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        ESCFlag = True
        Me.Close()
    End Sub

    Private Sub cmdCopy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCopy.Click
        '==================================================================================
        My.Computer.Clipboard.Clear()
        ' InStr gives 1 when the sequence line is empty, so nothing is copied and the clipboard
        ' stays cleared.
        If InStr(txtSeq.Text, Chr(13)) > 1 Then
            My.Computer.Clipboard.SetText(Strings.Left(txtSeq.Text, InStr(txtSeq.Text, Chr(13)) - 1))
        End If
    End Sub

    Private Sub cmdCopyFrom_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCopyFrom.Click
        '==================================================================================
        Dim mystr As String = My.Computer.Clipboard.GetText()
        Dim AASeq As String = Nothing
        If mystr = "" Then
            MsgBox("Clipboard is empty!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, TheProgram)
            Exit Sub
        End If

        Dim xx As Integer
        Dim letr As String
        ' Each clipboard character is uppercased and kept only if it is a grid code, so digits,
        ' spaces and line breaks are dropped.
        For xx = 1 To Len(mystr)
            letr = UCase(Mid(mystr, xx, 1))
            If InStr(LetterCodes, letr) Then   'we've got a valid amino acid code:
                AASeq += letr
            End If
        Next xx
        ' For example, 12 kept letters give 12 \ 5 + 1 = 3 marks.
        TotalSegs = Len(AASeq) \ 5 + 1
        txtSeq.Text = AASeq + vbCrLf
        CreateRuler()
        txtSeq.Focus()

    End Sub

    Private Sub cmdHighlight_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        '==================================================================================
        If txtSeq.SelectedText = "" Then Exit Sub

        My.Computer.Clipboard.Clear()
        My.Computer.Clipboard.SetText(Trim(txtSeq.SelectedText))
    End Sub

    Private Sub cmdOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOk.Click
        '==========================================================================================
        WorkingSample.Polypeptide.Sequence = Strings.Left(txtSeq.Text, Math.Max(InStr(txtSeq.Text, Chr(13)) - 1, 0))
        Me.Close()
    End Sub

    Private Sub CreateRuler()
        '===============================================================
        Dim i As Short
        If Me.Visible Then txtSeq.Visible = False
        Dim SelSt As Short = txtSeq.SelectionStart
        ' Keeps everything up to and including the first LF, which drops the old ruler; with no LF
        ' the box is emptied.
        txtSeq.Text = Strings.Left(txtSeq.Text, InStr(txtSeq.Text, Chr(10)))
        lastlen = Len(txtSeq.Text) - 2
        For i = 1 To TotalSegs
            ' Each label is padded so every cell is five characters wide, putting each bar under
            ' the 5th, 10th and so on residue in a fixed-width font: i = 1 gives "   5|", i = 20
            ' gives " 100|", and i = 200 gives "1000|".
            If i > 199 Then
                txtSeq.Text += Strings.Format(5 * i, "####") + "|"
            ElseIf i > 19 Then
                txtSeq.Text += " " + Strings.Format(5 * i, "###") + "|"
            ElseIf i > 1 Then
                txtSeq.Text += "  " + Strings.Format(5 * i, "##") + "|"
            Else
                txtSeq.Text += "   " + Strings.Format(5 * i, "#") + "|"
            End If
        Next i

        If Me.Visible Then
            txtSeq.Visible = True
            txtSeq.SelectionStart = SelSt
            txtSeq.Focus()
        End If
    End Sub

    Private Sub frmSeq_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        '==========================================
        Dim i As Integer

        For i = 0 To frmMain.grdAmino.Rows.Count - 1
            If Trim(frmMain.grdAmino.Rows(i).Cells(1).FormattedValue) <> "" Then
                LetterCodes &= frmMain.grdAmino.Rows(i).Cells(1).FormattedValue
            End If
        Next i

        ' While this flag is set, TextChanged ignores the initial fill.
        mblnSettingButtons = True
        If WorkingSample.Polypeptide.SequenceLoaded Then
            txtSeq.Text = Trim(WorkingSample.Polypeptide.Sequence) + vbCrLf
        Else
            txtSeq.Text = vbCrLf
        End If
        mblnSettingButtons = False
        TotalSegs = (InStr(txtSeq.Text, Chr(13)) - 1) \ 5 + 1

        SetFormSize(Me, ReSize1)
        CreateRuler()
    End Sub

    Private Sub frmSeq_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
        ' Closing is vetoed only when the reported reason is None.
        If UnloadMode = System.Windows.Forms.CloseReason.None Then Cancel = True
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub txtSeq_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSeq.TextChanged
        If mblnSettingButtons Then Exit Sub
        ' Clearing the whole box (Ctrl+A, then BackSpace) takes the line end too. It is put back,
        ' and the ruler rebuilt, with the caret where it was.
        If InStr(txtSeq.Text, Chr(10)) = 0 Then
            Dim SelSt As Integer = txtSeq.SelectionStart
            ' Zeroing the count makes the nested TextChanged, raised by appending the CRLF, see a
            ' changed count and rebuild the ruler.
            TotalSegs = 0
            txtSeq.Text &= vbCrLf
            txtSeq.SelectionStart = SelSt
            Exit Sub
        End If

        ' The LF position minus 2 is the first line's length; "ACDE" plus CRLF puts the LF at 6,
        ' giving 4.
        lastlen = InStr(txtSeq.Text, Chr(10)) - 2
        ' The ruler is rebuilt only when the mark count changes, for example from 2 to 3 when
        ' growing from 9 to 10 residues; CreateRuler's own text change then finds the counts equal
        ' and stops.
        If Me.Visible And Not ((InStr(txtSeq.Text, Chr(13)) - 1) \ 5 + 1) = TotalSegs Then
            TotalSegs = (InStr(txtSeq.Text, Chr(13)) - 1) \ 5 + 1
            CreateRuler()
        End If
    End Sub


    Private Sub txtSeq_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSeq.Click
        'limits cursor to first row in txtSeq box:
        If txtSeq.SelectionStart > lastlen + 1 Then
            Call Beep()
            txtSeq.SelectionStart = lastlen
        End If
    End Sub

    Private Sub txtSeq_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtSeq.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        'limits cursor to first row in txtSeq box:
        If txtSeq.SelectionStart > lastlen + 1 Then
            Call Beep()
            txtSeq.SelectionStart = lastlen
        End If
        '=====  BE SURE TO PUT NO MSGBOX STATEMENTS OR CHARACTERS APT TO
        '       PSSS THROUGH HERE OR YOU WILL KILL TAB AND ENTER INPUT
    End Sub


    Private Sub txtSeq_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtSeq.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim TmpLetter As Char
        'accept only acceptable peptide sequencing characters

        Select Case KeyAscii

            ' Enter, Tab and Escape are swallowed, and focus moves to OK instead.
            Case 13, 9, 27
                KeyAscii = 0
                cmdOk.Focus()

            Case 8
                'let'em out of there -- VB allows backspace

                'Case Ascii of valid key, just let it go to txtSeq box:
            Case Else
                'Case of lowercase we'll convert to uppercase, & handle as above:
                TmpLetter = UCase(Chr(KeyAscii))
                ' A character not found in LetterCodes is cancelled with a beep, while an accepted
                ' lowercase letter becomes its uppercase form.
                If InStr(LetterCodes, TmpLetter) = 0 Then
                    KeyAscii = 0
                    Call Beep()
                Else
                    KeyAscii = Asc(TmpLetter)
                End If
        End Select

        ' KeyChar carries the uppercased letter into the box, and a zero code is marked handled so
        ' that nothing is inserted.
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub txtSeq_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtSeq.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        'limits cursor to first row in txtSeq box:
        If txtSeq.SelectionStart > lastlen + 1 Then
            ' Checking again after the key has acted catches caret moves that KeyDown saw only
            ' before they happened.
            Call Beep()
            txtSeq.SelectionStart = lastlen
        End If

    End Sub
End Class
