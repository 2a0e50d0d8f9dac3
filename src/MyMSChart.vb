' Adds a right-click menu to a chart control for printing, saving or copying the chart as PNG or
' enhanced metafile, and for copying the first series' points as text. It also shows formatted X,
' Y tooltips over data points and has an optional click-to-expand mode. In that mode each click on
' the chart flips between two states. The first click saves the chart's design bounds and fills
' the parent's client area with larger fonts. The next click restores the saved bounds and the
' small fonts. Clicks do nothing until ExpansionEnabled is set, and its setter also sets the
' matching cursor and tooltip.
Imports System.Runtime.InteropServices
Imports System.IO
Imports System.Drawing.Imaging
Imports System.Windows.Forms.DataVisualization.Charting

Public Class MyMSChart

    Public Declare Function CreateEnhMetaFile Lib "gdi32" Alias "CreateEnhMetaFileA" _
        (ByVal hdcRef As Long, ByVal lpFileName As Long, ByVal lpRect As Long, _
         ByVal lpDescription As Long) As Long

    Public Declare Function CloseEnhMetaFile Lib "gdi32" _
        (ByVal hDC As IntPtr) As IntPtr

    'Clipboard Operations Related APIs
    Public Declare Function GetClipboardData Lib "user32" (ByVal wFormat As Long) As IntPtr

    ''' <summary>
    ''' Applied with VB Format in the tooltip handler, so an X value of 3.14159 shows as "3.14".
    ''' </summary>
    Private strToolTipXFormat As String = "#0.00"
    ''' <summary>
    ''' Adds thousands separators, so a Y value of 12345.678 shows as "12,345.68".
    ''' </summary>
    Private strToolTipYFormat As String = "#,##0.00"
    Private blnExpansionEnabled As Boolean 'Added in version 2.2.18
    Private blnIsExpanded As Boolean ' This is defined so code executed when the graph size is increased can be withheld if pressing and immediately releasing the Esc key returns the app to its normal default size.
    ''' <summary>
    ''' The four design-bound fields are filled only by the expand branch before blnIsExpanded
    ''' becomes True, so the restore branch always reads values captured from an earlier expansion.
    ''' </summary>
    Private intDesignHeight As Integer ' version 2.2.18
    Private intDesignWidth As Integer ' version 2.2.18
    Private intDesignLeft As Integer ' version 2.2.18
    Private intDesignTop As Integer ' version 2.2.18
    ''' <summary>
    ''' These cursors are swapped on each toggle to show what the next click will do: ZoomIn while
    ''' normal, ZoomOut while expanded.
    ''' </summary>
    Private ZoomIn As System.Windows.Forms.Cursor
    Private ZoomOut As System.Windows.Forms.Cursor


    ''' <summary>
    ''' The flag is True while fonts change and while the first of the two dimensions is set: Height
    ''' when restoring, Width when expanding. It is cleared before the other dimension changes.
    ''' </summary>
    Public IsSettingChartSize As Boolean ' added in version 2.2.48 this was made public at that time - just made it public instead of using a private property - short cut to save time

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        Me.ContextMenuStrip = Me.ChartContextMenu ' Set the context menu for the new pane
        ' Each cursor is built from embedded resource bytes wrapped in a memory stream.
        Using icon_stream = New IO.MemoryStream(My.Resources.ZoomIn)
            ZoomIn = New System.Windows.Forms.Cursor(icon_stream)
        End Using
        Using icon_stream = New IO.MemoryStream(My.Resources.ZoomOut)
            ZoomOut = New System.Windows.Forms.Cursor(icon_stream)
        End Using
    End Sub

    Private Sub mnuPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrint.Click
        ' PageSetup opens the page setup dialog first, then Print(True) shows the print dialog
        ' before printing.
        Dim printManager As PrintingManager = Printing
        printManager.PageSetup()
        printManager.Print(True)
    End Sub

    Private Sub mnuCopyPNG_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCopyPNG.Click
        Dim Stream As New MemoryStream
        SaveImage(Stream, System.Drawing.Imaging.ImageFormat.Png)
        ' The stream must be rewound after rendering, or the Bitmap constructor would start
        ' reading at the end of the PNG data.
        Stream.Seek(0, SeekOrigin.Begin)
        Dim Bmp As New Bitmap(Stream)
        System.Windows.Forms.Clipboard.SetDataObject(Bmp) ' tried setting to .Data but failed
    End Sub

    Private Sub mnuSavePNG_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSavePNG.Click
        SaveFileDialog1.Filter = "PNG files (*.png)|*.png|all files (*.*)|*.*"
        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The ChartImageFormat argument fixes the output as PNG, whatever extension the user
            ' types.
            SaveImage(SaveFileDialog1.FileName, System.Windows.Forms.DataVisualization.Charting.ChartImageFormat.Png)
        End If
    End Sub

    Private Sub mnuSaveMetafile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSaveMetafile.Click
        SaveFileDialog1.Filter = "Enhanced metafiles (*.emf)|*.emf|all files (*.*)|*.*"
        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The output is written as EMF whatever filter or extension the user picks.
            SaveImage(SaveFileDialog1.FileName, System.Windows.Forms.DataVisualization.Charting.ChartImageFormat.Emf)
        End If
    End Sub

    Private Sub mnuCopyMetafile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCopyMetafile.Click
        Dim hRes As IntPtr
        Dim EhmfHandle As IntPtr
        Dim CopyHandle As IntPtr

        Dim enhMetafile As Stream = New System.IO.MemoryStream

        ' The chart is rendered as EMF into memory and rewound so the Metafile can parse it from
        ' the start.
        Me.SaveImage(enhMetafile, ImageFormat.Emf)

        enhMetafile.Seek(0, SeekOrigin.Begin)
        Dim metafile1 As Metafile = New Metafile(enhMetafile)

        ' GetHenhmetafile hands out the GDI handle. The code makes a copy of it, because after
        ' SetClipboardData the clipboard owns the copy and the program may no longer free it.
        EhmfHandle = metafile1.GetHenhmetafile
        CopyHandle = CopyEnhMetaFile(EhmfHandle, Nothing)

        ' The clipboard is opened against the main form's window and emptied so this program owns
        ' it before the handle is placed.
        hRes = OpenClipboard(frmMain.Handle)
        hRes = EmptyClipboard()
        hRes = SetClipboardData(14, CopyHandle)
        hRes = CloseClipboard()

        ' Only the original handle is freed here; the copy now belongs to the clipboard.
        hRes = DeleteEnhMetaFile(EhmfHandle)
        metafile1.Dispose()
        enhMetafile.Dispose()
    End Sub

    Private Sub mnuCopyData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCopyData.Click
        Dim spiData As Integer
        Dim strClipboardText As String = ""
        ' Only series 0 and the first Y value of each point are copied. A point at X 1.5, Y 20
        ' becomes "1.5", tab, "20", CRLF, formatted with the current culture's ToString.
        For spiData = 0 To Me.Series(0).Points.Count - 1
            strClipboardText &= Me.Series(0).Points(spiData).XValue.ToString & vbTab & Me.Series(0).Points(spiData).YValues(0).ToString & vbCrLf
        Next
        Clipboard.Clear()
        Clipboard.SetText(strClipboardText)
    End Sub

    Private Sub MyMSChart_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Click ' This event handler added in version 2.2.18 to expand the size of a MSChart
        If blnExpansionEnabled Then
            Me.IsSettingChartSize = True
            ' The restore branch brings back 7-point label limits and 6.75-point Arial titles,
            ' mirroring the 11-point settings of the expand branch.
            If blnIsExpanded Then ' Graph was previously expanded so put it back to its default size
                Dim i1 As Integer
                Me.ChartAreas(0).AxisX.LabelAutoFitMaxFontSize = 7
                Me.ChartAreas(0).AxisY.LabelAutoFitMaxFontSize = 7
                Me.ChartAreas(0).AxisX.TitleFont = New Drawing.Font("Arial", 6.75, FontStyle.Regular)
                Me.ChartAreas(0).AxisY.TitleFont = Me.ChartAreas(0).AxisX.TitleFont
                ' Every chart title is given the same Font instance as the axis titles.
                For i1 = 0 To Me.Titles.Count - 1
                    Me.Titles(i1).Font = Me.ChartAreas(0).AxisX.TitleFont
                Next
                Me.Height = intDesignHeight
                Me.IsSettingChartSize = False
                Me.Width = intDesignWidth
                Me.Top = intDesignTop
                Me.Left = intDesignLeft
                blnIsExpanded = False
                Me.Cursor = Me.ZoomIn
                ToolTip1.SetToolTip(Me, "Click to expand graph size")
                Me.Refresh()
                ' Make the form normal again
                Dim frmParent As Form = Me.FindForm
                frmParent.FormBorderStyle = FormBorderStyle.Sizable
                frmParent.ControlBox = True
            Else ' Expand the form
                Dim frmParent As Form = Me.FindForm
                ' While expanded, the form has a fixed border and no control box, so the user
                ' cannot resize it or use the title-bar buttons.
                frmParent.FormBorderStyle = FormBorderStyle.FixedDialog
                frmParent.ControlBox = False
                ' The current bounds are saved before any change so the restore branch can return
                ' to exactly this layout.
                intDesignHeight = Me.Height
                intDesignLeft = Me.Left
                intDesignTop = Me.Top
                intDesignWidth = Me.Width
                Dim i1 As Integer
                Me.ChartAreas(0).AxisX.LabelAutoFitMaxFontSize = 11
                Me.ChartAreas(0).AxisY.LabelAutoFitMaxFontSize = 11
                Me.ChartAreas(0).AxisX.TitleFont = New Drawing.Font("Arial", 11, FontStyle.Regular)
                Me.ChartAreas(0).AxisY.TitleFont = Me.ChartAreas(0).AxisX.TitleFont
                For i1 = 0 To Me.Titles.Count - 1
                    Me.Titles(i1).Font = Me.ChartAreas(0).AxisX.TitleFont
                Next
                ' The chart fills the parent's client area from its top-left corner, and
                ' BringToFront draws it over sibling controls.
                Me.Width = Me.Parent.ClientSize.Width
                Me.IsSettingChartSize = False
                Me.Height = Me.Parent.ClientSize.Height
                Me.Top = 0
                Me.Left = 0
                blnIsExpanded = True
                Me.Cursor = Me.ZoomOut
                ToolTip1.SetToolTip(Me, "Click to return to normal graph size")
                Me.BringToFront()
                Me.Refresh()
            End If
        End If
    End Sub
    Public Property ExpansionEnabled() As Boolean
        Get
            Return blnExpansionEnabled
        End Get
        Set(ByVal blnValue As Boolean)
            blnExpansionEnabled = blnValue
            ' Turning the feature off while the chart is expanded leaves it expanded, because the
            ' click handler then ignores clicks.
            If blnValue Then
                Me.Cursor = Me.ZoomIn
                ToolTip1.SetToolTip(Me, "Click to expand graph size")
            Else
                Me.Cursor = Cursors.Default
                ToolTip1.SetToolTip(Me, "")
            End If
        End Set
    End Property
    Public Property ToolTipXFormatString() As String
        Get
            Return strToolTipXFormat
        End Get
        Set(ByVal strValue As String)
            strToolTipXFormat = strValue
        End Set
    End Property
    Public Property ToolTipYFormatString() As String
        Get
            Return strToolTipYFormat
        End Get
        Set(ByVal strValue As String)
            strToolTipYFormat = strValue
        End Set
    End Property


    Private Sub MyMSChart_GetToolTipText(sender As Object, e As ToolTipEventArgs) Handles Me.GetToolTipText
        ' Only data-point hits get text; for any other element e.Text is left as it was. A point
        ' at X 2.5, Y 1234.5 reads "2.50, 1,234.50" with the default formats.
        Select Case e.HitTestResult.ChartElementType
            Case ChartElementType.DataPoint
                ' A negative PointIndex means no single point was hit, so indexing Points is
                ' skipped.
                If e.HitTestResult.PointIndex >= 0 Then
                    e.Text = Format(e.HitTestResult.Series.Points(e.HitTestResult.PointIndex).XValue, strToolTipXFormat) & ", " & Format(e.HitTestResult.Series.Points(e.HitTestResult.PointIndex).YValues(0), strToolTipYFormat)
                End If
            Case Else

        End Select

    End Sub
End Class
