''' <summary>The Results tab, entered as the user enters it, with CResult as the form joins them.</summary>
<Collection("Main window")>
Public Class ResultsTests

    Private Const NA As Double = 6.02214076E+23

    ''' <summary>A 66 kDa protein, vbar 0.733, s20,w 4.4 S, the vbar method; the tab is then entered.</summary>
    Private Shared Function Enter(Optional sstar As Double = 4.4E-13) As frmMain
        Dim main As frmMain = MainWindow.Loaded()
        main.tabMain.SelectedIndex = 0
        CurrentSample.MW = 66000
        CurrentSample.MWState = CSample.sampMWState.sampExact
        CurrentSample.VBar20 = 0.733
        CurrentVelExp = New CVelocityExperiment With {.Sstar = sstar, .Temperature = 20, .Vbar = 0.733, .Rho = Rho20Water, .Viscosity = Vis20Water}
        CurrentVelExp.CalcS20w()
        CurrentResults.RState = CResult.rsltRState.rsltVbar
        CurrentResults.fState = CResult.rsltfState.rsltFrom_S
        CurrentResults.Delta1State = CResult.rsltDelta1State.rsltDefault
        CurrentResults.ShapeChoice = CResult.rsltShapeChoice.rsltProlate
        Return main
    End Function

    Private Shared Function Go(main As frmMain) As List(Of String)
        Return MainWindow.Answering(DialogResult.OK, Sub() main.tabMain.SelectedIndex = 3)
    End Function

    <Fact>
    Public Sub FrictionalRatioAndStokesRadiusFromSedimentation()
        Dim main As frmMain = Enter()
        Assert.Empty(Go(main))
        Assert.Equal(3, main.tabMain.SelectedIndex)
        ' f = M (1 - vbar rho) / (NA s); f0 = 6 pi eta R0 with R0 = (3 M vbar / (4 pi NA))^(1/3).
        Dim r0 As Double = (3 * 66000 * 0.733 / (4 * Math.PI * NA)) ^ (1 / 3)
        Dim f As Double = 66000 * (1 - 0.733 * Rho20Water) / (NA * 4.4E-13)
        Assert.Equal(r0, main.txtR0.Value, 12)
        Assert.Equal(f / (6 * Math.PI * Vis20Water * r0), main.txtFoverF0.Value, 2)
        Assert.InRange(main.txtFoverF0.Value, 1.25, 1.4)
        Assert.Equal(f / (6 * Math.PI * Vis20Water), main.txtRstokesFromF.Value, 10)
        Assert.True(main.chrtAxialRatio.Series(0).Points.Count > 10)
        ' A run at 25 C: s20,w takes the run's vbar back to 20 C.
        CurrentVelExp = New CVelocityExperiment With {.Sstar = 4.4E-13, .Temperature = 25, .Vbar = 0.733 + 5 * 0.000425, .Rho = Rho20Water, .Viscosity = Vis20Water}
        CurrentVelExp.CalcS20w()
        main.tabMain.SelectedIndex = 0
        Assert.Empty(Go(main))
        Assert.Equal(1.0, main.txtF.Value * NA * CurrentVelExp.S20w / (66000 * (1 - 0.733 * Rho20Water)), 4)
    End Sub

    <Fact>
    Public Sub FrictionalRatioBelowOneIsRefused()
        ' 10 S is too fast for a 66 kDa protein: f/f0 comes out below 1.
        Dim main As frmMain = Enter(1.0E-12)
        Dim said As List(Of String) = Go(main)
        Assert.InRange(main.txtFoverF0.Value, 0.1, 0.99)
        Assert.Contains(said, Function(s) s.Contains("f/fo ratio is < 1"))
    End Sub

    <Fact>
    Public Sub EntryNeedsMolarMassAndAnSOrDValue()
        Dim main As frmMain = Enter()
        CurrentSample.MWState = CSample.sampMWState.sampUnknown
        Dim said As List(Of String) = Go(main)
        Assert.NotEqual(3, main.tabMain.SelectedIndex)
        Assert.Contains(said, Function(s) s.Contains("molar mass must be known"))
        ' An s20,w not yet corrected for concentration (ks unknown) is enough.
        CurrentSample.MWState = CSample.sampMWState.sampExact
        Assert.Equal(CVelocityExperiment.expS020wState.expUnknown, CurrentVelExp.S020wState)
        Assert.Empty(Go(main))
        Assert.Equal(3, main.tabMain.SelectedIndex)
    End Sub

    <Fact>
    Public Sub TellerMethodTypedRadiusAndFrictionFromD()
        Dim main As frmMain = Enter()
        Go(main)
        main.chkTellerMethod.Checked = True
        Assert.Equal(6.72E-09 * 66000 ^ (1 / 3), main.txtR0.Value, 12)
        Assert.Equal(6 * Math.PI * Vis20Water * 6.72E-09 * 66000 ^ (1 / 3), main.txtF0.Value, 12)
        ' A typed radius becomes the user's R0.
        MainWindow.Type(main.txtR0, "3")
        Assert.Equal(6 * Math.PI * Vis20Water * 3.0E-07, main.txtF0.Value, 12)
        ' f from the diffusion experiment's D20,w: f = kT / D.
        CurrentDiffExp.D20w = 6.0E-07
        CurrentDiffExp.D20wState = DiffExperimentClass.expD20wState.expFromDstar
        main.optCalcFromD.Checked = True
        Assert.Equal(1.380649E-16 * 293.15 / 6.0E-07, main.txtF.Value, 10)
        main.chkVbarMethod.Checked = True
        main.optCalcFromS.Checked = True
    End Sub

    <Fact>
    Public Sub HydrationChoices()
        Dim main As frmMain = Enter()
        Go(main)
        main.cmbHydration.SelectedIndex = 1 ' default
        Assert.Equal(DefaultDelta1, main.txtHydration.Value)
        Dim fRatio As Double = main.txtFoverF0.Value
        Assert.Equal(((0.733 + DefaultDelta1 / DefaultRhoBound) / 0.733) ^ (1 / 3), main.txtFhydOverFo.Value, 6)
        Assert.Equal(fRatio / main.txtFhydOverFo.Value, main.txtPerrin.Value, 6)
        main.cmbHydration.SelectedIndex = 0 ' unknown: all of f/f0 is hydration, the largest delta1
        Assert.Equal((fRatio ^ 3 - 1) * 0.733 * DefaultRhoBound, main.txtHydration.Value, 6)
        MainWindow.Type(main.txtHydration, "0.45")
        Assert.Equal(CResult.rsltDelta1State.rsltExact, CurrentResults.Delta1State)
        Assert.Equal(((0.733 + 0.45 / DefaultRhoBound) / 0.733) ^ (1 / 3), main.txtFhydOverFo.Value, 6)
    End Sub

    ''' <summary>
    ''' Each shape: the axial ratio found from f/f0 with the default hydration, typed back in as the
    ''' known ratio, gives that hydration again; the drawing keeps the lengths shown in 2a and 2b
    ''' when it is redrawn on a resize.
    ''' </summary>
    <Theory>
    <InlineData(0, 0.02)>
    <InlineData(1, 0.02)>
    <InlineData(2, 0.001)>
    <InlineData(3, 0.001)>
    Public Sub EachShapeAxialRatioFromFrictionAndBack(shape As Integer, tolerance As Double)
        Dim main As frmMain = Enter()
        Go(main)
        main.cmbHydration.SelectedIndex = 1
        Dim options As RadioButton() = {main.optProlate, main.optOblate, main.optRod, main.optDisk}
        Dim said As List(Of String) = MainWindow.Answering(DialogResult.OK, Sub() options(shape).Checked = True)
        Assert.Empty(said)
        Assert.Equal(shape, CInt(CurrentResults.ShapeChoice))
        Dim ratio As Double = main.txtAoverB.Value
        Assert.True(ratio > 1)
        Assert.True(main.txt2a.Value > main.txt2b.Value)
        Dim title As String = main.chrtShape.Titles(1).Text
        main.chrtShape.Width += 20
        Assert.Equal(title, main.chrtShape.Titles(1).Text)
        ' Typed back as the known axial ratio, the ratio gives the default hydration again.
        CurrentResults.AoverBIn = ratio
        said = MainWindow.Answering(DialogResult.OK, Sub() main.cmbHydration.SelectedIndex = 4 + shape)
        Assert.Empty(said)
        Assert.Equal(DefaultDelta1, main.txtHydration.Value, tolerance)
        main.optProlate.Checked = True
        main.cmbHydration.SelectedIndex = 1
    End Sub

    <Fact>
    Public Sub ShapeChartEnlargesOnClickAndReturns()
        Dim main As frmMain = Enter()
        Go(main)
        Dim normal As Drawing.Size = main.chrtShape.Size
        MainWindow.Raise(main.chrtShape, "Click")
        Assert.Equal(main.chrtShape.Parent.Width, main.chrtShape.Width)
        MainWindow.Raise(main.chrtShape, "Click")
        Assert.Equal(normal, main.chrtShape.Size)
        ' Under the Teller method the enlarged axial-ratio chart keeps the tab's curve.
        main.chkTellerMethod.Checked = True
        Dim curve As Double() = main.chrtAxialRatio.Series(0).Points.Select(Function(p) p.YValues(0)).ToArray()
        MainWindow.Raise(main.chrtAxialRatio, "Click")
        Assert.Equal(curve, main.chrtAxialRatio.Series(0).Points.Select(Function(p) p.YValues(0)).ToArray())
        MainWindow.Raise(main.chrtAxialRatio, "Click")
        main.chkVbarMethod.Checked = True
    End Sub

    <Fact>
    Public Sub StoredResultFillsTheTab()
        Dim main As frmMain = Enter()
        Go(main)
        main.cmbHydration.SelectedIndex = 2
        MainWindow.Type(main.txtHydration, "0.4")
        CurrentResults.ResultsName = "Stored result"
        ' A link to a velocity run that is no longer stored.
        CurrentResults.VelocityExptID = 999
        Dim id As Long = SaveResultRecord(CurrentResults)
        Assert.Equal(id, CurrentResults.ID)
        FillResultList()
        main.tabMain.SelectedIndex = 0
        CurrentResults = New CResult
        Dim index As Integer = Array.IndexOf(ResultListIds, id)
        MainWindow.Answering(DialogResult.OK, Sub() main.cmbResultName.SelectedIndex = index)
        Assert.Equal(id, CurrentResults.ID)
        Assert.Equal(CResult.rsltDelta1State.rsltExact, CurrentResults.Delta1State)
        Assert.Equal(0.4, main.txtHydration.Value, 6)
    End Sub
    <Fact>
    Public Sub ChartMenuCopiesMetafileAndDataSavesPngAndEmfPrintsAndShowsPointValues()
        Dim main As frmMain = Enter()
        Go(main)
        Dim chart As MyMSChart = main.chrtAxialRatio
        Dim points = chart.Series(0).Points
        ' The clipboard holds the copied metafile's handle, as on Windows, and takes the data after it.
        chart.mnuCopyMetafile.PerformClick()
        Using metafile As New Drawing.Imaging.Metafile(CType(Clipboard.GetData(DataFormats.EnhancedMetafile), IntPtr), False)
            Assert.Equal(New Drawing.Rectangle(Drawing.Point.Empty, chart.Size), metafile.GetMetafileHeader().Bounds)
        End Using
        chart.mnuCopyData.PerformClick()
        Dim lines As String() = Clipboard.GetText().Split({vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
        Assert.Equal(points.Count, lines.Length)
        Assert.Equal(points(0).XValue.ToString & vbTab & points(0).YValues(0).ToString, lines(0))

        Dim png As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".png")
        Answering(Sub(f) ChooseFile(f, png), Sub() chart.mnuSavePNG.PerformClick())
        Using image As New Drawing.Bitmap(png)
            Assert.Equal(chart.Size, image.Size)
        End Using

        ' The enhanced metafile holds the chart at its size.
        Dim emf As String = IO.Path.ChangeExtension(png, ".emf")
        Answering(Sub(f) ChooseFile(f, emf), Sub() chart.mnuSaveMetafile.PerformClick())
        Using metafile As New Drawing.Imaging.Metafile(emf)
            Assert.Equal(Drawing.Imaging.MetafileType.Emf, metafile.GetMetafileHeader().Type)
            Assert.Equal(New Drawing.Rectangle(Drawing.Point.Empty, chart.Size), metafile.GetMetafileHeader().Bounds)
        End Using

        ' Page setup, then the print dialog; the page is drawn as print preview draws it.
        Dim preview As New Drawing.Printing.PreviewPrintController
        chart.Printing.PrintDocument.PrintController = preview
        Answering(DialogResult.OK, Sub() chart.mnuPrint.PerformClick())
        Assert.Single(preview.GetPreviewPageInfo())

        ' Hovering over a point gives its x and y in the chart's formats.
        Dim tip As String = Nothing
        AddHandler chart.GetToolTipText, Sub(sender, e) If e.HitTestResult.PointIndex >= 0 Then tip = e.Text
        Dim hit = Enumerable.Range(0, chart.Width * chart.Height).Select(Function(i) New Drawing.Point(i Mod chart.Width, i \ chart.Width)).First(Function(p) chart.HitTest(p.X, p.Y).PointIndex >= 0)
        chart.GetType().GetMethod("OnMouseMove", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(chart, {New MouseEventArgs(MouseButtons.None, 0, hit.X, hit.Y, 0)})
        Dim point = points(chart.HitTest(hit.X, hit.Y).PointIndex)
        Assert.Equal(Format(point.XValue, chart.ToolTipXFormatString) & ", " & Format(point.YValues(0), chart.ToolTipYFormatString), tip)
    End Sub

End Class
