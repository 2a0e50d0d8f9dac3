''' <summary>
''' A CheckBox shown as a button whose background turns powder blue when checked and returns to the
''' system control color when cleared; with AutoCheck off, clicks never toggle it.
''' </summary>
Public Class MyToggleButton
    Inherits CheckBox

    Public Sub New()
        MyBase.New()

        Me.Appearance = Windows.Forms.Appearance.Button
        Me.FlatStyle = Windows.Forms.FlatStyle.Standard
        Me.TextAlign = ContentAlignment.MiddleCenter
        AutoCheck = False

    End Sub

    Protected Overrides Sub OnCheckStateChanged(ByVal e As System.EventArgs)
        MyBase.OnCheckStateChanged(e)

        If Me.Checked Then
            Me.BackColor = Color.PowderBlue
        Else
            Me.BackColor = System.Drawing.SystemColors.Control
        End If
    End Sub
End Class
