' Stand-in for gdi32's CopyEnhMetaFile and DeleteEnhMetaFile, which libgdiplus (Mono's gdi32) lacks,
' and for user32's OpenClipboard, EmptyClipboard, SetClipboardData and CloseClipboard, which Mono
' can't load: the charts' "copy as metafile" calls them. A metafile handle here is libgdiplus's own
' (Metafile.GetHenhmetafile), and a copy is a new Metafile made from it. As on Windows, the clipboard
' (System.Windows.Forms.Clipboard) holds an enhanced metafile as its handle, and the copy belongs to
' the clipboard until it is emptied.
Imports System.Drawing.Imaging

Module Gdi32
    Private Const CF_ENHMETAFILE As Integer = 14
    Private ReadOnly Copies As New Dictionary(Of IntPtr, Metafile)
    Private OnClipboard As Metafile

    Public Function CopyEnhMetaFile(ByVal hMF As IntPtr, ByVal lpFileName As String) As IntPtr
        Dim copy As New Metafile(hMF, False)
        Copies(copy.GetHenhmetafile()) = copy
        Return copy.GetHenhmetafile()
    End Function

    ' A handle that is not a copy belongs to its Metafile object, which frees it.
    Public Function DeleteEnhMetaFile(ByVal hDC As IntPtr) As IntPtr
        If Copies.ContainsKey(hDC) Then
            Copies(hDC).Dispose()
            Copies.Remove(hDC)
        End If
        Return New IntPtr(1)
    End Function

    Public Function OpenClipboard(ByVal hwnd As IntPtr) As IntPtr
        Return New IntPtr(1)
    End Function

    Public Function EmptyClipboard() As IntPtr
        Clipboard.Clear()
        If OnClipboard IsNot Nothing Then OnClipboard.Dispose()
        OnClipboard = Nothing
        Return New IntPtr(1)
    End Function

    ' Returns the handle, or zero for a format or handle it does not take.
    Public Function SetClipboardData(ByVal wFormat As IntPtr, ByVal hMem As IntPtr) As IntPtr
        If wFormat.ToInt32() <> CF_ENHMETAFILE OrElse Not Copies.ContainsKey(hMem) Then Return IntPtr.Zero
        OnClipboard = Copies(hMem)
        Copies.Remove(hMem)
        Clipboard.SetData(DataFormats.EnhancedMetafile, hMem)
        Return hMem
    End Function

    Public Function CloseClipboard() As IntPtr
        Return New IntPtr(1)
    End Function
End Module
