''' <summary>The calculation classes, through their own code.</summary>
Public Class CalculationTests

    Private Shared Function Series(a As Double, c As Double, d As Double) As CSoluteData
        Return New CSoluteData With {.a = a, .c = c, .d = d, .MaxC = 5}
    End Function

    <Fact>
    Public Sub BufferDensityAndViscosityAddEachSolutesIncrementToWater()
        Dim buffer As New CBuffer
        ' 0.5 M of a solute with density 0.9982 + 0.04 M - 0.0006 M^2 and relative viscosity
        ' 1 + 0.08 M: the increments are 0.01985 g/mL and 0.04 times the viscosity of water.
        buffer.Solutes.Add(Series(0.9982, 4.0, -0.6), Series(1, 8.0, 0), Nothing, True, True, False, 0.5, 58.44, 0, 0.5, CSolute.bufConcentrationUnits.concMolar)
        Assert.Equal(buffer.RhoTwater(20) + 0.01985, buffer.CalculateRho20FromComp(), 6)
        Assert.Equal(buffer.ViscTWater(20) + 0.04 * Vis20Water, buffer.CalculateVisc20FromComp(), 7)
    End Sub

    <Fact>
    Public Sub PolypeptideMolarMassAndVbarComeFromItsResidues()
        Dim peptide As New CPolypeptide With {.AddCovolume = False, .AddTerminii = False}
        peptide.Add(New AminoAcid With {.ComponentName = "Glycine", .NameThree = "GLY", .MW = 57.0519, .Vbar = 0.64, .Moles = 2})
        peptide.Add(New AminoAcid With {.ComponentName = "Alanine", .NameThree = "ALA", .MW = 71.0788, .Vbar = 0.74, .Moles = 1})
        ' Gly-Gly-Ala: 2 x 57.0519 + 71.0788 + one water for the chain ends.
        Assert.Equal(203.1979, peptide.CalcMW(), 4)
        Assert.Equal((2 * 57.0519 * 0.64 + 71.0788 * 0.74) / (2 * 57.0519 + 71.0788), peptide.CalcVbar(), 6)
        ' With the termini, one water's mass and TerminiiVolume are added per chain.
        peptide.AddTerminii = True
        Assert.Equal((2 * 57.0519 * 0.64 + 71.0788 * 0.74 + TerminiiVolume) / 203.1979, peptide.CalcVbar(), 6)
    End Sub

    <Fact>
    Public Sub SigmaConvertsToMolarMassAndBack()
        Dim exp As EqExperimentClass = CurrentEqExp
        exp.EquilibriumUnits = EqExperimentClass.expEquilUnits.expTrueMass
        exp.EquilibriumData = 50000
        exp.EquilibriumDataState = EqExperimentClass.expEquilDataState.expKnown
        exp.RPM = 20000
        exp.RPMState = EqExperimentClass.expEquilDataState.expKnown
        exp.Temperature = 20
        exp.Vbar = 0.73
        exp.Rho = 1.0
        ' sigma = M (1 - vbar rho) omega^2 / (R T), omega = 2 pi rpm / 60.
        Dim omega As Double = 2 * Math.PI * 20000 / 60
        Dim sigma As Double = exp.CalcSigmaFromMw()
        Assert.Equal(50000 * 0.27 * omega * omega / (83144626.1815324 * 293.15), sigma, 4)
        exp.EquilibriumUnits = EqExperimentClass.expEquilUnits.expSigma
        exp.EquilibriumData = sigma
        Assert.Equal(50000, exp.CalcMwFromSigma(), 1)
        Assert.Equal(50000 * 0.27, exp.CalcMbFromSigma(), 1)
    End Sub

    <Fact>
    Public Sub SedimentationCoefficientIsCorrectedToWaterAt20C()
        Dim vel As New CVelocityExperiment With {.Sstar = 4.5, .Temperature = 25, .Vbar = 0.73, .Rho = 1.0, .Viscosity = 0.0091}
        vel.CalcS20w()
        ' s20,w = s* (1 - vbar20 rho20,w) eta / ((1 - vbar rho) eta20,w), vbar20 = vbar - 0.000425 (25 - 20).
        Dim expected As Double = 4.5 * (1 - (0.73 - 0.000425 * 5) * Rho20Water) * 0.0091 / ((1 - 0.73) * Vis20Water)
        Assert.Equal(expected, vel.S20w, 6)
    End Sub
End Class
