''' <summary>The Results tab, entered as the user enters it, with CResult as the form joins them.</summary>
Public Class ResultsTests

    ''' <summary>A 66 kDa protein, vbar 0.733, s20,w 4.4 S, with the vbar method.</summary>
    Private Shared Function Prepare() As frmMain
        Dim main As frmMain = MainWindow.Loaded()
        main.tabMain.SelectedIndex = 0
        CurrentSample.MW = 66000
        CurrentSample.MWState = CSample.sampMWState.sampExact
        CurrentSample.VBar20 = 0.733
        CurrentVelExp = New CVelocityExperiment With {.Sstar = 4.4E-13, .Temperature = 20, .Vbar = 0.733, .Rho = Rho20Water, .Viscosity = Vis20Water}
        CurrentVelExp.CalcS20w()
        CurrentResults.RState = CResult.rsltRState.rsltVbar
        CurrentResults.fState = CResult.rsltfState.rsltFrom_S
        Return main
    End Function

    <Fact>
    Public Sub FrictionalRatioFromSedimentationCoefficient()
        Dim main As frmMain = Prepare()
        Assert.Empty(MainWindow.Answering(DialogResult.OK, Sub() main.tabMain.SelectedIndex = 3))
        Assert.Equal(3, main.tabMain.SelectedIndex)
        ' f = M (1 - vbar rho) / (NA s); f0 = 6 pi eta R0 with R0 = (3 M vbar / (4 pi NA))^(1/3).
        Dim r0 As Double = (3 * 66000 * 0.733 / (4 * Math.PI * 6.02214076E+23)) ^ (1 / 3)
        Dim f As Double = 66000 * (1 - 0.733 * Rho20Water) / (6.02214076E+23 * 4.4E-13)
        Assert.Equal(f / (6 * Math.PI * Vis20Water * r0), main.txtFoverF0.Value, 2)
        Assert.InRange(main.txtFoverF0.Value, 1.25, 1.4)
    End Sub

    <Fact>
    Public Sub EntryNeedsMolarMassAndAnSOrDValue()
        Dim main As frmMain = Prepare()
        CurrentSample.MWState = CSample.sampMWState.sampUnknown
        Dim said As List(Of String) = MainWindow.Answering(DialogResult.OK, Sub() main.tabMain.SelectedIndex = 3)
        Assert.NotEqual(3, main.tabMain.SelectedIndex)
        Assert.Contains(said, Function(s) s.Contains("molar mass must be known"))
        ' s20,w known only uncorrected for concentration (ks unknown) is enough.
        CurrentSample.MWState = CSample.sampMWState.sampExact
        Assert.Equal(CVelocityExperiment.expS020wState.expUnknown, CurrentVelExp.S020wState)
        Assert.Empty(MainWindow.Answering(DialogResult.OK, Sub() main.tabMain.SelectedIndex = 3))
        Assert.Equal(3, main.tabMain.SelectedIndex)
    End Sub

    <Fact>
    Public Sub FrictionalRatioBelowOneIsRefused()
        Dim main As frmMain = Prepare()
        ' 10 S is too fast for a 66 kDa protein: f/f0 comes out below 1.
        CurrentVelExp.Sstar = 1.0E-12
        CurrentVelExp.CalcS20w()
        Dim said As List(Of String) = MainWindow.Answering(DialogResult.OK, Sub() main.tabMain.SelectedIndex = 3)
        Assert.InRange(main.txtFoverF0.Value, 0.1, 0.99)
        Assert.Contains(said, Function(s) s.Contains("f/fo ratio is < 1"))
    End Sub
End Class
