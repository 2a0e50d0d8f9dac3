' Stand-in for kernel32's GetPrivateProfileString and GetPrivateProfileInt, which Mono can't load.
' It reads the ini file itself: "[section]" lines open a section, "key=value" lines in it give the
' values, names match without regard to case, and strings end at their first null character as
' the Windows calls treat them. The returned string is passed ByRef, where the Declare's ByVal
' String let Windows write into the caller's buffer.
Module Kernel32

    Private Function ReadProfileValue(section As String, key As String, fileName As String) As String
        Dim inSection As Boolean = False
        If Not IO.File.Exists(fileName) Then Return Nothing
        For Each line As String In IO.File.ReadAllLines(fileName)
            line = line.Trim()
            If line.StartsWith("[") AndAlso line.EndsWith("]") Then
                inSection = String.Equals(line.Substring(1, line.Length - 2).Trim(), CString(section), StringComparison.OrdinalIgnoreCase)
            ElseIf inSection AndAlso line.Contains("=") Then
                Dim parts() As String = line.Split({"="c}, 2)
                If String.Equals(parts(0).Trim(), CString(key), StringComparison.OrdinalIgnoreCase) Then Return parts(1).Trim()
            End If
        Next
        Return Nothing
    End Function

    ' The part of a string before its first null character.
    Private Function CString(value As String) As String
        If value Is Nothing Then Return ""
        Dim nullAt As Integer = value.IndexOf(ControlChars.NullChar)
        Return If(nullAt < 0, value, value.Substring(0, nullAt))
    End Function

    Public Function GetPrivateProfileInt(ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal nDefault As Long, ByVal lpFileName As String) As Long
        Dim value As String = ReadProfileValue(lpApplicationName, lpKeyName, lpFileName)
        If value Is Nothing Then Return nDefault
        Return CLng(Fix(Val(value)))
    End Function

    ' Puts the value, or the default when the key is missing, cut to nSize - 1 characters and
    ' ended by a null character, in lpReturnedString, and returns the number of characters.
    Public Function GetPrivateProfileString(ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByRef lpReturnedString As String, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
        Dim value As String = If(ReadProfileValue(lpApplicationName, lpKeyName, lpFileName), CString(lpDefault).TrimEnd())
        If value.Length > nSize - 1 Then value = value.Substring(0, Math.Max(nSize - 1, 0))
        lpReturnedString = value & ControlChars.NullChar
        Return value.Length
    End Function

End Module
