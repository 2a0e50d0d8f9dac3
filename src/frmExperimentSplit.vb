''' <summary>
''' Shown by the import for each old experiment that holds both a velocity and an equilibrium
''' result: the two become separate experiments, and the user names and dates each. The callers
''' fill the boxes before ShowDialog and read them back after it.
''' </summary>
Public Class frmExperimentSplit
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer
    Friend WithEvents txtOldName As System.Windows.Forms.TextBox
    Friend WithEvents txtNewVelExptName As System.Windows.Forms.TextBox
    Friend WithEvents txtNewEqExptName As System.Windows.Forms.TextBox
    Friend WithEvents VelExpDatePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents EqExpDatePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider

    ''' <summary>
    ''' Controls sit in 30-pixel rows: the five captions go at y = 15, 45, 75, 105 and 135 and the
    ''' fields at 12, 42, 72, 102 and 132. Caption i lines up with the i-th field only while both
    ''' lists keep the same order.
    ''' </summary>
    Public Sub New()
        components = New System.ComponentModel.Container()
        HelpProvider1 = New System.Windows.Forms.HelpProvider()
        ' The box is read-only because it shows the name the caller sets; only the two new names
        ' and dates are edited and read back.
        txtOldName = New System.Windows.Forms.TextBox With {.ReadOnly = True, .Location = New Point(170, 12), .Width = 300}
        txtNewVelExptName = New System.Windows.Forms.TextBox With {.Location = New Point(170, 42), .Width = 300}
        VelExpDatePicker = NewDatePicker(72)
        txtNewEqExptName = New System.Windows.Forms.TextBox With {.Location = New Point(170, 102), .Width = 300}
        EqExpDatePicker = NewDatePicker(132)
        ' Setting DialogResult lets a click close the form and makes ShowDialog return OK with no
        ' Click handler. There is no Cancel button, so closing from the title bar returns Cancel
        ' instead, which callers can test for.
        cmdOK = New System.Windows.Forms.Button With {.Text = "&OK", .Location = New Point(395, 166), .DialogResult = DialogResult.OK}
        Dim captions As String() = {"Old experiment:", "New velocity experiment:", "Velocity experiment date:", "New equilibrium experiment:", "Equilibrium experiment date:"}
        For i As Integer = 0 To captions.Length - 1
            Controls.Add(New System.Windows.Forms.Label With {.Text = captions(i), .Location = New Point(12, 15 + 30 * i), .AutoSize = True})
        Next
        Controls.AddRange(New Control() {txtOldName, txtNewVelExptName, VelExpDatePicker, txtNewEqExptName, EqExpDatePicker, cmdOK})
        AcceptButton = cmdOK
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New System.Drawing.Size(484, 200)
        Text = "Split an experiment into velocity and equilibrium experiments"
    End Sub

    ''' <summary>
    ''' The custom format shows and edits the time to the second as well as the date, so the Value
    ''' read back keeps both.
    ''' </summary>
    Private Shared Function NewDatePicker(top As Integer) As System.Windows.Forms.DateTimePicker
        Return New System.Windows.Forms.DateTimePicker With {.Format = DateTimePickerFormat.Custom, .CustomFormat = "yyyy-MM-dd HH:mm:ss", .Location = New Point(170, top), .Width = 300}
    End Function

    Protected Overrides Sub Dispose(disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub
End Class
