' A TextBox that holds a Double. When focus leaves, the typed text is parsed, divided by
' ScaleFactor if scaling is on, checked against the limits, and stored in dblValue. FormatValue
' writes the stored value back as text. Entering the box saves the current value so Escape can
' restore it. Tab or Enter moves focus to NextControl. ValueChanged is raised by the Value setter,
' and by Leave when the input differs from the stored value by more than the relative tolerance in
' SmallChange.
Option Explicit On

Public Class FloatBox
    Inherits TextBox
    Dim strFormatString As String = ""
    Dim dblValue As Double = 0
    Dim intSignificantFigures As Integer = 5
    Dim blnFormatRounded As Boolean
    Dim blnFormatWithString As Boolean
    Dim blnTestRange As Boolean = False
    Dim dblUpperLimit As Double = 1.0E+38
    Dim dblLowerLimit As Double = -1.0E+38
    Dim cntrNextControl As Control
    ''' <summary>
    ''' Relative tolerance used by Leave to ignore tiny edits. The SignificantFigures setter resets
    ''' it to 10 to the minus that count.
    ''' </summary>
    Dim SmallChange As Double = 0.000001
    Dim blnDoScaling As Boolean
    Dim dblScaleFactor As Double
    ''' <summary>
    ''' Captured on Enter so that Escape can put it back.
    ''' </summary>
    Dim dblOriginalValue As Double
    Public Event ValueChanged(ByVal newValue As Double)
    <System.ComponentModel.Description("If true then user input is divided by the ScaleFactor to create the control Value")>
    Public Property DoScaling As Boolean
        Get

            Return blnDoScaling
        End Get
        Set(ByVal value As Boolean)
            blnDoScaling = value
        End Set
    End Property
    <System.ComponentModel.Description("If DoScaling is true then the user input is divided by this ScaleFactor to create the control Value, and the control Value is multiplied by ScaleFactor to create the displayed text")>
    Public Property ScaleFactor As Double
        Get

            Return dblScaleFactor
        End Get
        Set(ByVal value As Double)
            dblScaleFactor = value
        End Set
    End Property
    <System.ComponentModel.Description("Designates control that gets focus after Tab or Enter key")>
    Public Property NextControl As Control
        Get
            Return cntrNextControl
        End Get
        Set(ByVal value As Control)
            cntrNextControl = value
        End Set
    End Property
    <System.ComponentModel.Description("Current value of this input (after scaling if enabled")>
    Public Property Value As Double
        Get
            Return dblValue
        End Get
        Set(ByVal newValue As Double)
            Dim blnChanged As Boolean

            ' Exact comparison. The text is reformatted before the event fires, so handlers
            ' already see the new Text.
            If newValue <> dblValue Then blnChanged = True
            dblValue = newValue
            FormatValue()

            If blnChanged Then
                RaiseEvent ValueChanged(newValue)

            End If
        End Set
    End Property
    <System.ComponentModel.Description("Format string used when FormatWithString is true")>
    Public Property FormatString As String
        Get
            Return strFormatString
        End Get
        Set(ByVal value As String)
            strFormatString = value
        End Set
    End Property
    <System.ComponentModel.Description("Minimum allowed value (after any scaling) if TestRange is true")>
    Public Property LowerLimit As Double
        Get
            Return dblLowerLimit
        End Get
        Set(ByVal value As Double)
            dblLowerLimit = value
        End Set
    End Property
    <System.ComponentModel.Description("Maximum allowed value (after any scaling) if TestRange is true")>
    Public Property UpperLimit As Double
        Get
            Return dblUpperLimit
        End Get
        Set(ByVal value As Double)
            dblUpperLimit = value
        End Set
    End Property
    <System.ComponentModel.Description("Limit range between UpperLimit and LowerLimit")>
    Public Property TestRange As Boolean
        Get
            Return blnTestRange
        End Get
        Set(ByVal value As Boolean)
            blnTestRange = value
        End Set
    End Property
    <System.ComponentModel.Description("Sets significant figures for displayed text if FormatRounded is true")>
    Public Property SignificantFigures As Integer
        Get
            Return intSignificantFigures
        End Get
        Set(ByVal value As Integer)
            ' Counts outside 1 to 7 are ignored without error. A count of 3 gives SmallChange
            ' 0.001.
            If value > 0 And value < 8 Then
                intSignificantFigures = value
                SmallChange = 10.0 ^ -intSignificantFigures
            End If
        End Set
    End Property
    <System.ComponentModel.Description("If true then displayed value will be rounded to the SignificantFigures setting")>
    Public Property FormatRounded As Boolean
        Get
            Return blnFormatRounded
        End Get
        Set(ByVal value As Boolean)

            blnFormatRounded = value
            ' Setting FormatWithString does not clear FormatRounded, so both can be true.
            ' FormatValue then rounds first and applies the format string after.
            If value Then

                blnFormatWithString = False
            End If
        End Set
    End Property
    Public Property FormatWithString As Boolean
        Get
            Return blnFormatWithString
        End Get
        Set(ByVal value As Boolean)
            blnFormatWithString = value
        End Set
    End Property

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
    End Sub

    Private Sub FloatBox_Enter(sender As Object, e As EventArgs) Handles Me.Enter
        NUMINPUT2.HighLightBox(sender)

        ' Stored straight from the field, before any typing, as the restore point for Escape.
        dblOriginalValue = dblValue

    End Sub
    Private Sub FloatBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        Dim conCurrentControl As Control = sender

        NUMINPUT2.Floatin(KeyAscii, Me)

        Select Case KeyAscii

            ' Keys.Tab and Keys.Enter equal 9 and 13, the tab and carriage-return character codes,
            ' so they match the typed character.
            Case Keys.Tab, Keys.Enter

                KeyAscii = 0

                ' Falls back to a simulated Tab when no NextControl is set or it cannot take
                ' focus.
                If cntrNextControl Is Nothing Then
                    SendKeys.SendWait(vbTab)
                ElseIf cntrNextControl.CanFocus Then
                    cntrNextControl.Focus()

                Else
                    SendKeys.SendWait(vbTab)

                End If

            Case Keys.Escape

                KeyAscii = 0
                ' Writes the field directly rather than going through Value, so Escape never
                ' raises ValueChanged.
                dblValue = dblOriginalValue
                Me.FormatValue()
                NUMINPUT2.HighLightBox(Me)


        End Select

        ' Marking the key handled keeps the base TextBox from inserting it.
        If KeyAscii = 0 Then
            e.Handled = True
        End If

    End Sub

    Private Sub FloatBox_Leave(ByVal sender As Object,
                     ByVal e As System.EventArgs) Handles Me.Leave
        Dim dblInputValue As Double


        NUMINPUT2.Unhighlight(sender)
        dblInputValue = NUMINPUT2.CvDbl(Text)


        ' Text is typed in display units. With ScaleFactor 1000, the text 2500 becomes 2.5.
        If blnDoScaling Then dblInputValue /= dblScaleFactor

        ' The limits apply to the scaled value. Answering Yes leaves dblValue as it was, and No
        ' clamps it to the limit. In both cases the text is redrawn, focus returns here, and
        ' ValueChanged is not raised.
        If blnTestRange Then
            If dblInputValue < LowerLimit Then
                Beep()
                If MsgBox("Input value below lower limit = " &
                  Format(dblLowerLimit) & "; revert to former value?",
                  MsgBoxStyle.Critical Or MsgBoxStyle.YesNo Or MsgBoxStyle.Question) =
                  vbYes Then
                Else
                    dblValue = dblLowerLimit
                End If
                Me.FormatValue()
                Me.Focus()

                Exit Sub
            ElseIf dblInputValue > UpperLimit Then
                Beep()
                If MsgBox("Input value above upper limit = " &
                    Format(dblUpperLimit) & "; revert to former value?",
                   MsgBoxStyle.Critical Or MsgBoxStyle.YesNo Or MsgBoxStyle.Question) =
                  vbYes Then
                Else
                    dblValue = dblUpperLimit
                End If
                Me.FormatValue()
                Me.Focus()

                Exit Sub
            End If


        End If
        ' The change is measured relative to the stored value. With 100 stored, typing 100.00005
        ' gives 5E-07, below the default 1E-06, so it is ignored. With 0 stored, a nonzero input
        ' gives Infinity and is accepted, while zero gives NaN and the test is false.
        If Math.Abs((dblInputValue - dblValue) / dblValue) > SmallChange Then

            dblValue = dblInputValue

            RaiseEvent ValueChanged(dblInputValue)
        Else

        End If

        ' Reformatting always runs, so an ignored small edit is replaced by the stored value's
        ' text.
        FormatValue()
    End Sub
    Private Sub FormatValue()
        Dim dblDisplayValue As Double


        If blnDoScaling Then
            dblDisplayValue = dblValue * ScaleFactor
        Else
            dblDisplayValue = dblValue
        End If

        If blnFormatRounded Then
            dblDisplayValue = RoundPlaces(dblDisplayValue, intSignificantFigures)
        End If
        ' An empty format string falls back to plain Format even when FormatWithString is set.
        If blnFormatWithString And Len(strFormatString) > 0 Then

            Text = Format(dblDisplayValue, strFormatString)
        Else
            Text = Format(dblDisplayValue)

        End If
    End Sub

    ''' <summary>
    ''' Rounds to significant figures by scaling the number to an integer of that many digits. For x
    ''' = 1234.567 and Places = 3, Sdec is 10, slng is 123, and the result is 1230.
    ''' </summary>
    Private Function RoundPlaces(ByRef x As Double, ByRef Places As Integer) As Double

        Try

            If x <> 0 Then

                Dim slng As Long
                Dim Sdec As Decimal

                'Save scaling factor
                Sdec = CDec(10 ^ (Int(Math.Log10(Math.Abs(x))) - Places + 1))
                'Remove scaling
                slng = CLng(x / Sdec)
                'Rescale number
                Return CDbl(slng * Sdec)
            Else
                Return 0
            End If

        Catch ex As Exception

            ' Any conversion overflow in CDec or CLng leaves the value unrounded.
            Return x

        End Try

    End Function
End Class
