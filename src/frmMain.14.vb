Imports System.Data.SqlClient
Imports System.Data.SQLite
Imports System.Math
Imports System.Windows.Forms.DataVisualization.Charting

Partial Friend Class frmMain
    Inherits Form

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '   GRAPHS OF SHAPE MODELS                                                                  '

    ' If the input is hydrated, graph both anhydrous and hydrated (expanded) shapes (to the same
    ' scale), with the anhydrous shape superimposed upon the expanded shape. If the input is
    ' anhydrous (expansion = 1), graph only the input shape
    Friend Sub GraphSampleShape(ByVal A As Double, ByVal B As Double, ByVal expansion As Double)
        Dim TrimmedHght As Double
        Dim ChartTitle1 As String, ChartTitle2 As String, TellerHydrated As Boolean
        Dim x As Double, cY As Double

        ChartTitle1 = ""    ' Remark for first title line:  "Prolate ellipsoid model"
        ChartTitle2 = ""    ' Remark for second title line: "Exact-A/B = 4.0; 2A = 120 nm; 2B = 30 nm"
        TellerHydrated = False    ' TRUE if the Teller method generates a hydrated shape

        Dim x1(), y1() As Double ' Corner points that set the scale of the graph

        ' ************************************************************************************
        ' Plot graphs of the shape with the vertical dimension along the 
        ' vertical axis and the diameter or major axis along the 
        ' horizontal axis.
        ' ************************************************************************************

        Dim JunkName As String

        ' Set up graphs with titles (the annotations precede the titles)
        chrtShape.Series(0).Points.Clear()
        ' Hide every annotation first. Each case then shows only the ones it sets, so shapes from
        ' a previous model never linger.
        For Each ann As System.Windows.Forms.DataVisualization.Charting.Annotation In chrtShape.Annotations
            ann.Visible = False
        Next
        ' NaN returns the Y maximum to automatic, so RecalculateAxesScale below picks it fresh
        ' from the corner points. Otherwise the previous shape's maximum would be kept.
        chrtShape.ChartAreas(0).AxisY.Maximum = Double.NaN

        ' Only an expansion above 1 draws the outer, hydrated outline. An expansion of exactly 1
        ' or less draws the anhydrous shape alone.
        If expansion > 1.0 Then TellerHydrated = True ' Flags that a hydrated shape is to be graphed
        ' Remark on model (Exact or approximate)
        If CurrentResults.Delta1State > 3 Then JunkName = "Exact " Else JunkName = ""
        Select Case CurrentResults.ShapeChoice
            Case CResult.rsltShapeChoice.rsltProlate
                ChartTitle1 = "Prolate ellipsoid model"
                ' Example: A = 60, B = 15 gives a/b = 4.000, 2a = 120 nm, 2b = 30 nm.
                ChartTitle2 = JunkName & "a/b = " & Format(A / B, "#0.000") & "; 2a = " & Format(Rounded(2 * A, 3), "") & " nm; 2b = " & Format(Rounded(2 * B, 3), "") & " nm"

            Case CResult.rsltShapeChoice.rsltOblate
                ChartTitle1 = "Oblate ellipsoid model"
                ChartTitle2 = JunkName & "a/b = " & Format(A / B, "#0.000") & "; 2a = " & Format(Rounded(2 * A, 3), "") & " nm; 2b = " & Format(Rounded(2 * B, 3), "") & " nm"

            Case CResult.rsltShapeChoice.rsltRod
                ChartTitle1 = "Rod model"
                ' For rods and disks, A and B are already full lengths, so they are not doubled as
                ' the ellipsoid semi-axes are.
                ChartTitle2 = JunkName & "L/D = " & Format(A / B, "#0.000") & "; L = " & Format(Rounded(A, 3), "") & " nm; D = " & Format(Rounded(B, 3), "") & " nm"

            Case CResult.rsltShapeChoice.rsltDisk
                ChartTitle1 = "Disk model"
                ChartTitle2 = JunkName & "D/H = " & Format(A / B, "#0.000") & "; D = " & Format(Rounded(A, 3), "") & " nm; H = " & Format(Rounded(B, 3), "") & " nm"

        End Select

        ' Navigational aid and method choice
        If chkTellerMethod.Checked Then ChartTitle1 = ChartTitle1 & ", Teller method"
        If chkVbarMethod.Checked Then ChartTitle1 = ChartTitle1 & ", vbar method"

        If expansion > 1 Then
            ChartTitle1 = ChartTitle1 & ", hydrated"
        Else
            ChartTitle1 = ChartTitle1 & ", anhydrous"
        End If

        ' Output the graph titles
        chrtShape.Titles(0).Text = ChartTitle1
        chrtShape.Titles(1).Text = ChartTitle2

        ' ====================================
        ' Normalized dimensions of the graph
        ' ====================================
        ReDim x1(1), y1(1) ' X,Y normalized coordinates

        ' Sets the right-hand extent of the data, which must leave room for the side view and its
        ' cross-section. Example: a prolate shape with A = 60, B = 15 has a/b = 4 > 2.2, giving
        ' 2.2 × 60 = 132.
        Select Case CurrentResults.ShapeChoice ' Set space for possible hydration expansion
            Case CResult.rsltShapeChoice.rsltProlate
                If (A / B) > 2.2 Then
                    x1(1) = 2.2 * A
                Else
                    x1(1) = 5 * B
                End If
            Case CResult.rsltShapeChoice.rsltOblate
                If (A / B) > 1.9 Then
                    x1(1) = 2.3 * (A + B)
                Else
                    x1(1) = 2.2 * (A + B)
                End If
            Case CResult.rsltShapeChoice.rsltRod
                If (A / B) > 2.2 Then
                    x1(1) = 1.1 * A
                Else
                    x1(1) = 2.4 * B
                End If
            Case CResult.rsltShapeChoice.rsltDisk
                x1(1) = 1.1 * (A + B)
        End Select

        ' A square data extent makes the automatic Y scale serve for both axes.
        y1(1) = x1(1)

        ' After ReDim, x1(0) and y1(0) are zero, so these two points span (0,0) to (x1(1), y1(1)).
        ' They exist only to drive the automatic scale.
        chrtShape.Series(0).Points.AddXY(x1(0), y1(0))
        chrtShape.Series(0).Points.AddXY(x1(1), y1(1))
        chrtShape.Series(0).Points(0).Color = Color.White   ' Marks lower left corner
        chrtShape.Series(0).Points(1).Color = Color.White   ' Marks upper right corner

        chrtShape.ChartAreas(0).RecalculateAxesScale()

        ' ==================================================================
        ' Preset Y-axis intervals (if necessary)
        ' ==================================================================
        If chrtShape.ChartAreas(0).AxisY.Maximum <= 10 Then chrtShape.ChartAreas(0).AxisY.Interval = 1
        ' These tests run in order and the last true one wins. Example: a maximum of 60 passes 10,
        ' 16, 20 and 50, giving an interval of 10.
        If chrtShape.ChartAreas(0).AxisY.Maximum > 10 Then chrtShape.ChartAreas(0).AxisY.Interval = 2
        If chrtShape.ChartAreas(0).AxisY.Maximum > 16 Then chrtShape.ChartAreas(0).AxisY.Interval = 4
        If chrtShape.ChartAreas(0).AxisY.Maximum > 20 Then chrtShape.ChartAreas(0).AxisY.Interval = 5
        If chrtShape.ChartAreas(0).AxisY.Maximum > 50 Then chrtShape.ChartAreas(0).AxisY.Interval = 10
        If chrtShape.ChartAreas(0).AxisY.Maximum > 100 Then chrtShape.ChartAreas(0).AxisY.Interval = 20

        ' Set X-axis equal to Y-axis (interchange X and Y axis minimums, maximums, and
        ' intervals; only one side of the graph will be printed. Make sure that the 
        ' X axis has the same scale as the Y axis
        chrtShape.ChartAreas(0).AxisX.Minimum = chrtShape.ChartAreas(0).AxisY.Minimum
        chrtShape.ChartAreas(0).AxisX.Maximum = chrtShape.ChartAreas(0).AxisY.Maximum
        chrtShape.ChartAreas(0).AxisX.Interval = chrtShape.ChartAreas(0).AxisY.Interval
        chrtShape.ChartAreas(0).AxisX2.Minimum = chrtShape.ChartAreas(0).AxisY.Minimum
        chrtShape.ChartAreas(0).AxisX2.Maximum = chrtShape.ChartAreas(0).AxisY.Maximum
        chrtShape.ChartAreas(0).AxisX2.Interval = chrtShape.ChartAreas(0).AxisY.Interval
        chrtShape.ChartAreas(0).AxisY2.Minimum = chrtShape.ChartAreas(0).AxisY.Minimum
        chrtShape.ChartAreas(0).AxisY2.Maximum = chrtShape.ChartAreas(0).AxisY.Maximum
        chrtShape.ChartAreas(0).AxisY2.Interval = chrtShape.ChartAreas(0).AxisY.Interval

        ' =========================================================================
        ' DRAW ELLIPSES
        ' =========================================================================
        Dim ELpsB1 As EllipseAnnotation
        Dim ELineB1 As VerticalLineAnnotation

        Select Case CurrentResults.ShapeChoice

            Case CResult.rsltShapeChoice.rsltProlate
                ' When hydrated, the outer shapes use Ellipse1/Ellipse3 and the dry shapes
                ' Ellipse2/Ellipse4. When anhydrous, only Ellipse2/Ellipse4 are used.
                If TellerHydrated Then
                    ELpsB1 = DirectCast(chrtShape.Annotations.FindByName("Ellipse1"), EllipseAnnotation)
                Else
                    ELpsB1 = DirectCast(chrtShape.Annotations.FindByName("Ellipse2"), EllipseAnnotation)
                End If
                ELpsB1.Text = ""

                ' Centre the side view on the smallest multiple of the interval strictly above B,
                ' so its left edge stays clear of zero. Example: B = 15, interval 5 gives x = 20
                ' and a left edge at 5.
                x = (Fix(B / chrtShape.ChartAreas(0).AxisX.Interval) + 1) * chrtShape.ChartAreas(0).AxisX.Interval ' center of the ellipse
                ' The mirrored cross-section is centred at Max - x with radius B. It would overlap
                ' the side view when x + B > Max - x - B, that is 2(x + B) > Max. Moving half an
                ' interval left keeps the two apart.
                If (2 * (x + B) > chrtShape.ChartAreas(0).AxisX.Maximum) Then x = x - chrtShape.ChartAreas(0).AxisX.Interval / 2

                ELpsB1.X = x - B
                ELpsB1.Y = 0
                ELpsB1.Height = 2 * A   ' Vertical axis of Ellipse
                ELpsB1.Width = 2 * B   ' Diameter of Ellipse
                ELpsB1.Visible = True

                ' For hydrated ellipsoids, add the annotation (anhydrous ellipse) to the graph
                If TellerHydrated Then
                    ELpsB1 = DirectCast(chrtShape.Annotations.FindByName("Ellipse2"), EllipseAnnotation)
                    ELpsB1.Text = ""
                    ELpsB1.X = x - B / expansion
                    ' The dry ellipse keeps the swollen ellipse's centre, at height A. Example: A
                    ' = 60, expansion 1.2 gives Y = 10 and height 100, so the centre is still at
                    ' 60.
                    ELpsB1.Y = A * (1 - 1 / expansion)
                    ELpsB1.Height = 2 * A / expansion
                    ELpsB1.Width = 2 * B / expansion
                    ELpsB1.Visible = True
                End If

                ELineB1 = DirectCast(chrtShape.Annotations.FindByName("Line1"), VerticalLineAnnotation)
                ' The tick is one thirtieth of the Y range and sits just above the top of the
                ' outer shape, over its centre x.
                TrimmedHght = chrtShape.ChartAreas(0).AxisY.Maximum / 30
                ELineB1.X = x
                ELineB1.Y = 2 * A + TrimmedHght / 2
                ELineB1.Height = TrimmedHght
                ELineB1.Visible = True

                If TellerHydrated Then
                    ELpsB1 = DirectCast(chrtShape.Annotations.FindByName("Ellipse3"), EllipseAnnotation)
                Else
                    ELpsB1 = DirectCast(chrtShape.Annotations.FindByName("Ellipse4"), EllipseAnnotation)
                End If
                ELpsB1.Text = ""
                ' The mirror uses AxisY.Maximum, which equals AxisX.Maximum from the copying
                ' above. Y = A - B centres the circle at height A, level with the side view.
                ELpsB1.X = chrtShape.ChartAreas(0).AxisY.Maximum - x - B
                ELpsB1.Y = A - B
                ELpsB1.Height = 2 * B
                ELpsB1.Width = 2 * B
                ELpsB1.Visible = True

                ' For hydrated ellipsoids, add the annotation (anhydrous ellipse) to the graph
                If TellerHydrated Then
                    ELpsB1 = DirectCast(chrtShape.Annotations.FindByName("Ellipse4"), EllipseAnnotation)
                    ELpsB1.Text = ""
                    ELpsB1.X = chrtShape.ChartAreas(0).AxisY.Maximum - x - B / expansion
                    ELpsB1.Y = A - B / expansion
                    ELpsB1.Height = 2 * B / expansion
                    ELpsB1.Width = 2 * B / expansion
                    ELpsB1.Visible = True
                End If

            Case CResult.rsltShapeChoice.rsltOblate
                If TellerHydrated Then
                    ELpsB1 = DirectCast(chrtShape.Annotations.FindByName("Ellipse1"), EllipseAnnotation)
                Else
                    ELpsB1 = DirectCast(chrtShape.Annotations.FindByName("Ellipse2"), EllipseAnnotation)
                End If
                ELpsB1.Text = ""

                x = (Fix(A / chrtShape.ChartAreas(0).AxisX.Interval) + 1) * chrtShape.ChartAreas(0).AxisX.Interval
                ELpsB1.X = x - A
                ELpsB1.Y = 0
                ELpsB1.Height = 2 * B
                ELpsB1.Width = 2 * A
                ELpsB1.Visible = True

                ' For hydrated ellipsoids, add the annotation (anhydrous ellipse) to the graph
                If TellerHydrated Then
                    ELpsB1 = DirectCast(chrtShape.Annotations.FindByName("Ellipse2"), EllipseAnnotation)
                    ELpsB1.Text = ""
                    ELpsB1.X = x - A / expansion
                    ELpsB1.Y = B * (1 - 1 / expansion)
                    ELpsB1.Height = 2 * B / expansion
                    ELpsB1.Width = 2 * A / expansion
                    ELpsB1.Visible = True
                End If

                ELineB1 = DirectCast(chrtShape.Annotations.FindByName("Line1"), VerticalLineAnnotation)
                TrimmedHght = chrtShape.ChartAreas(0).AxisY.Maximum / 30
                ELineB1.X = x
                ELineB1.Y = 2 * B + TrimmedHght / 2
                ELineB1.Height = TrimmedHght
                ELineB1.Visible = True

                If TellerHydrated Then
                    ELpsB1 = DirectCast(chrtShape.Annotations.FindByName("Ellipse3"), EllipseAnnotation)
                Else
                    ELpsB1 = DirectCast(chrtShape.Annotations.FindByName("Ellipse4"), EllipseAnnotation)
                End If
                ELpsB1.Text = ""
                ELpsB1.X = x - A
                ' The oblate cross-section is a circle of diameter 2A, drawn above the side view
                ' with the same centre x. It starts one interval multiple below the top.
                cY = chrtShape.ChartAreas(0).AxisY.Maximum - (Fix(A / chrtShape.ChartAreas(0).AxisY.Interval) + 1) * chrtShape.ChartAreas(0).AxisY.Interval

                ' Adjust cY so that the shape is less likely to hit the top of the clipping area. 
                ' If the shape hits the top of the annotation area, then a problem with saving
                ' text annoations arises (changes the aspect ratio of the graph). 

                Do While (2 * B + A + 2 * TrimmedHght) > cY
                    cY = cY + chrtShape.ChartAreas(0).AxisY.Interval / 2
                Loop

                ' Grow both axis maxima together until the circle fits under the top. Growing only
                ' one would break the equal scale.
                Do While cY + A > chrtShape.ChartAreas(0).AxisY.Maximum
                    chrtShape.ChartAreas(0).AxisY.Maximum += chrtShape.ChartAreas(0).AxisY.Interval
                    chrtShape.ChartAreas(0).AxisX.Maximum += chrtShape.ChartAreas(0).AxisY.Interval
                Loop

                ELpsB1.Y = cY - A
                ELpsB1.Height = 2 * A
                ELpsB1.Width = 2 * A
                ELpsB1.Visible = True

                ' For hydrated ellipsoids, add the annotation (anhydrous ellipse)
                If TellerHydrated Then
                    ELpsB1 = DirectCast(chrtShape.Annotations.FindByName("Ellipse4"), EllipseAnnotation)
                    ELpsB1.Text = ""
                    ELpsB1.X = x - A / expansion
                    ELpsB1.Y = cY - A / expansion
                    ELpsB1.Height = 2 * A / expansion
                    ELpsB1.Width = 2 * A / expansion
                    ELpsB1.Visible = True
                End If

            Case CResult.rsltShapeChoice.rsltRod
                Dim ELRect1 As RectangleAnnotation
                If TellerHydrated Then
                    ELRect1 = DirectCast(chrtShape.Annotations.FindByName("Rectangle1"), RectangleAnnotation)
                Else
                    ELRect1 = DirectCast(chrtShape.Annotations.FindByName("Rectangle2"), RectangleAnnotation)
                End If
                ELRect1.Text = ""

                ' For the rod, A is the length L and B the diameter D. The centre is the smallest
                ' interval multiple above the half-width B/2. Example: B = 30, interval 10 gives x
                ' = 20.
                x = (Fix(B / (2 * chrtShape.ChartAreas(0).AxisX.Interval)) + 1) * chrtShape.ChartAreas(0).AxisX.Interval ' x-center of cylinder
                If 2 * (x + B) > chrtShape.ChartAreas(0).AxisX.Maximum Then x = x - chrtShape.ChartAreas(0).AxisX.Interval / 2

                ELRect1.X = x - B / 2   ' Top left corner of the rectangle
                ELRect1.Y = 0
                ELRect1.Height = A     ' Vertical length of the rectangle
                ELRect1.Width = B     ' Horizontal "length" of the rectangle
                ELRect1.Visible = True

                If TellerHydrated Then
                    ELRect1 = DirectCast(chrtShape.Annotations.FindByName("Rectangle2"), RectangleAnnotation)
                    ELRect1.Text = ""
                    ELRect1.X = x - B / (2 * expansion)    ' Top left corner of the rectangle
                    ' Centring the dry rod on the wet rod's mid-height A/2 gives this offset.
                    ' Example: A = 100, expansion 1.25 gives Y = 10 and height 80.
                    ELRect1.Y = A * (1 - 1 / expansion) / 2
                    ELRect1.Height = A / expansion       ' Vertical length of the rectangle
                    ELRect1.Width = B / expansion       ' Horizontal "length" of the rectangle
                    ELRect1.Visible = True
                End If

                Dim ELineRect1 As VerticalLineAnnotation

                ELineRect1 = DirectCast(chrtShape.Annotations.FindByName("Line1"), VerticalLineAnnotation)
                TrimmedHght = chrtShape.ChartAreas(0).AxisY.Maximum / 30
                ELineRect1.X = x
                ELineRect1.Y = A + TrimmedHght / 2
                ELineRect1.Height = TrimmedHght
                ELineRect1.Visible = True

                If TellerHydrated Then
                    ELpsB1 = DirectCast(chrtShape.Annotations.FindByName("Ellipse3"), EllipseAnnotation)
                Else
                    ELpsB1 = DirectCast(chrtShape.Annotations.FindByName("Ellipse4"), EllipseAnnotation)
                End If
                ELpsB1.Text = ""
                ELpsB1.X = chrtShape.ChartAreas(0).AxisY.Maximum - x - B / 2 ' center offset from maximum value of x
                ' Y = (A - B)/2 centres the circular cross-section of diameter B at the rod's
                ' mid-height A/2.
                ELpsB1.Y = (A - B) / 2
                ELpsB1.Height = B
                ELpsB1.Width = B
                ELpsB1.Visible = True

                If TellerHydrated Then
                    ELpsB1 = DirectCast(chrtShape.Annotations.FindByName("Ellipse4"), EllipseAnnotation)
                    ELpsB1.Text = ""
                    ELpsB1.X = chrtShape.ChartAreas(0).AxisY.Maximum - x - B / (2 * expansion)
                    ELpsB1.Y = (A - B / expansion) / 2
                    ELpsB1.Height = B / expansion
                    ELpsB1.Width = B / expansion
                    ELpsB1.Visible = True
                End If

            Case CResult.rsltShapeChoice.rsltDisk
                Dim ELRect2 As RectangleAnnotation

                If TellerHydrated Then
                    ELRect2 = DirectCast(chrtShape.Annotations.FindByName("Rectangle1"), RectangleAnnotation)
                Else
                    ELRect2 = DirectCast(chrtShape.Annotations.FindByName("Rectangle2"), RectangleAnnotation)
                End If
                ELRect2.Text = ""

                ' For the disk, A is the diameter D and B is the height H, so the rectangle is A
                ' wide and B tall.
                x = (Fix(A / (2 * chrtShape.ChartAreas(0).AxisX.Interval)) + 1) * chrtShape.ChartAreas(0).AxisX.Interval ' x-center of cylinder

                ELRect2.X = x - A / 2 ' top left corner of the rectangle
                ELRect2.Y = 0
                ELRect2.Height = B   ' Vertical length of the rectangle
                ELRect2.Width = A  ' Width of the rectangule
                ELRect2.Visible = True

                If TellerHydrated Then
                    ELRect2 = DirectCast(chrtShape.Annotations.FindByName("Rectangle2"), RectangleAnnotation)
                    ELRect2.Text = ""

                    ELRect2.X = x - A / (2 * expansion) ' top left corner of the rectangle
                    ELRect2.Y = B * (1 - 1 / expansion) / 2  ' Vertical offset of the rectangle
                    ELRect2.Height = B / expansion  ' "Height" of the rectangle
                    ELRect2.Width = A / expansion   ' Width of the rectangule
                    ELRect2.Visible = True
                End If

                Dim ELineRect2 As VerticalLineAnnotation

                ELineRect2 = DirectCast(chrtShape.Annotations.FindByName("Line1"), VerticalLineAnnotation)
                TrimmedHght = chrtShape.ChartAreas(0).AxisY.Maximum / 30
                ELineRect2.X = x
                ELineRect2.Y = B + TrimmedHght / 2
                ELineRect2.Height = TrimmedHght
                ELineRect2.Visible = True

                If TellerHydrated Then
                    ELpsB1 = DirectCast(chrtShape.Annotations.FindByName("Ellipse3"), EllipseAnnotation)
                Else
                    ELpsB1 = DirectCast(chrtShape.Annotations.FindByName("Ellipse4"), EllipseAnnotation)
                End If
                ELpsB1.Text = ""
                ELpsB1.X = x - A / 2
                ' The disk's face is a circle of diameter A, drawn above the side view with the
                ' same centre x.
                cY = chrtShape.ChartAreas(0).AxisY.Maximum - Fix(A / (2 * chrtShape.ChartAreas(0).AxisY.Interval) + 1) * chrtShape.ChartAreas(0).AxisY.Interval

                ' Adjust cY so that the shape is less likely to hit the top of the clipping area. 
                ' If the shape hits the top of the annotation area, then a problem with saving
                ' text annoations arises (changes the aspect ratio of the graph). 
                Do While (B + A / 2 + 2 * TrimmedHght) > cY
                    cY = cY + chrtShape.ChartAreas(0).AxisY.Interval / 2
                Loop
                ' Both maxima grow together, for the same reason as in the oblate case.
                Do While cY + A / 2 > chrtShape.ChartAreas(0).AxisY.Maximum
                    chrtShape.ChartAreas(0).AxisY.Maximum += chrtShape.ChartAreas(0).AxisY.Interval
                    chrtShape.ChartAreas(0).AxisX.Maximum += chrtShape.ChartAreas(0).AxisY.Interval
                Loop
                ELpsB1.Y = cY - A / 2
                ELpsB1.Height = A
                ELpsB1.Width = A
                ELpsB1.Visible = True

                If TellerHydrated Then
                    ELpsB1 = DirectCast(chrtShape.Annotations.FindByName("Ellipse4"), EllipseAnnotation)
                    ELpsB1.Text = ""
                    ELpsB1.X = x - A / (2 * expansion)
                    ELpsB1.Y = cY - A / (2 * expansion)
                    ELpsB1.Height = A / expansion
                    ELpsB1.Width = A / expansion
                    ELpsB1.Visible = True
                End If

        End Select

        ' Compare the height as a fraction of the width

        Dim chtHt, chtWd As Integer
        ' Chart, Position and InnerPlotPosition sizes are in percent, so the inner plot's pixel
        ' size is the control size times both percentages divided by 10000. Example: width 500 px,
        ' 90 %, 80 % gives 360 px. The axes share one scale, so circles only look round if this
        ' area is square.
        chtWd = CInt(chrtShape.Width * chrtShape.ChartAreas(0).Position.Width * chrtShape.ChartAreas(0).InnerPlotPosition.Width / 10000.0F)
        chtHt = CInt(chrtShape.Height * chrtShape.ChartAreas(0).Position.Height * chrtShape.ChartAreas(0).InnerPlotPosition.Height / 10000.0F)
        If Math.Abs(chtWd - chtHt) > 1 Then
            ' If widening the area to match the height would push it past 100 % of the chart, pin
            ' the width at 100 % and shrink the height to match the widened width instead.
            If (chrtShape.ChartAreas(0).Position.Width * chtHt / chtWd) > 100 Then
                chrtShape.ChartAreas(0).Position.Height *= (chtWd * 100.0F / chrtShape.ChartAreas(0).Position.Width / chtHt)
                chrtShape.ChartAreas(0).Position.Width = 100.0F
            Else
                chrtShape.ChartAreas(0).Position.Width *= (chtHt / chtWd)
                ' Re-centre the widened area. The inner plot's left edge in chart percent is X +
                ' W*IX/100 and its width is W*IW/100. Setting that left edge to (100 - W*IW/100)/2
                ' gives this X.
                chrtShape.ChartAreas(0).Position.X = (10000 - chrtShape.ChartAreas(0).Position.Width * chrtShape.ChartAreas(0).InnerPlotPosition.Width) / 200 - (chrtShape.ChartAreas(0).Position.Width * chrtShape.ChartAreas(0).InnerPlotPosition.X) / 100
            End If
        End If


        ' Output the graph
        chrtShape.Update()
        chrtShape.Refresh()

    End Sub


End Class
