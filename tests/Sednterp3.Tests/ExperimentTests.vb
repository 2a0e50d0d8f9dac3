''' <summary>The Experimental Data tab and the extrapolation form, through the form's own handlers.</summary>
<Collection("Main window")>
Public Class ExperimentTests

    Private Const RErg As Double = 83144626.1815324

    ''' <summary>A new form showing the given experiment page: 0 velocity, 1 equilibrium, 2 diffusion.</summary>
    Private Shared Function Page(index As Integer) As frmMain
        Dim main As frmMain = MainWindow.Loaded()
        main.tabMain.SelectedIndex = 0
        main.mnuFileNew.PerformClick()
        main.tabMain.SelectedIndex = 2
        main.tabExperimentTypes.SelectedIndex = index
        Return main
    End Function

    Private Shared Function S20w(s As Double, t As Double, vbar As Double, rho As Double, eta As Double) As Double
        Return s * (1 - (vbar + 0.000425 * (20 - t)) * Rho20Water) * eta / ((1 - vbar * rho) * Vis20Water)
    End Function

    <Fact>
    Public Sub VelocityCorrectsSToWaterAt20AndGivesMolarMassFromD()
        Dim main As frmMain = Page(0)
        MainWindow.Type(main.txtVelT, "25")
        Dim eta As Double = CurrentVelExp.Viscosity, rho As Double = CurrentVelExp.Rho
        Assert.Equal(CurrentVelBuffer.ViscTWater(25), eta, 8)
        MainWindow.Type(main.txtVelVbar, "0.73")
        MainWindow.Type(main.txtS, "4.5")
        Dim s As Double = S20w(4.5E-13, 25, 0.73, rho, eta)
        Assert.Equal(s * 1.0E+13, main.txtS20wFromVel.Value * 1.0E+13, 6)
        ' s and D give M = s R T / (D (1 - vbar rho)) and the buoyant mass s R T / D.
        main.optSandD.Checked = True
        MainWindow.Type(main.txtVelD, "6")
        Assert.Equal(4.5E-13 * RErg * 298.15 / (6.0E-07 * (1 - 0.73 * rho)), main.txtMfromVel.Value, 0)
        Assert.Equal(4.5E-13 * RErg * 298.15 / 6.0E-07, main.txtMbFromVel.Value, 0)
        ' The sample may take its molar mass from this experiment.
        MainWindow.Raise(main.chkMassFromVel, "Click")
        Assert.Equal(CSample.sampMWState.sampSoverDVel, CurrentSample.MWState)
        Assert.Equal(main.txtMfromVel.Value, CurrentSample.MW)
        ' With a known ks the value is extrapolated to zero concentration: s0 = s / (1 - ks c).
        MainWindow.Type(main.txtVelKs, "10")
        MainWindow.Type(main.txtVelC, "2")
        Assert.Equal(s / (1 - 0.01 * 2) * 1.0E+13, main.txtS20wFromVel.Value * 1.0E+13, 6)
        ' From s0,20w and D0,20w, M and Mb are those of water at 20 °C, with vbar at 20 °C.
        Dim s0 As Double = main.txtS20wFromVel.Value, d0 As Double = main.txtD20wFromVel.Value
        Assert.Equal(s0 * RErg * 293.15 / (d0 * (1 - (0.73 + 0.000425 * (20 - 25)) * Rho20Water)), main.txtMfromVel.Value, 0)
        Assert.Equal(s0 * RErg * 293.15 / d0, main.txtMbFromVel.Value, 0)
        ' In "Both s and M" mode the sample takes the M typed for the run.
        main.optSandM.Checked = True
        MainWindow.Type(main.txtVelD, "66000")
        MainWindow.Raise(main.chkMassFromVel, "Click")
        Assert.Equal(66000.0, CurrentSample.MW)
    End Sub

    <Fact>
    Public Sub EquilibriumConvertsBetweenMolarMassBuoyantMassAndSigma()
        Dim main As frmMain = Page(1)
        main.optEqUnitsTrue.Checked = True
        MainWindow.Type(main.txtEqT, "20")
        MainWindow.Type(main.txtEqVbar, "0.73")
        MainWindow.Type(main.txtEqRho, "1")
        MainWindow.Type(main.txtEqResult, "50000")
        Assert.Equal("(need RPM)", main.txtSigmaCalc.Text)
        MainWindow.Type(main.txtRPM, "20000")
        Dim omega As Double = 2 * Math.PI * 20000 / 60
        Assert.Equal(50000 * 0.27 * omega * omega / (RErg * 293.15), main.txtSigmaCalc.Value, 4)
        Assert.Equal(50000 * 0.27, main.txtMb.Value, 3)
        ' The sample takes its molar mass from this experiment, and follows a new result.
        MainWindow.Raise(main.chkMassFromEq, "Click")
        Assert.Equal(CSample.sampMWState.sampSedEq, CurrentSample.MWState)
        Assert.Equal(50000.0, CurrentSample.MW)
        MainWindow.Type(main.txtEqResult, "60000")
        Assert.Equal(60000.0, CurrentSample.MW)
    End Sub

    <Fact>
    Public Sub DiffusionCorrectsDAndGivesStokesRadius()
        Dim main As frmMain = Page(2)
        main.optMeasuredD.Checked = True
        MainWindow.Type(main.txtDiffT, "25")
        Dim eta As Double = CurrentDiffExp.Viscosity
        MainWindow.Type(main.txtDiffD, "6")
        Dim d20 As Double = 6.0E-07 * eta * 293.15 / (Vis20Water * 298.15)
        Assert.Equal(d20 * 10000000.0, main.txtD20wFromDiff.Value * 10000000.0, 6)
        ' Stokes radius from D20,w: kT / (6 pi eta20,w D20,w).
        Assert.Equal(1.380649E-16 * 293.15 / (6 * Math.PI * Vis20Water * d20), CurrentDiffExp.Rstokes, 13)
    End Sub

    ''' <summary>Fills the extrapolation form's grid with (concentration, value) rows.</summary>
    Private Shared Sub Enter(f As frmExtrapolate, points As Double(,))
        For i As Integer = 0 To points.GetUpperBound(0)
            Dim row As Integer = f.grdDataEntry.Rows.Add()
            f.grdDataEntry.Rows(row).Cells(0).Value = points(i, 0)
            f.grdDataEntry.Rows(row).Cells(1).Value = points(i, 1)
        Next
    End Sub

    <Fact>
    Public Sub DilutionSeriesGivesKsAndS0ThatTheExperimentUses()
        Dim main As frmMain = Page(0)
        MainWindow.Type(main.txtVelVbar, "0.73")
        MainWindow.Type(main.txtS, "4.5")
        Dim ksShown As Double, s0Shown As Double
        ' s = s0 / (1 + ks c) with s0 = 5 S and ks = 0.01 mL/mg: 1/s is a line with intercept 0.2
        ' and slope 0.002.
        Dim points As Double(,) = {{1, 5 / 1.01}, {2, 5 / 1.02}, {4, 5 / 1.04}, {8, 5 / 1.08}}
        Dim said As List(Of String) = MainWindow.Answering(
            Sub(f)
                Dim ex As frmExtrapolate = DirectCast(f, frmExtrapolate)
                ex.optStandard.Checked = True
                Enter(ex, points)
                ex.chkReturnIntercept.Checked = True
                ex.cmdFit.PerformClick()
                ksShown = ex.txtKs.Value
                s0Shown = ex.txtS020w.Value
                Assert.True(ex.chrtDataFit.Series(1).Points.Count > 0)
                ex.cmdDone.PerformClick()
            End Sub, Sub() MainWindow.Raise(main.chkEvalKs, "Click"))
        Assert.Equal(0.01, ksShown, 9)
        Assert.Equal(5.0, s0Shown, 6)
        Assert.Equal(ksShown, CurrentVelExp.Ks, 9)
        Assert.Equal(CVelocityExperiment.expS020wState.expFromFit, CurrentVelExp.S020wState)
        Assert.Equal(5.0, CurrentVelExp.S20w * 1.0E+13, 6)
    End Sub

    <Fact>
    Public Sub DilutionFitNeedsThreePoints()
        Dim main As frmMain = Page(2)
        Dim said As New List(Of String)
        MainWindow.Answering(
            Sub(f)
                If TypeOf f Is frmExtrapolate Then
                    Dim ex As frmExtrapolate = DirectCast(f, frmExtrapolate)
                    Enter(ex, {{1, 6.0}, {2, 6.1}})
                    said.AddRange(MainWindow.Answering(DialogResult.OK, Sub() ex.cmdFit.PerformClick()))
                    Assert.Equal(0.0, WorkingDilution.Slope)
                    ex.cmdCancel.PerformClick()
                End If
            End Sub, Sub() MainWindow.Raise(main.chkEvaluateKD1, "Click"))
        Assert.Contains(said, Function(s) s.Contains("at least 3 data points"))
    End Sub

    <Fact>
    Public Sub StoredExperimentLoadsWithItsSampleAndBufferAndResorts()
        Dim main As frmMain = Page(0)
        CurrentSample.SampleName = "Sample of run A"
        CurrentSample.MW = 50000
        CurrentSample.MWState = CSample.sampMWState.sampExact
        Dim sampleId As Long = SaveSampleRecord(CurrentSample)
        CurrentBuffer.BufferName = "Buffer of run A"
        Dim bufferId As Long = SaveBufferRecord(CurrentBuffer)
        Dim early As New CVelocityExperiment With {.ExperimentName = "Z run", .ExpDate = New Date(2001, 1, 1), .Sstar = 4.0E-13, .Temperature = 20, .SampleID = CInt(sampleId), .BufferID = CInt(bufferId)}
        Dim late As New CVelocityExperiment With {.ExperimentName = "A run", .ExpDate = New Date(2002, 1, 1), .Sstar = 3.0E-13, .Temperature = 20}
        Dim earlyId As Long = SaveVelExptRecord(early)
        SaveVelExptRecord(late)
        FillSampleList()
        FillBufferList()
        main.mnuFileNew.PerformClick()
        ' Sorted by name (the sort box's second choice), "Z run" comes last.
        main.cmbVelExpSort.SelectedIndex = 1
        Assert.Equal(earlyId, VelExpListIds(VelExpListIds.Length - 1))
        MainWindow.Answering(DialogResult.OK, Sub() main.cmbVelExpName.SelectedIndex = Array.IndexOf(VelExpListIds, earlyId))
        Assert.Equal(4.0, CurrentVelExp.Sstar * 1.0E+13, 6)
        Assert.Equal(sampleId, CLng(CurrentSample.ID))
        Assert.Equal(50000.0, CurrentSample.MW)
        Assert.Equal(bufferId, CLng(CurrentBuffer.ID))
        Assert.Equal("Buffer of run A", CurrentBuffer.BufferName)
    End Sub
End Class
