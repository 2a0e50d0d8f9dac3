' Stand-in for System.Windows.Forms.DataVisualization.Charting: Mono's copy throws
' NotImplementedException from Chart.BeginInit and from nearly every member the program uses, and
' no package registry serves a working one for net48. A chart library is a renderer, so this is a
' plain one: it keeps what the program gives it (chart areas, axes, series, titles, legends and
' annotations placed in axis units) and paints points, lines, titles and annotations simply with
' System.Drawing. Only the members the program uses are here.
Imports System.ComponentModel
Imports System.Collections.ObjectModel
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports System.IO

Namespace Global.System.Windows.Forms.DataVisualization.Charting

    Public Enum AxisEnabled
        Auto
        [True]
        [False]
    End Enum
    Public Enum ChartColorPalette
        None
        Bright
    End Enum
    Public Enum ChartDashStyle
        NotSet
        Dash
        Dot
        Solid
    End Enum
    Public Enum ChartImageFormat
        Png
        Bmp
        Jpeg
        Gif
        Tiff
        Emf
    End Enum
    Public Enum ChartValueType
        Auto
        [Double]
    End Enum
    Public Enum DateTimeIntervalType
        Auto
        Number
    End Enum
    Public Enum IntervalAutoMode
        FixedCount
        VariableCount
    End Enum
    <Flags>
    Public Enum LabelAutoFitStyles
        None = 0
        IncreaseFont = 1
        DecreaseFont = 2
        LabelsAngleStep30 = 4
        WordWrap = 8
    End Enum
    Public Enum MarkerStyle
        None
        Circle
        Cross
        Square
    End Enum
    Public Enum SeriesChartType
        Point
        Line
    End Enum
    Public Enum TickMarkStyle
        None
        OutsideArea
        InsideArea
    End Enum
    Public Enum ChartElementType
        [Nothing]
        DataPoint
    End Enum

    ''' <summary>What every named part of a chart shares: its name and the chart that holds it.</summary>
    Public Class ChartNamedElement
        Public Property Name As String = ""
        Friend Owner As Chart
        ''' <summary>
        ''' In this stub only collection changes, point changes and Title.Text call this. Setting
        ''' other properties, such as colours, axis limits or markers, shows only at the next paint,
        ''' whereas the library redraws on each property change.
        ''' </summary>
        Friend Sub Changed()
            If Owner IsNot Nothing Then Owner.Invalidate()
        End Sub
    End Class

    Public Class ChartNamedCollection(Of T As ChartNamedElement)
        Inherits Collection(Of T)
        Private ReadOnly mOwner As Chart
        Friend Sub New(owner As Chart)
            mOwner = owner
        End Sub
        Default Public Overloads ReadOnly Property Item(name As String) As T
            Get
                Dim found As T = FindByName(name)
                If found Is Nothing Then Throw New ArgumentException("No chart element named " & name)
                Return found
            End Get
        End Property
        Public Function FindByName(name As String) As T
            For Each element As T In Me
                If String.Equals(element.Name, name, StringComparison.Ordinal) Then Return element
            Next
            Return Nothing
        End Function
        ''' <summary>
        ''' Duplicate names are accepted here. In the library, adding an element whose name is
        ''' already in the collection throws ArgumentException.
        ''' </summary>
        Protected Overrides Sub InsertItem(index As Integer, element As T)
            element.Owner = mOwner
            MyBase.InsertItem(index, element)
            mOwner.Invalidate()
        End Sub
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            mOwner.Invalidate()
        End Sub
    End Class

    Public Class ElementPosition
        Public Property Auto As Boolean = True
        Public Property X As Single
        Public Property Y As Single
        Public Property Width As Single
        Public Property Height As Single
    End Class

    Public Class LabelStyle
        Public Property Enabled As Boolean = True
        Public Property Font As Font = New Font("Arial", 8)
    End Class
    Public Class Grid
        Public Property Enabled As Boolean = True
        Public Property LineDashStyle As ChartDashStyle = ChartDashStyle.Solid
    End Class
    Public Class TickMark
        Public Property TickMarkStyle As TickMarkStyle = TickMarkStyle.OutsideArea
    End Class

    Public Class Axis
        Private mMinimum As Double = Double.NaN
        Private mMaximum As Double = Double.NaN
        ' The scale worked out by the last RecalculateAxesScale or paint, used where no value is set.
        Friend AutoMinimum As Double = 0
        Friend AutoMaximum As Double = 1
        Friend AutoInterval As Double = 0.2
        Friend ReadOnly IsX As Boolean

        Friend Sub New(isX As Boolean)
            Me.IsX = isX
        End Sub

        ''' <summary>NaN means automatic; reading it then gives the scale last worked out.</summary>
        Public Property Minimum As Double
            Get
                Return If(Double.IsNaN(mMinimum), AutoMinimum, mMinimum)
            End Get
            Set(value As Double)
                mMinimum = value
            End Set
        End Property
        Public Property Maximum As Double
            Get
                Return If(Double.IsNaN(mMaximum), AutoMaximum, mMaximum)
            End Get
            Set(value As Double)
                mMaximum = value
            End Set
        End Property
        ''' <summary>0 means automatic.</summary>
        Public Property Interval As Double
        Public Property Title As String = ""
        Public Property TitleFont As Font = New Font("Arial", 8)
        Public Property Enabled As AxisEnabled = AxisEnabled.Auto
        Public Property IntervalAutoMode As IntervalAutoMode
        Public Property IntervalType As DateTimeIntervalType
        Public Property IsStartedFromZero As Boolean = True
        Public Property LabelAutoFitMaxFontSize As Integer = 10
        Public Property LabelAutoFitMinFontSize As Integer = 6
        Public Property LabelAutoFitStyle As LabelAutoFitStyles
        Public Property LabelStyle As New LabelStyle
        Public Property MajorGrid As New Grid
        Public Property MajorTickMark As New TickMark

        Friend ReadOnly Property ShownInterval As Double
            Get
                Return If(Interval > 0, Interval, AutoInterval)
            End Get
        End Property

        ''' <summary>Works out a rounded scale that holds the data from lo to hi.</summary>
        Friend Sub Fit(lo As Double, hi As Double)
            If Double.IsInfinity(lo) OrElse Double.IsInfinity(hi) Then lo = 0 : hi = 1
            If IsStartedFromZero Then
                If lo > 0 Then lo = 0
                If hi < 0 Then hi = 0
            End If
            If Not Double.IsNaN(mMinimum) Then lo = mMinimum
            If Not Double.IsNaN(mMaximum) Then hi = mMaximum
            If hi <= lo Then hi = lo + If(lo = 0, 1, Math.Abs(lo) * 0.1)
            Dim raw As Double = (hi - lo) / 5
            Dim magnitude As Double = Math.Pow(10, Math.Floor(Math.Log10(raw)))
            Dim stepSize As Double = magnitude
            For Each m As Double In {1, 2, 5, 10}
                stepSize = m * magnitude
                If stepSize >= raw Then Exit For
            Next
            AutoInterval = stepSize
            Dim useStep As Double = If(Interval > 0, Interval, stepSize)
            AutoMinimum = If(Double.IsNaN(mMinimum), Math.Floor(lo / useStep + 0.000000001) * useStep, mMinimum)
            AutoMaximum = If(Double.IsNaN(mMaximum), Math.Ceiling(hi / useStep - 0.000000001) * useStep, mMaximum)
            If AutoMaximum <= AutoMinimum Then AutoMaximum = AutoMinimum + useStep
        End Sub
    End Class

    Public Class ChartArea
        Inherits ChartNamedElement
        Public Property AxisX As New Axis(True)
        Public Property AxisY As New Axis(False)
        Public Property AxisX2 As New Axis(True)
        Public Property AxisY2 As New Axis(False)
        Public Property Position As New ElementPosition
        ''' <summary>
        ''' Auto stays True, yet Percent still uses these figures because Width is not 0. The plot
        ''' therefore always spans 12% to 96% across and 4% to 86% down of the area. In the library,
        ''' Auto = True lays out the inner plot itself and ignores X, Y, Width and Height.
        ''' </summary>
        Public Property InnerPlotPosition As New ElementPosition With {.X = 12, .Y = 4, .Width = 84, .Height = 82}
        Public Property IsSameFontSizeForAllAxes As Boolean

        ''' <summary>Works out the automatic scales from the series drawn in this area.</summary>
        Public Sub RecalculateAxesScale()
            Dim xLo As Double = Double.PositiveInfinity, xHi As Double = Double.NegativeInfinity
            Dim yLo As Double = Double.PositiveInfinity, yHi As Double = Double.NegativeInfinity
            If Owner IsNot Nothing Then
                For Each s As Series In Owner.Series
                    If s.ChartArea <> "" AndAlso s.ChartArea <> Name Then Continue For
                    For Each p As DataPoint In s.Points
                        xLo = Math.Min(xLo, p.XValue) : xHi = Math.Max(xHi, p.XValue)
                        yLo = Math.Min(yLo, p.YValues(0)) : yHi = Math.Max(yHi, p.YValues(0))
                    Next
                Next
            End If
            AxisX.IsStartedFromZero = AxisX.IsStartedFromZero
            AxisX.Fit(xLo, xHi)
            AxisY.Fit(yLo, yHi)
            AxisX2.Fit(AxisX.Minimum, AxisX.Maximum)
            AxisY2.Fit(AxisY.Minimum, AxisY.Maximum)
        End Sub
    End Class

    Public Class DataPoint
        Public Property XValue As Double
        Public Property YValues As Double()
        Public Property Color As Color = Color.Empty
        Public Sub New()
            YValues = {0}
        End Sub
        Public Sub New(x As Double, y As Double)
            XValue = x
            YValues = {y}
        End Sub
    End Class

    Public Class DataPointCollection
        Inherits Collection(Of DataPoint)
        Private ReadOnly mSeries As Series
        Friend Sub New(s As Series)
            mSeries = s
        End Sub
        ''' <summary>Adds a point and returns its index.</summary>
        Public Function AddXY(x As Object, y As Object) As Integer
            Add(New DataPoint(Convert.ToDouble(x), Convert.ToDouble(y)))
            Return Count - 1
        End Function
        Protected Overrides Sub InsertItem(index As Integer, item As DataPoint)
            MyBase.InsertItem(index, item)
            mSeries.Changed()
        End Sub
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            mSeries.Changed()
        End Sub
    End Class

    Public Class Series
        Inherits ChartNamedElement
        Public Sub New()
            Points = New DataPointCollection(Me)
        End Sub
        Public ReadOnly Property Points As DataPointCollection
        Public Property ChartArea As String = ""
        ''' <summary>
        ''' The default here is Point. In the library a new series is a Column chart, which this
        ''' stub cannot draw.
        ''' </summary>
        Public Property ChartType As SeriesChartType = SeriesChartType.Point
        Public Property Color As Color = Color.Empty
        Public Property BorderWidth As Integer = 1
        Public Property MarkerSize As Integer = 5
        Public Property MarkerStyle As MarkerStyle = MarkerStyle.None
        Public Property MarkerColor As Color = Color.Empty
        Public Property MarkerBorderColor As Color = Color.Empty
        Public Property MarkerBorderWidth As Integer = 1
        Public Property Legend As String = ""
        Public Property XValueType As ChartValueType
        Public Property YValueType As ChartValueType
    End Class

    Public Class Title
        Inherits ChartNamedElement
        Private mText As String = ""
        Public Property Text As String
            Get
                Return mText
            End Get
            Set(value As String)
                mText = value
                Changed()
            End Set
        End Property
        Public Property Font As Font = New Font("Arial", 8)
        Public Property Alignment As ContentAlignment = ContentAlignment.TopCenter
        Public Property IsDockedInsideChartArea As Boolean = True
        Public Property DockedToChartArea As String = ""
        Public Property Position As New ElementPosition
    End Class

    Public Class Legend
        Inherits ChartNamedElement
        ''' <summary>
        ''' This flag is kept but never read: this stub draws no legend at all, while the library
        ''' draws each enabled legend.
        ''' </summary>
        Public Property Enabled As Boolean = True
    End Class

    ''' <summary>A shape placed in axis units: X and Y are its corner, Width and Height its size.</summary>
    Public MustInherit Class Annotation
        Inherits ChartNamedElement
        Public Property X As Double
        Public Property Y As Double
        Public Property Width As Double
        Public Property Height As Double
        Public Property Visible As Boolean = True
        Public Property Text As String = ""
        Public Property AxisXName As String = ""
        Public Property YAxisName As String = ""
        ''' <summary>
        ''' In this stub Width and Height are always axis units, AxisXName, YAxisName and Text are
        ''' ignored, and each annotation is drawn in every chart area. In the library,
        ''' IsSizeAlwaysRelative = True, its default, makes the size a percentage of the chart.
        ''' </summary>
        Public Property IsSizeAlwaysRelative As Boolean = True
        Public Property BackColor As Color = Color.Empty
        Public Property LineColor As Color = Color.Black
        Public Property LineDashStyle As ChartDashStyle = ChartDashStyle.Solid
        Friend MustOverride Sub Paint(g As Graphics, pen As Pen, bounds As RectangleF)
    End Class
    Public Class EllipseAnnotation
        Inherits Annotation
        Friend Overrides Sub Paint(g As Graphics, pen As Pen, bounds As RectangleF)
            If BackColor <> Color.Empty Then g.FillEllipse(New SolidBrush(BackColor), bounds)
            g.DrawEllipse(pen, bounds)
        End Sub
    End Class
    Public Class RectangleAnnotation
        Inherits Annotation
        Friend Overrides Sub Paint(g As Graphics, pen As Pen, bounds As RectangleF)
            If BackColor <> Color.Empty Then g.FillRectangle(New SolidBrush(BackColor), bounds)
            g.DrawRectangle(pen, bounds.X, bounds.Y, bounds.Width, bounds.Height)
        End Sub
    End Class
    Public Class VerticalLineAnnotation
        Inherits Annotation
        Friend Overrides Sub Paint(g As Graphics, pen As Pen, bounds As RectangleF)
            g.DrawLine(pen, bounds.X, bounds.Top, bounds.X, bounds.Bottom)
        End Sub
    End Class

    Public Class HitTestResult
        Public Property ChartElementType As ChartElementType = ChartElementType.Nothing
        Public Property Series As Series
        Public Property PointIndex As Integer = -1
    End Class

    Public Class ToolTipEventArgs
        Inherits EventArgs
        Public Sub New(x As Integer, y As Integer, result As HitTestResult)
            Me.X = x
            Me.Y = y
            HitTestResult = result
        End Sub
        Public ReadOnly Property X As Integer
        Public ReadOnly Property Y As Integer
        Public ReadOnly Property HitTestResult As HitTestResult
        Public Property Text As String = ""
    End Class

    ''' <summary>Prints the chart's drawing, scaled to fit the page.</summary>
    Public Class PrintingManager
        Private ReadOnly mChart As Chart
        Public Property PrintDocument As New PrintDocument
        Friend Sub New(owner As Chart)
            mChart = owner
            AddHandler PrintDocument.PrintPage, AddressOf PrintPage
        End Sub
        Public Sub PageSetup()
            Using dlg As New PageSetupDialog With {.Document = PrintDocument}
                dlg.ShowDialog()
            End Using
        End Sub
        Public Sub Print(showPrintDialog As Boolean)
            If showPrintDialog Then
                Using dlg As New PrintDialog With {.Document = PrintDocument}
                    If dlg.ShowDialog() <> DialogResult.OK Then Exit Sub
                End Using
            End If
            PrintDocument.Print()
        End Sub
        Private Sub PrintPage(sender As Object, e As PrintPageEventArgs)
            Dim size As Size = mChart.Size
            Dim scale As Double = Math.Min(e.MarginBounds.Width / size.Width, e.MarginBounds.Height / size.Height)
            Dim target As New Rectangle(e.MarginBounds.Left, e.MarginBounds.Top, CInt(size.Width * scale), CInt(size.Height * scale))
            Using bmp As Bitmap = mChart.DrawToImage()
                e.Graphics.DrawImage(bmp, target)
            End Using
        End Sub
    End Class

    Public Class Chart
        Inherits Control
        Implements ISupportInitialize

        Private Shared ReadOnly BrightColors As Color() = {Color.Gold, Color.Red, Color.DeepPink, Color.DarkViolet, Color.Blue, Color.Green, Color.Orange}
        Private ReadOnly mTip As New ToolTip
        Private mTipText As String = ""

        Public Event GetToolTipText As EventHandler(Of ToolTipEventArgs)

        Public Sub New()
            ChartAreas = New ChartNamedCollection(Of ChartArea)(Me)
            Series = New ChartNamedCollection(Of Series)(Me)
            Titles = New ChartNamedCollection(Of Title)(Me)
            Legends = New ChartNamedCollection(Of Legend)(Me)
            Annotations = New ChartNamedCollection(Of Annotation)(Me)
            Printing = New PrintingManager(Me)
            BackColor = Color.White
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint, True)
        End Sub

        Public ReadOnly Property ChartAreas As ChartNamedCollection(Of ChartArea)
        Public ReadOnly Property Series As ChartNamedCollection(Of Series)
        Public ReadOnly Property Titles As ChartNamedCollection(Of Title)
        Public ReadOnly Property Legends As ChartNamedCollection(Of Legend)
        Public ReadOnly Property Annotations As ChartNamedCollection(Of Annotation)
        Public ReadOnly Property Printing As PrintingManager
        Public Property Palette As ChartColorPalette = ChartColorPalette.Bright

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Invalidate()
        End Sub

        Public Sub SaveImage(stream As Stream, format As ImageFormat)
            Using bmp As Bitmap = DrawToImage()
                If format.Guid = ImageFormat.Emf.Guid Then WriteEmf(bmp, stream) Else bmp.Save(stream, format)
            End Using
        End Sub
        Public Sub SaveImage(fileName As String, format As ChartImageFormat)
            Using file As New FileStream(fileName, FileMode.Create)
                SaveImage(file, ToImageFormat(format))
            End Using
        End Sub

        ' libgdiplus has no EMF encoder (it wrote PNG bytes for Emf), so the enhanced metafile is
        ' written here: a header, the drawing as one StretchDIBits record (a 32-bit bottom-up DIB,
        ' SRCCOPY), and the end record, at 96 dpi.
        Private Shared Sub WriteEmf(bmp As Bitmap, stream As Stream)
            Dim w As Integer = bmp.Width, h As Integer = bmp.Height
            Dim bits As Integer = w * h * 4
            Dim w2 As New BinaryWriter(stream)
            Dim rect As Action(Of Integer, Integer, Integer, Integer) = Sub(l, t, r, b)
                                                                            w2.Write(l) : w2.Write(t) : w2.Write(r) : w2.Write(b)
                                                                        End Sub
            ' EMR_HEADER: bounds in pixels, frame in 0.01 mm, " EMF", version, size, 3 records,
            ' 1 handle, no description or palette, a 1920 x 1080 reference device of 508 x 286 mm.
            w2.Write(1) : w2.Write(108)
            rect(0, 0, w - 1, h - 1)
            rect(0, 0, CInt((w - 1) * 2540 / 96), CInt((h - 1) * 2540 / 96))
            w2.Write(&H464D4520) : w2.Write(&H10000) : w2.Write(108 + 120 + bits + 20) : w2.Write(3)
            w2.Write(CShort(1)) : w2.Write(CShort(0)) : w2.Write(0) : w2.Write(0) : w2.Write(0)
            w2.Write(1920) : w2.Write(1080) : w2.Write(508) : w2.Write(286)
            w2.Write(0) : w2.Write(0) : w2.Write(0) : w2.Write(508000) : w2.Write(285750)
            ' EMR_STRETCHDIBITS, its BITMAPINFOHEADER and the rows from the bottom up.
            w2.Write(81) : w2.Write(120 + bits)
            rect(0, 0, w - 1, h - 1)
            w2.Write(0) : w2.Write(0) : w2.Write(0) : w2.Write(0) : w2.Write(w) : w2.Write(h)
            w2.Write(80) : w2.Write(40) : w2.Write(120) : w2.Write(bits) : w2.Write(0) : w2.Write(&HCC0020)
            w2.Write(w) : w2.Write(h)
            w2.Write(40) : w2.Write(w) : w2.Write(h) : w2.Write(CShort(1)) : w2.Write(CShort(32))
            w2.Write(0) : w2.Write(bits) : w2.Write(3780) : w2.Write(3780) : w2.Write(0) : w2.Write(0)
            Dim data As BitmapData = bmp.LockBits(New Rectangle(0, 0, w, h), ImageLockMode.ReadOnly, PixelFormat.Format32bppArgb)
            Dim row(w * 4 - 1) As Byte
            For y As Integer = h - 1 To 0 Step -1
                Runtime.InteropServices.Marshal.Copy(data.Scan0 + y * data.Stride, row, 0, row.Length)
                w2.Write(row)
            Next
            bmp.UnlockBits(data)
            ' EMR_EOF
            w2.Write(14) : w2.Write(20) : w2.Write(0) : w2.Write(16) : w2.Write(20)
            w2.Flush()
        End Sub

        Private Shared Function ToImageFormat(format As ChartImageFormat) As ImageFormat
            Select Case format
                Case ChartImageFormat.Bmp : Return ImageFormat.Bmp
                Case ChartImageFormat.Jpeg : Return ImageFormat.Jpeg
                Case ChartImageFormat.Gif : Return ImageFormat.Gif
                Case ChartImageFormat.Tiff : Return ImageFormat.Tiff
                Case ChartImageFormat.Emf : Return ImageFormat.Emf
                Case Else : Return ImageFormat.Png
            End Select
        End Function

        Friend Function DrawToImage() As Bitmap
            Dim bmp As New Bitmap(Math.Max(1, Width), Math.Max(1, Height))
            Using g As Graphics = Graphics.FromImage(bmp)
                DrawChart(g, New Rectangle(0, 0, bmp.Width, bmp.Height))
            End Using
            Return bmp
        End Function

        ''' <summary>The point of a series within 6 pixels of (x, y), if any.</summary>
        Public Function HitTest(x As Integer, y As Integer) As HitTestResult
            Dim result As New HitTestResult
            For Each area As ChartArea In ChartAreas
                Dim plot As RectangleF = PlotRectangle(area, ClientRectangle)
                For Each s As Series In SeriesOf(area)
                    For i As Integer = 0 To s.Points.Count - 1
                        Dim p As PointF = ToPixels(area, plot, s.Points(i).XValue, s.Points(i).YValues(0))
                        If Math.Abs(p.X - x) <= 6 AndAlso Math.Abs(p.Y - y) <= 6 Then
                            result.ChartElementType = ChartElementType.DataPoint
                            result.Series = s
                            result.PointIndex = i
                            Return result
                        End If
                    Next
                Next
            Next
            Return result
        End Function

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            Dim args As New ToolTipEventArgs(e.X, e.Y, HitTest(e.X, e.Y))
            RaiseEvent GetToolTipText(Me, args)
            If args.Text <> mTipText Then
                mTipText = args.Text
                mTip.SetToolTip(Me, mTipText)
            End If
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            DrawChart(e.Graphics, ClientRectangle)
        End Sub

        Private Iterator Function SeriesOf(area As ChartArea) As IEnumerable(Of Series)
            For Each s As Series In Series
                If s.ChartArea = "" OrElse s.ChartArea = area.Name OrElse ChartAreas.Count = 1 Then Yield s
            Next
        End Function

        Private Shared Function Percent(outer As RectangleF, pos As ElementPosition, fallback As RectangleF) As RectangleF
            If pos.Auto AndAlso pos.Width = 0 Then Return fallback
            Return New RectangleF(outer.X + outer.Width * pos.X / 100, outer.Y + outer.Height * pos.Y / 100, outer.Width * pos.Width / 100, outer.Height * pos.Height / 100)
        End Function

        Private Function PlotRectangle(area As ChartArea, bounds As RectangleF) As RectangleF
            Dim top As Single = If(Titles.Count > 0, 16, 4)
            Dim areaRect As RectangleF = Percent(bounds, area.Position, New RectangleF(bounds.X, bounds.Y + top, bounds.Width, bounds.Height - top))
            Return Percent(areaRect, area.InnerPlotPosition, areaRect)
        End Function

        Private Shared Function ToPixels(area As ChartArea, plot As RectangleF, x As Double, y As Double) As PointF
            Dim ax As Axis = area.AxisX, ay As Axis = area.AxisY
            Dim px As Double = plot.Left + (x - ax.Minimum) / (ax.Maximum - ax.Minimum) * plot.Width
            Dim py As Double = plot.Bottom - (y - ay.Minimum) / (ay.Maximum - ay.Minimum) * plot.Height
            Return New PointF(CSng(Math.Max(-100000, Math.Min(100000, px))), CSng(Math.Max(-100000, Math.Min(100000, py))))
        End Function

        Private Shared Function DashOf(style As ChartDashStyle) As DashStyle
            Select Case style
                Case ChartDashStyle.Dot : Return DashStyle.Dot
                Case ChartDashStyle.Dash : Return DashStyle.Dash
                Case Else : Return DashStyle.Solid
            End Select
        End Function

        Private Sub DrawChart(g As Graphics, bounds As Rectangle)
            g.Clear(BackColor)
            g.SmoothingMode = SmoothingMode.AntiAlias
            For Each t As Title In Titles
                ' Titles are stacked in 14-pixel rows centred across the chart, whatever their
                ' Alignment, docking or font height. The library places them by Alignment and
                ' docking.
                Dim r As RectangleF = Percent(bounds, t.Position, New RectangleF(bounds.X, bounds.Y + 2 + 14 * Titles.IndexOf(t), bounds.Width, 14))
                Using f As New StringFormat With {.Alignment = StringAlignment.Center}
                    g.DrawString(t.Text, t.Font, Brushes.Black, r, f)
                End Using
            Next
            For Each area As ChartArea In ChartAreas
                area.RecalculateAxesScale()
                Dim plot As RectangleF = PlotRectangle(area, bounds)
                If plot.Width < 2 OrElse plot.Height < 2 Then Continue For
                DrawAxes(g, area, plot)
                Dim index As Integer = 0
                Dim oldClip As Region = g.Clip
                g.SetClip(plot)
                For Each a As Annotation In Annotations
                    If Not a.Visible Then Continue For
                    Dim p1 As PointF = ToPixels(area, plot, a.X, a.Y), p2 As PointF = ToPixels(area, plot, a.X + a.Width, a.Y + a.Height)
                    Using pen As New Pen(a.LineColor) With {.DashStyle = DashOf(a.LineDashStyle)}
                        a.Paint(g, pen, RectangleF.FromLTRB(Math.Min(p1.X, p2.X), Math.Min(p1.Y, p2.Y), Math.Max(p1.X, p2.X), Math.Max(p1.Y, p2.Y)))
                    End Using
                Next
                For Each s As Series In SeriesOf(area)
                    Dim colour As Color = If(s.Color <> Color.Empty, s.Color, If(Palette = ChartColorPalette.None, Color.SteelBlue, BrightColors(index Mod BrightColors.Length)))
                    index += 1
                    Dim pts As PointF() = s.Points.Select(Function(p) ToPixels(area, plot, p.XValue, p.YValues(0))).ToArray()
                    If s.ChartType = SeriesChartType.Line AndAlso pts.Length > 1 Then
                        Using pen As New Pen(colour, s.BorderWidth)
                            g.DrawLines(pen, pts)
                        End Using
                    End If
                    Dim markerStyle As MarkerStyle = If(s.ChartType = SeriesChartType.Point AndAlso s.MarkerStyle = MarkerStyle.None, MarkerStyle.Circle, s.MarkerStyle)
                    For i As Integer = 0 To pts.Length - 1
                        Dim mc As Color = If(s.Points(i).Color <> Color.Empty, s.Points(i).Color, If(s.MarkerColor <> Color.Empty, s.MarkerColor, colour))
                        DrawMarker(g, markerStyle, mc, pts(i), s.MarkerSize)
                    Next
                Next
                g.Clip = oldClip
            Next
        End Sub

        Private Shared Sub DrawMarker(g As Graphics, style As MarkerStyle, colour As Color, p As PointF, size As Integer)
            Dim h As Single = size / 2.0F
            Select Case style
                Case MarkerStyle.Circle
                    Using b As New SolidBrush(colour)
                        g.FillEllipse(b, p.X - h, p.Y - h, size, size)
                    End Using
                Case MarkerStyle.Square
                    Using b As New SolidBrush(colour)
                        g.FillRectangle(b, p.X - h, p.Y - h, size, size)
                    End Using
                Case MarkerStyle.Cross
                    Using pen As New Pen(colour)
                        g.DrawLine(pen, p.X - h, p.Y, p.X + h, p.Y)
                        g.DrawLine(pen, p.X, p.Y - h, p.X, p.Y + h)
                    End Using
            End Select
        End Sub

        ''' <summary>
        ''' Only the primary X and Y axes are drawn, always with outside ticks. Enabled,
        ''' MajorTickMark, the label auto-fit settings and both secondary axes are ignored, whereas
        ''' the library draws AxisX2 and AxisY2 when enabled and honours the tick style.
        ''' </summary>
        Private Shared Sub DrawAxes(g As Graphics, area As ChartArea, plot As RectangleF)
            Dim ax As Axis = area.AxisX, ay As Axis = area.AxisY
            Using frame As New Pen(Color.Black), gridPen As New Pen(Color.LightGray)
                g.DrawRectangle(frame, plot.X, plot.Y, plot.Width, plot.Height)
                Dim labelFont As Font = ax.LabelStyle.Font
                For Each axis As Axis In {ax, ay}
                    gridPen.DashStyle = DashOf(axis.MajorGrid.LineDashStyle)
                    Dim stepSize As Double = axis.ShownInterval
                    If stepSize <= 0 OrElse (axis.Maximum - axis.Minimum) / stepSize > 100 Then Continue For
                    Dim v As Double = Math.Ceiling(axis.Minimum / stepSize - 0.000000001) * stepSize
                    Do While v <= axis.Maximum + stepSize * 0.000000001
                        Dim text As String = Math.Round(v, 10).ToString("G6")
                        If axis.IsX Then
                            Dim px As Single = CSng(plot.Left + (v - axis.Minimum) / (axis.Maximum - axis.Minimum) * plot.Width)
                            If axis.MajorGrid.Enabled Then g.DrawLine(gridPen, px, plot.Top, px, plot.Bottom)
                            g.DrawLine(frame, px, plot.Bottom, px, plot.Bottom + 3)
                            If axis.LabelStyle.Enabled Then g.DrawString(text, labelFont, Brushes.Black, px - g.MeasureString(text, labelFont).Width / 2, plot.Bottom + 3)
                        Else
                            Dim py As Single = CSng(plot.Bottom - (v - axis.Minimum) / (axis.Maximum - axis.Minimum) * plot.Height)
                            If axis.MajorGrid.Enabled Then g.DrawLine(gridPen, plot.Left, py, plot.Right, py)
                            g.DrawLine(frame, plot.Left - 3, py, plot.Left, py)
                            Dim sz As SizeF = g.MeasureString(text, labelFont)
                            If axis.LabelStyle.Enabled Then g.DrawString(text, labelFont, Brushes.Black, plot.Left - 3 - sz.Width, py - sz.Height / 2)
                        End If
                        v += stepSize
                    Loop
                Next
                Dim xSize As SizeF = g.MeasureString(ax.Title, ax.TitleFont)
                g.DrawString(ax.Title, ax.TitleFont, Brushes.Black, plot.Left + (plot.Width - xSize.Width) / 2, plot.Bottom + 4 + labelFont.Height)
                Dim state As GraphicsState = g.Save()
                Dim ySize As SizeF = g.MeasureString(ay.Title, ay.TitleFont)
                g.TranslateTransform(Math.Max(0, plot.Left - 40 - ySize.Height), plot.Top + (plot.Height + ySize.Width) / 2)
                g.RotateTransform(-90)
                g.DrawString(ay.Title, ay.TitleFont, Brushes.Black, 0, 0)
                g.Restore(state)
            End Using
        End Sub

    End Class

End Namespace
