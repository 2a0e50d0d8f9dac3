' Helpers for dialogs: centring a form over frmMain with frmMain's icon, and rejecting strings
' that contain invalid path characters.
Imports System.IO.Path

Module Miscellaneous
    Friend Sub CenterForm(ByVal frm As Form)
        With frm
            ' The dialog is offset by half the size difference, e.g. a 400-wide form over an
            ' 800-wide frmMain at Left 100 lands at 300.
            .Left = frmMain.Left + 0.5 * (frmMain.Width - .Width)
            .Top = frmMain.Top + 0.5 * (frmMain.Height - .Height)
            .Icon = frmMain.Icon
        End With
    End Sub

    Friend Function IsValidFileNameOrPath(ByVal name As String) As Boolean
        ' Determines if there are bad characters in the name.
        If name Is Nothing Then Return False

        For Each badChar As Char In GetInvalidPathChars()
            If InStr(name, badChar) > 0 Then Return False
        Next
        Return True
    End Function

End Module
