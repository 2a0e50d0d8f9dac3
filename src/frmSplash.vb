''' <summary>
''' The start-up splash and About box: the program's name, version and date. Timer1 closes the
''' start-up splash after a short time, Timer2 hides it when the main window is minimised, and as
''' the About box it closes on a click.
''' </summary>
Public Class frmSplash
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents lblProgram As System.Windows.Forms.Label
    Friend WithEvents lblVersion As System.Windows.Forms.Label

    Public Sub New()
        components = New System.ComponentModel.Container()
        ' Timer1 ticks after 1.5 s and Timer2 after 0.1 s once enabled. Neither is enabled here,
        ' and Enabled is False by default, so nothing closes or hides the form until a caller
        ' starts them.
        Timer1 = New System.Windows.Forms.Timer(components) With {.Interval = 1500}
        Timer2 = New System.Windows.Forms.Timer(components) With {.Interval = 100}
        lblProgram = New System.Windows.Forms.Label With {.Dock = DockStyle.Top, .Height = 60, .TextAlign = ContentAlignment.MiddleCenter,
            .Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Bold)}
        lblVersion = New System.Windows.Forms.Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter}
        Controls.Add(lblVersion)
        ' Docked controls are laid out from the last one added backwards. lblProgram, added last,
        ' therefore takes the top 60 pixels and lblVersion fills what is left.
        Controls.Add(lblProgram)
        FormBorderStyle = FormBorderStyle.FixedDialog
        ControlBox = False
        ShowInTaskbar = False
        StartPosition = FormStartPosition.CenterScreen
        ClientSize = New System.Drawing.Size(320, 140)
    End Sub

    Private Sub frmSplash_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Text = TheProgram
        lblProgram.Text = TheProgram
        lblVersion.Text = "Version " & TheProgramVersion & vbNewLine & TheProgramDate
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Stopping the timer first keeps a further tick from calling Close again.
        Timer1.Enabled = False
        Close()
    End Sub

    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick
        ' The form is hidden rather than closed, so the same form can be shown again.
        Timer2.Enabled = False
        Hide()
    End Sub

    ''' <summary>
    ''' The two labels fill the whole client area, so their clicks are handled as well; a click on
    ''' the bare form would seldom arrive.
    ''' </summary>
    Private Sub frmSplash_Click(sender As Object, e As EventArgs) Handles Me.Click, lblProgram.Click, lblVersion.Click
        Close()
    End Sub

    Protected Overrides Sub Dispose(disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub
End Class
