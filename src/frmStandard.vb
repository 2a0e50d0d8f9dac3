' Modal-style dialog that closes on OK or Cancel, with Cancel also setting
' Globals_Renamed.ESCFlag. On load it takes frmMain's icon, sizes itself through SetFormSize with
' ReSize1 and centres over frmMain. A close whose reason is None is refused and sets the flag too,
' and the caption is blanked once closed.
Partial Friend Class frmStandard
    Inherits System.Windows.Forms.Form
    Private Sub CancelButton_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CancelButton_Renamed.Click
        Globals_Renamed.ESCFlag = True
        Me.Close()
    End Sub

    Private Sub cmdOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        Me.Close()
    End Sub

    Private Sub frmstandard_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Me.Icon = frmMain.Icon
        SetFormSize(Me, Me.ReSize1)
        CenterForm(Me)
    End Sub

    Private Sub frmstandard_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Cancel starts from the incoming value, so a veto already set on the event is kept unless
        ' this handler adds its own.
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
        If UnloadMode = CloseReason.None Then
            Cancel = True
            Globals_Renamed.ESCFlag = True
        End If
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub frmstandard_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Me.Text = ""
    End Sub
End Class
