Imports LarcomAndYoung.Windows.Forms

''' <summary>
''' Keystroke filters: each gets the key code ByRef and rejects the key by setting it to 0.
''' </summary>
Module NUMINPUT2

    Public DecimalMarker As Short

    ''' <summary>
    ''' 0 right after HighLightBox or Unhighlight, -1 after any key; it marks the first keystroke on
    ''' a fresh highlight.
    ''' </summary>
    Dim first As Short

    Public HighLightColor As Integer = &HFF0000

    ''' <summary>
    ''' Late-bound argument: a control that is not a TextBox is ignored, and errors are suppressed.
    ''' </summary>
    Sub HighLightBox(ByVal tb)

        On Error Resume Next

        If TypeOf tb Is TextBox Then

            Dim tLen As Integer = Len(tb.Text)
            tb.SelectionStart = 0
            tb.SelectionLength = tLen
            first = 0
        End If

    End Sub


    ''' <summary>
    ''' Text that is not numeric, empty text included, gives 0, the same as "0".
    ''' </summary>
    Function CvDbl(ByRef T As String) As Double
        'take text box, change to double if numeric, else set to 0

        If IsNumeric(T) Then
            CvDbl = CDbl(T)
        Else
            CvDbl = 0
        End If

    End Function


    ''' <summary>
    ''' Deletes every occurrence, searching again from the start after each removal; "1,234,567"
    ''' with "," gives "1234567".
    ''' </summary>
    Sub DelSubString(ByRef in1 As String, ByRef del As String)

        'search for sub string del in string in$ and delete all occurrences

        Dim nspt1 As Integer
        Dim nspt2 As Integer

        nspt1 = InStr(in1, del)
        nspt2 = Len(del)
        Do While nspt1 <> 0
            in1 = Left(in1, nspt1 - 1) + Right(in1, Len(in1) - nspt1 - nspt2 + 1)
            nspt1 = InStr(in1, del)
        Loop

    End Sub

    ''' <summary>
    ''' 1-based position of the first E, or else of the first D, in either case; 0 when there is
    ''' neither.
    ''' </summary>
    Function FindE(ByVal t As String) As Integer

        Dim temp2 As String, pos As Integer

        temp2 = UCase(t)
        pos = InStr(temp2, "E")   'also OK if user formatting 1D-1, I guess
        If pos = 0 Then
            pos = InStr(temp2, "D")
        End If
        FindE = pos

    End Function

    ''' <summary>
    ''' Example of accepted input: "-1.5E-3". A sign may start the number or follow E/D directly;
    ''' only one exponent marker and one decimal point are allowed.
    ''' </summary>
    Sub Floatin(ByRef key As Short, ByVal tb As TextBox)

        'FLOATIN changes string to right form for allowing
        'input of floating point numbers FROM THE KEYBOARD
        '+ or - sign at start of input
        'E or D allowed in proper (second) position
        'and lets user input numbers in 1D-1 f format, as well as 1E-1


        Dim curpos As Integer
        Dim ePos As Integer
        Dim temp2 As String

        ' The decimal marker is found on first use and then reused.
        If DecimalMarker = 0 Then
            TestDecimalMarker()
        End If


        temp2 = tb.Text

        curpos = tb.SelectionStart

        ePos = FindE(tb.Text)

        ' On the first key after the box was highlighted from the start, the contents are
        ' replaced, except for the clipboard, tab, enter and escape keys.
        If first = 0 And tb.SelectionLength > 0 And tb.SelectionStart = 0 Then
            Select Case key
                Case 3, 9, 13, 22, 24, 27 ' ctrl-c, tab, cr, ctrl-v, ctrl-X, esc
                Case Else   'overwrite highlighted text
                    tb.Text = ""
                    temp2 = ""
                    curpos = 0
            End Select
        End If
        first = -1

        Select Case key
            Case 48 To 57   'these are numbers
                ' No digit may go in front of a leading sign.
                If curpos = 0 And (Mid(temp2, 1, 1) = "+" Or Mid(temp2, 1, 1) = "-") Then
                    Call Beep()
                    key = 0 'disables key stroke
                End If

            Case 3, 8, 9, 13, 22, 24, 27    '' ctrl-c, del, bksp, tab, cr, ctrl-v, ctrl-X, esc
                key = key

            Case 45     ' -
                ' curpos is the 0-based caret and ePos the 1-based position of E. curpos = ePos
                ' means the caret is right after E, e.g. "1E5" gives ePos 2 with the caret at
                ' index 2.
                If curpos > 0 Then
                    If ePos = 0 Then
                        key = 0
                    ElseIf curpos <> ePos Or Mid(temp2, ePos + 1, 1) = "+" Or Mid(temp2, ePos + 1, 1) = "-" Then
                        key = 0
                    End If
                ElseIf Mid(temp2, 1, 1) = "+" Or Mid(temp2, 1, 1) = "-" Then
                    key = 0
                End If

            Case 43     ' +
                If curpos > 0 Then
                    If ePos = 0 Then
                        key = 0
                    ElseIf curpos <> ePos Or Mid(temp2, ePos + 1, 1) = "-" Or Mid(temp2, ePos + 1, 1) = "+" Then
                        key = 0
                    End If
                ElseIf Mid(temp2, 1, 1) = "-" Or Mid(temp2, 1, 1) = "+" Then
                    key = 0
                End If

            ' Lower-case e or d becomes upper case. In an empty box "1.0" is inserted first, so
            ' typing E gives "1.0E".
            Case 101, 100, 68, 69     ' e, d, D, or E (use CVD, CVS, etc. to convert when numeric expected
                If ePos <> 0 Then
                    key = 0 'not if the E or D has already been specified
                ElseIf curpos = Len(temp2) Then
                    'single digit numbers allowed to be typed and entered
                    key = Asc(UCase(Chr(key)))
                    If temp2 = "" Then
                        tb.Text = "1.0"   'insert number in 1D-1 fformat
                        tb.SelectionStart = 3
                    End If
                Else
                    key = 0
                End If


            Case DecimalMarker      '   decimal point
                If InStr(temp2, Chr(DecimalMarker)) <> 0 Then
                    key = 0    '   only one decimal point allowed
                ElseIf (curpos >= ePos) And (ePos <> 0) Then
                    key = 0   '   decimal not allowed in exponent
                ElseIf temp2 = "" Then
                    ' A leading zero is supplied: "." gives "0.", and "-" then "." gives "-0.".
                    tb.Text = "0"   'insert a zero if this is first char typed
                    tb.SelectionStart = 1
                ElseIf (Mid(temp2, 1, 1) = "-" Or Mid(temp2, 1, 1) = "+") And curpos = 1 Then
                    tb.Text = Mid(temp2, 1, 1) & "0"
                    tb.SelectionStart = 2
                End If

            Case Else
                ' Letters other than E/D, spaces and any other characters are rejected.
                key = 0    '   all other characters

        End Select

    End Sub

    Sub IntegerIn(ByRef key As Short, ByVal tb As TextBox)

        'INTEGERIN changes string to right form for allowing
        'input of integers FROM THE KEYBOARD
        '+ or - sign at start of input


        Dim curpos As Integer
        Dim temp2 As String

        temp2 = tb.Text
        curpos = tb.SelectionStart

        If first = 0 And tb.SelectionLength > 0 And tb.SelectionStart = 0 Then
            If key <> 8 And key <> 13 And key <> 9 And key <> 27 Then   'overwrite highlighted text
                tb.Text = ""
                temp2 = ""
            End If
        End If

        first = -1
        Select Case key
            Case 48 To 57
                If curpos = 0 And (Mid(temp2, 1, 1) = "+" Or Mid(temp2, 1, 1) = "-") Then
                    Call Beep()
                    key = 0 'disables key stroke
                End If

            Case 8, 9, 13, 27    ''  bksp etc
                Exit Sub

            Case Asc("-"), Asc("+")
                ' A sign is taken only at the start of the box, or over a selection, and only when
                ' no sign is there yet.
                If tb.SelectionLength = 0 And tb.SelectionStart > 0 Then
                    key = 0
                ElseIf Mid(tb.Text, 1, 1) = "-" Or Mid(tb.Text, 1, 1) = "+" Then
                    key = 0
                End If

            Case Else
                key = 0

        End Select

    End Sub


    ''' <summary>
    ''' Removes thousands separators, spaces and percent signs: "12,345 %" gives "12345". The
    ''' argument itself is changed because it is ByRef.
    ''' </summary>
    Function StripForm(ByRef f As String) As String

        'this code removes extraneous characters from formatted number

        DelSubString(f, ",")
        DelSubString(f, " ")
        DelSubString(f, "%")
        StripForm = f
    End Function

    Sub TestDecimalMarker()

        'Tests whether comma or decimal is used for decimal point in current locality

        If CDbl("123,45") = 123.45 Then
            DecimalMarker = Asc(",")
        Else
            DecimalMarker = Asc(".")
        End If

    End Sub

    Sub TextLimit(ByRef key As Short, ByRef maxchars As Short, ByVal tb As TextBox)

        'stops address typer or other text entry when textbox is full (first line only??)


        On Error GoTo textlimiterror

        ' Once the box holds maxchars characters, only backspace, tab, escape and enter pass;
        ' errors are swallowed.
        If Len(tb.Text) >= maxchars And Not (key = 8 Or key = 9 Or key = 27 Or key = 13) Then
            Call Beep()
            Dim mb As Short
            mb = MsgBox("Text area is full", MsgBoxStyle.Exclamation)
            key = 0      'disables key stroke
        End If
        Exit Sub
textlimiterror:
    End Sub


    Sub Unhighlight(ByRef cntrl As TextBox)

        cntrl.SelectionLength = 0
        first = 0

    End Sub


    ''' <summary>
    ''' Digits only, no sign. A rejected key comes back as Chr(0).
    ''' </summary>
    Sub WholeNumIn(ByRef keychar As Char, ByVal contr As TextBox)

        'WHOLENUMIN changes string to right form for allowing
        'input of integers FROM THE KEYBOARD
        'DOESN'T ALLOW - sign, scans current control for negative sign, then disables keyboard input

        Dim temp2 As String
        Dim Key As Int32
        Key = Asc(keychar)

        temp2 = contr.Text
        If first = 0 And contr.SelectionLength > 0 And contr.SelectionStart = 0 Then
            If Key <> 8 And Key <> 13 And Key <> 9 And Key <> 27 Then      'overwrite highlighted text
                contr.Text = ""
                temp2 = ""
            End If
        End If

        first = -1
        Select Case Key
            Case 48 To 57
            Case 8, 9, 27
            Case 13
                ' Enter is passed on as Tab so focus moves to the next control; the Enter key
                ' itself is kept.
                SendKeys.SendWait(vbTab)
            Case Else
                Key = 0

        End Select

        keychar = Chr(Key)

    End Sub

    ''' <summary>
    ''' Rounds to Places significant figures: 123456 with 3 gives NX = 10^(5-3+1) = 1000 and
    ''' CInt(123.456) = 123, so 123000. Zero is returned at once because Log10(0) is minus infinity.
    ''' </summary>
    Function Rounded(ByRef X As Double, ByRef Places As Short) As Double

        Dim NX As Double, Intpart As Double

        Try
            If X = 0 Then Return X
            NX = (10 ^ (Int(Math.Log10(Math.Abs(X))) - Places + 1)) '"Number-going-into-X"
            ' CInt rounds halves to even. A quotient beyond the Integer range overflows, and X
            ' comes back unrounded, e.g. 1.5 with 12 places.
            Intpart = CInt(X / NX)

            Rounded = Intpart * NX

        Catch ex As Exception
            Rounded = X
        End Try

    End Function

    ''' <summary>
    ''' Rounds to Places decimals: 3.14159 with 2 gives 314 / 100 = 3.14. If X*10^Places does not
    ''' fit an Integer, X comes back unchanged.
    ''' </summary>
    Public Function RoundedDecimals(ByRef X As Double, ByRef Places As Short) As Double

        Try

            Dim Multf As Double = 10 ^ Places
            Dim Intpart As Integer = X * Multf

            RoundedDecimals = Intpart / Multf
        Catch ex As Exception
            RoundedDecimals = X
        End Try

    End Function

    ''' <summary>
    ''' Scales the form by gintFormSize percent, e.g. 125 turns 800x600 into 1000x750. Maximized
    ''' forms are not scaled, and errors are ignored.
    ''' </summary>
    Friend Sub SetFormSize(ByRef frm As Form, ByRef resize As ReSize)

        ' form resize to input %-age of 100%
        On Error Resume Next

        resize.Enabled = True

        If frm.WindowState = FormWindowState.Maximized Then
            resize.Enabled = False
            resize.Enabled = True
        Else
            frm.Height *= (gintFormSize / 100)
            frm.Width *= (gintFormSize / 100)
            If frm.StartPosition = FormStartPosition.CenterScreen Then
                resize.CenterForm()
            End If
        End If


    End Sub

End Module
