''' <summary>
''' Models a buffer: its water isotope make-up, a solute collection, and density, viscosity and
''' refractive index, each held as an entered value with its temperature plus a calculated value. A
''' bufRhoState per property decides whether Rho20, Visc20 or RI20 returns the entered value as is,
''' converts it to 20 C, or returns the calculated value. GetRhoAtT and GetViscosityAtT carry that
''' 20 C value to another temperature by the ratio of solvent curves that RhoTHeavy and ViscTHeavy
''' mix from the isotope fractions. ConvertSoluteToMolarity turns a solute concentration into
''' molarity, iterating on density where the unit needs it.
''' </summary>
Friend Class CBuffer

#Region "Variables with public property procedures"
    Private mdblRhoIn As Double
    Private mdblRhoInT As Double
    Private mdblRhoCalc As Double
    Private mdblViscosityIn As Double
    Private mdblViscosityInT As Double
    Private mdblViscosityCalc As Double
    Private mdblpH As Double
    Private mdblFractionD2O As Double
    Private mdblFractionH2O18 As Double
    Private mdblFractionD2O18 As Double
    Private mdblFractionH2O As Double
    ''' <summary>
    ''' Recomputed by each isotope fraction setter: True when any of D2O, D2O18 or H2O18 is above
    ''' zero, so setting all three back to 0 clears it. It has no setter of its own, and RhoTHeavy,
    ''' ViscTHeavy, RIatTHeavy and CalculateRI20FromComp skip the isotope terms while it is False.
    ''' </summary>
    Private mblnIsHeavy As Boolean
    Private mdblRefrIndexIn As Double
    Private mdblRefrIndexInT As Double
    Private mdblRefrIndexInLambda As Double
    Private mdblRefrIndexCalc As Double
    Private mvarSolutes As CSolutes
    Private mblnRhoDataIsMissing As Boolean
    Private mblnViscDataIsMissing As Boolean
    Private mblnRIDataIsMissing As Boolean
    Private mstrBufferName As String

    Public ID As Integer
    Public IsDirty As Boolean

    Public Property BufferName() As String
        Get
            Return mstrBufferName
        End Get
        Set(ByVal value As String)
            mstrBufferName = value
        End Set
    End Property

    ''' <summary>
    ''' These three flags are only stored and returned; nothing in this class reads them when
    ''' choosing a value.
    ''' </summary>
    Public Property RhoDataIsMissing() As Boolean
        Get
            Return mblnRhoDataIsMissing
        End Get
        Set(ByVal value As Boolean)
            mblnRhoDataIsMissing = value
        End Set
    End Property

    Public Property ViscDataIsMissing() As Boolean
        Get
            Return mblnViscDataIsMissing
        End Get
        Set(ByVal value As Boolean)
            mblnViscDataIsMissing = value
        End Set
    End Property

    Public Property RIDataIsMissing() As Boolean
        Get
            Return mblnRIDataIsMissing
        End Get
        Set(ByVal value As Boolean)
            mblnRIDataIsMissing = value
        End Set
    End Property


    Public Property Solutes() As CSolutes
        Get
            ' Lazily creates an empty collection, so reads never yield Nothing, even after Nothing
            ' was assigned through the setter.
            If mvarSolutes Is Nothing Then
                mvarSolutes = New CSolutes()
            End If
            Solutes = mvarSolutes
        End Get
        Set(ByVal value As CSolutes)
            mvarSolutes = value
        End Set
    End Property

    Public Property RefrIndexInT() As Double
        Get
            Return mdblRefrIndexInT
        End Get
        Set(ByVal value As Double)
            mdblRefrIndexInT = value
        End Set
    End Property


    Public Property RefrIndexIn() As Double
        Get
            Return mdblRefrIndexIn
        End Get
        Set(ByVal value As Double)
            mdblRefrIndexIn = value
        End Set
    End Property


    Public Property RefrIndexInLambda() As Double
        Get
            Return mdblRefrIndexInLambda
        End Get
        Set(ByVal value As Double)
            mdblRefrIndexInLambda = value
        End Set
    End Property

    Public Property RefrIndexCalc() As Double
        Get
            Return mdblRefrIndexCalc
        End Get
        Set(ByVal value As Double)
            mdblRefrIndexCalc = value
        End Set
    End Property


    Public ReadOnly Property IsHeavy() As Boolean
        Get
            Return mblnIsHeavy
        End Get
    End Property


    ''' <summary>
    ''' Shared by all three property states. Both bufDefault and bufExact make Rho20, Visc20 and
    ''' RI20 return the entered value unconverted, but only bufExact also stops CalculateRhoAtT,
    ''' CalculateViscAtT and CalculateRIAtT from rescaling with temperature, so a bufDefault value
    ''' still follows the solvent curve.
    ''' </summary>
    Public Enum bufRhoState
        bufDefault = -1
        bufExact = 0
        bufStandard = 1
        bufComposition = 2
    End Enum

    '''' ViscosityState tells from what value the temperature corrected (20C)
    '''' Viscosity is  derived.  See CalculateViscAtT.
    Private menumViscosityState As bufRhoState
    Public Property ViscosityState() As bufRhoState
        Get
            Return menumViscosityState
        End Get
        Set(ByVal Valu As bufRhoState)
            menumViscosityState = Valu
        End Set
    End Property


    '''' RhoState tells from what value the temperature corrected (20C)
    '''' buffer density is  derived. 
    Private menumRhoState As bufRhoState
    Public Property RhoState() As bufRhoState
        Get
            Return menumRhoState
        End Get
        Set(ByVal Valu As bufRhoState)
            menumRhoState = Valu
        End Set
    End Property


    ''' <summary>
    ''' Derived on each read as 1 minus the other three fractions, e.g. D2O 0.3 and H2O18 0.05 give
    ''' 0.65; a sum above 1 yields a negative value.
    ''' </summary>
    Public ReadOnly Property FractionH2O() As Double
        Get
            mdblFractionH2O = 1.0 - (mdblFractionD2O + mdblFractionD2O18 + mdblFractionH2O18)
            Return mdblFractionH2O
        End Get
    End Property

    Public Property FractionD2O18() As Double
        Get
            Return mdblFractionD2O18
        End Get
        Set(ByVal value As Double)
            mdblFractionD2O18 = value
            ' Each fraction setter repeats this recomputation and the IsHeavy test, so the three
            ' setters can be called in any order.
            mdblFractionH2O = 1.0 - (mdblFractionD2O + mdblFractionD2O18 + mdblFractionH2O18)
            If mdblFractionD2O18 > 0.0 Or mdblFractionD2O > 0.0 Or mdblFractionH2O18 > 0.0 Then
                mblnIsHeavy = True
            Else
                mblnIsHeavy = False
            End If
        End Set
    End Property

    Public Property FractionH2O18() As Double
        Get
            Return mdblFractionH2O18
        End Get
        Set(ByVal value As Double)
            mdblFractionH2O18 = value
            mdblFractionH2O = 1.0 - (mdblFractionD2O + mdblFractionD2O18 + mdblFractionH2O18)
            If mdblFractionD2O18 > 0.0 Or mdblFractionD2O > 0.0 Or mdblFractionH2O18 > 0.0 Then
                mblnIsHeavy = True
            Else
                mblnIsHeavy = False
            End If
        End Set
    End Property

    Public Property FractionD2O() As Double
        Get
            Return mdblFractionD2O
        End Get
        Set(ByVal value As Double)
            mdblFractionD2O = value
            mdblFractionH2O = 1.0 - (mdblFractionD2O + mdblFractionD2O18 + mdblFractionH2O18)
            If mdblFractionD2O18 > 0.0 Or mdblFractionD2O > 0.0 Or mdblFractionH2O18 > 0.0 Then
                mblnIsHeavy = True
            Else
                mblnIsHeavy = False
            End If
        End Set
    End Property

    Public Property pH() As Double
        Get
            Return mdblpH
        End Get
        Set(ByVal value As Double)
            mdblpH = value
        End Set
    End Property


    Public Property ViscosityInT() As Double
        Get
            Return mdblViscosityInT
        End Get
        Set(ByVal value As Double)
            mdblViscosityInT = value
        End Set
    End Property

    Public Property ViscosityIn() As Double
        Get
            Return mdblViscosityIn
        End Get
        Set(ByVal value As Double)
            mdblViscosityIn = value
        End Set
    End Property

    Public Property ViscosityCalc() As Double
        Get
            Return mdblViscosityCalc
        End Get
        Set(ByVal value As Double)
            mdblViscosityCalc = value
        End Set
    End Property

    Public Property RhoInT() As Double
        Get
            Return mdblRhoInT
        End Get
        Set(ByVal value As Double)
            mdblRhoInT = value
        End Set
    End Property


    Public Property RhoIn() As Double
        Get
            Return mdblRhoIn
        End Get
        Set(ByVal value As Double)
            mdblRhoIn = value
        End Set
    End Property

    Public Property RhoCalc() As Double
        Get
            Return mdblRhoCalc
        End Get
        Set(ByVal value As Double)
            mdblRhoCalc = value
        End Set
    End Property

    Private menumRIState As bufRhoState
    Public Property RIState() As bufRhoState
        Get
            Return menumRIState
        End Get
        Set(ByVal Valu As bufRhoState)
            menumRIState = Valu
        End Set
    End Property
#End Region
    ''' <summary>
    ''' Convergence tolerances for the loops in ConvertSoluteToMolarity: relative change in molarity
    ''' and absolute change in density. The same constants also act as plain scale factors inside
    ''' RhoTD2O, RhoTD2O18, RhoTH2O18 and ViscTWater, so changing them alters those formulas too.
    ''' </summary>
    Const concprecision As Double = 0.00001
    Const rhoprecision As Double = 0.000001

    ''' <summary>
    ''' Creates the solute collection and puts all three states at bufDefault; New calls it first
    ''' and then repeats the state assignments.
    ''' </summary>
    Private Sub Class_Initialize_Renamed()
        mvarSolutes = New CSolutes
        menumRhoState = bufRhoState.bufDefault
        menumViscosityState = bufRhoState.bufDefault
        menumRIState = bufRhoState.bufDefault
    End Sub

    Public Sub New()

        Class_Initialize_Renamed()
        '''' assign defaults to a few of the buffer properties
        menumRhoState = bufRhoState.bufDefault
        ' Density and viscosity start with an entry temperature of 20 C, so under bufStandard the
        ' conversion of a freshly made buffer to 20 C is the identity ratio.
        mdblRhoIn = DefaultRho
        mdblRhoInT = 20.0
        menumRIState = bufRhoState.bufDefault
        mdblRefrIndexIn = DefaultRI
        mdblRefrIndexInLambda = DefaultRIWavelength
        mdblRefrIndexInT = 20.0
        menumViscosityState = bufRhoState.bufDefault
        mdblViscosityIn = DefaultVisc
        mdblViscosityInT = 20.0
        mdblpH = DefaultpH
    End Sub
    Private Sub Class_Terminate_Renamed()

        mvarSolutes = Nothing
    End Sub

    ''' <summary>
    ''' Visc20 picks the 20 C viscosity by ViscosityState, then CalculateViscAtT rescales it to fT;
    ''' with no argument the ratio is 1 and the 20 C value itself comes back.
    ''' </summary>
    Public Overloads Function GetViscosityAtT(Optional ByVal fT As Double = 20.0) As Double
        Return CalculateViscAtT(Visc20, fT)
    End Function

    ''' <summary>
    ''' Density counterpart of GetViscosityAtT: Rho20 chosen by RhoState, then scaled to fT.
    ''' </summary>
    Public Overloads Function GetRhoAtT(Optional ByVal fT As Double = 20.0) As Double
        Return CalculateRhoAtT(Rho20, fT)
    End Function

    ''' <summary>
    ''' Sets solute.Molarity from its Concentration and ConcentrationUnits. Molar, mg/mL, g/mL and
    ''' volume-percent units convert directly; molal and weight-percent need the solution density,
    ''' which itself depends on the molarity, so those cases iterate. other_solutes supplies the
    ''' density and mass of everything else present, so their Molarity values must already be set. A
    ''' unit matching no case leaves Molarity unchanged.
    ''' </summary>
    Public Sub ConvertSoluteToMolarity(ByRef solute As CSolute, ByRef other_solutes As CSolutes)



        Dim OtherRho As Double
        Dim ScoBar As Double
        Dim QTerp As Double
        Dim w1 As Double
        Dim oldrho As Double
        Dim newrho As Double
        Dim counter As Integer
        Dim dblRhoLiq As Double
        Dim blnIsPresent As Boolean
        Dim other_solute As CSolute

        Select Case solute.ConcentrationUnits
            Case CSolute.bufConcentrationUnits.concMolar
                solute.Molarity = solute.Concentration
                Exit Sub
            Case CSolute.bufConcentrationUnits.concMgPerMl
                ' mg/mL equals g/L, so dividing by MW gives mol/L; e.g. 5.844 mg/mL at MW 58.44
                ' gives 0.1 M.
                solute.Molarity = solute.Concentration / solute.MW
                Exit Sub
            Case CSolute.bufConcentrationUnits.concGPerMl
                solute.Molarity = solute.Concentration * 1000 / solute.MW
                Exit Sub
            Case CSolute.bufConcentrationUnits.concPercentByVolume
                ' Volume percent times 10 gives mL of liquid per litre, and times the liquid's
                ' density gives grams; e.g. 5% of a liquid with density 1.26 and MW 92.09 gives
                ' 5*10*1.26/92.09 = 0.684 M.
                solute.Molarity = solute.Concentration * 10 * solute.LiquidDensity / solute.MW
                Exit Sub
            Case CSolute.bufConcentrationUnits.concMolal

                ' OtherRho collects the other solutes' density increments and ScoBar their mass
                ' per litre (Molarity times MW); with no other solutes both stay 0 and the base
                ' density is Rho20Water alone.
                For Each other_solute In other_solutes
                    OtherRho += other_solute.CalcDensityIncrement(blnIsPresent, dblRhoLiq)
                    ScoBar += other_solute.Molarity * other_solute.MW
                Next
                OtherRho += Rho20Water

                '''' Now estimate the density using the old Molarity and a rho estimate
                w1 = solute.Concentration
                ' The first guess takes the molality itself as molarity and the density without
                ' this solute.
                newrho = OtherRho
                ' Each pass stores the estimate, recomputes the density with it, and derives the
                ' next molarity as molality times kilograms of water per litre: (1000 * density
                ' minus the other solutes' mass minus this solute's mass) / 1000. The loop ends
                ' when molarity changes by less than concprecision relative and density by less
                ' than rhoprecision, or after 51 passes.
                Do
                    '''' set the molarity
                    solute.Molarity = w1
                    QTerp = w1
                    ''' set the old rho
                    oldrho = newrho
                    '''' calculate an new rho next time through
                    newrho = OtherRho + solute.CalcDensityIncrement(blnIsPresent, dblRhoLiq)
                    '''' use get a new molar concentration
                    w1 = solute.Concentration * ((1000 * newrho - ScoBar - QTerp * solute.MW) / 1000)
                    counter = counter + 1
                    '''' exit if a silly number of iterations has passed
                Loop Until (Math.Abs((w1 - QTerp) / QTerp) < concprecision And Math.Abs(newrho - oldrho) < rhoprecision) Or counter > 50
                If counter > 50 Then MsgBox("Conversion of molality to molarity did not converge")
                ' QTerp, the molarity the last density was computed from, is kept rather than the
                ' newer w1, so Molarity matches the last density; on non-convergence it is still
                ' written after the message box.
                solute.Molarity = QTerp
            Case CSolute.bufConcentrationUnits.concPercentByWeight '''' convert % by weight to molarity
                '''' first, calculate a new density using the composition expressed
                '''' as the percent by weight

                For Each other_solute In other_solutes
                    OtherRho += other_solute.CalcDensityIncrement(blnIsPresent, dblRhoLiq)
                    ScoBar += other_solute.Molarity * other_solute.MW
                Next
                OtherRho += Rho20Water

                '''' Now estimate the density using the old Molarity and a rho estimate
                w1 = solute.Concentration * 10 * OtherRho / solute.MW
                ' Weight percent times 10 is grams of solute per kilogram of solution, and times
                ' the density gives grams per litre; e.g. 10% at MW 58.44 and density 1.07 gives
                ' 10*10*1.07/58.44 = 1.83 M. The loop then refines the density with each estimate
                ' under the same tolerances and 51-pass limit.
                newrho = OtherRho
                Do
                    QTerp = w1
                    ''' set the old rho
                    oldrho = newrho
                    '''' set the molarity
                    solute.Molarity = QTerp
                    '''' calculate an new rho next time through
                    newrho = OtherRho + solute.CalcDensityIncrement(blnIsPresent, dblRhoLiq)
                    '''' use get a new molar concentration
                    w1 = solute.Concentration * 10 * newrho / solute.MW
                    counter = counter + 1
                    '''' exit if a silly number of iterations has passed
                Loop Until (Math.Abs((w1 - QTerp) / QTerp) < concprecision And Math.Abs(newrho - oldrho) < rhoprecision) Or counter > 50
                If counter > 50 Then MsgBox("Conversion of % by weight to molarity did not converge")
                solute.Molarity = QTerp
        End Select

    End Sub

    ''' <summary>
    ''' Sums each solute's density increment onto the solvent density from RhoTHeavy(20), which
    ''' includes the isotope mix. The result is returned, not stored: RhoCalc and RhoState are left
    ''' to the caller. It reads mvarSolutes directly, bypassing the lazy creation in Solutes.
    ''' </summary>
    Public Function CalculateRho20FromComp() As Double
        Dim SoluteVariable As CSolute
        Dim Rho20 As Double
        Dim blnIsPresent As Boolean
        Dim dblLiqDensity As Double

        For Each SoluteVariable In mvarSolutes


            Rho20 += SoluteVariable.CalcDensityIncrement(blnIsPresent, dblLiqDensity)
        Next
        Return Rho20 + RhoTHeavy(20.0#)
    End Function

    ''' <summary>
    ''' Same pattern for viscosity: solute increments plus ViscTHeavy(20), returned without being
    ''' stored in ViscosityCalc.
    ''' </summary>
    Public Function CalculateVisc20FromComp() As Double
        Dim SoluteVariable As CSolute
        Dim Visc20 As Double
        Dim blnIsPresent As Boolean
        Dim dblLiqDensity As Double

        For Each SoluteVariable In mvarSolutes


            Visc20 += SoluteVariable.CalcViscosityIncrement(blnIsPresent, dblLiqDensity)
        Next
        Return Visc20 + ViscTHeavy(20.0#)
    End Function

    ''' <summary>
    ''' Solute increments are added to a fixed base constant. When the water is heavy, the D2O share
    ''' of the difference between RIofD2O at 20 C and 589.26 nm and that base is added too, e.g.
    ''' FractionD2O 0.5 adds half that difference; D2O18 and H2O18 fractions do not enter.
    ''' </summary>
    Public Function CalculateRI20FromComp() As Double
        Dim SoluteVariable As CSolute
        Dim RI20 As Double
        Dim blnIsPresent As Boolean
        Dim dblLiqDensity As Double
        For Each SoluteVariable In mvarSolutes


            RI20 += SoluteVariable.CalcRefractionIncrement(blnIsPresent, dblLiqDensity)
        Next
        If mblnIsHeavy Then RI20 += mdblFractionD2O * (RIofD2O(20.0, 589.26) - 1.333358508806104)
        Return RI20 + 1.333358508806104
    End Function

    ''' <summary>
    ''' The subtracted term vanishes at 11.24 C and is positive elsewhere, so the result peaks at
    ''' 1.10602 there; rhoprecision serves as the 0.000001 scale of that term.
    ''' </summary>
    Public Function RhoTD2O(ByVal tempc As Double) As Double
        '''' The formulation for rho(T)D2O was taken from:        
        '''' Hard, R. J., Isotope Effects, Techniques of Chemistry, Vol. 6, Part 2,
        '''' ed., Weissberger, John Wiley & Sons, New York, 1974, pg. 769
        Return 1.10602 * (1.0 - 1.0555 * (tempc - 11.24) * (tempc - 11.24) *
        (1.74224 + 482.502 / (tempc - 11.24 + 77.861)) * rhoprecision)
    End Function

    ''' <summary>
    ''' Same form as RhoTD2O, with its maximum of 1.21691 at 11.46 C.
    ''' </summary>
    Public Function RhoTD2O18(ByVal tempc As Double) As Double
        '''' From THCRC, Vol 5, Part2, pg89
        Return 1.21691 * (1.0 - 1.0555 * (tempc - 11.46) * (tempc - 11.46) *
 (1.74224 + 482.502 / (tempc - 11.46 + 77.861)) * rhoprecision)

    End Function

    ''' <summary>
    ''' Same form without the 1.0555 factor, with its maximum of 1.11255 at 4.305 C.
    ''' </summary>
    Public Function RhoTH2O18(ByVal tempc As Double) As Double
        '''' From THCRC, Vol 5, Part2, pg89  
        Return 1.11255 * (1.0 - (tempc - 4.305) * (tempc - 4.305) *
        (1.74224 + 482.502 / (tempc - 4.305 + 77.861)) * rhoprecision)
    End Function

    ''' <summary>
    ''' Under bufExact the 20 C value is returned for any temperature; otherwise it is scaled by the
    ''' solvent density ratio, so the buffer is taken to expand like its solvent.
    ''' CalculateRho20FromT is the inverse and ignores the state.
    ''' </summary>
    Public Function CalculateRhoAtT(ByVal Rho20 As Double, ByVal tempC As Double) As Double
        If menumRhoState = bufRhoState.bufExact Then
            Return Rho20
        Else
            Return Rho20 * RhoTHeavy(tempC) / RhoTHeavy(20.0#)
        End If
    End Function

    Public Function CalculateRho20FromT(ByVal RhoT As Double, ByVal tempC As Double) As Double
        Return RhoT * RhoTHeavy(20.0#) / RhoTHeavy(tempC)
    End Function
    ''' <summary>
    ''' Rational function of Celsius temperature: a fifth-degree numerator over a linear
    ''' denominator, scaled by 0.001000028.
    ''' </summary>
    Private Function RhoTwaterKell(ByVal tempc As Double) As Double
        Dim dblDenominator As Double
        Dim dblNumerator As Double
        Dim SecondNumerator As Double
        Dim ThirdNumerator As Double

        dblDenominator = 1.0 + 0.01687985 * tempc

        dblNumerator = 999.83952 + 16.945176 * tempc
        SecondNumerator = 0.0079870401 * tempc * tempc + 0.000046170461 * tempc * tempc * tempc
        ThirdNumerator = 0.00000010556302 * tempc * tempc * tempc * tempc _
         - 0.00000000028054253 * tempc * tempc * tempc * tempc * tempc
        Return 0.001000028 * (dblNumerator - SecondNumerator + ThirdNumerator) / dblDenominator
    End Function
    ''' <summary>
    ''' Builds one series in tau (from 593 minus absolute temperature) and one in epsilon (from
    ''' absolute temperature minus 232), scales and combines them, and returns 1000 divided by the
    ''' sum. Absolute temperature must stay between 232 and 593 for both denominators to stay
    ''' positive.
    ''' </summary>
    Public Function RhoTwater(ByVal tempc As Double) As Double
        Dim tau As Double
        Dim termone As Double
        Dim termtwo As Double
        tau = 10.0 / (593.0 - tempc - DegKelvin)
        Dim epsilon As Double = 10.0 / (tempc + DegKelvin - 232.0)
        termone = 0.0193763157 + 6744.58446 * tau ^ 4 + -222521.604 * tau ^ 5 + 100231247.0 * tau ^ 7 + -1635521180.0# * tau ^ 8 + 8322996580.0# * tau ^ 9

        termone += 0.00578545292 * epsilon + -0.0153195665 * epsilon ^ 2 + 0.0311337859 * epsilon ^ 3 _
            + -0.0423546241 * epsilon ^ 4 + 0.0338713507 * epsilon ^ 5 + -0.0119946761 * epsilon ^ 6

        termone = termone * 100 * 461.51805
        termtwo = -0.0000075245878 * tau + -0.013767418 * tau ^ 3 + 10.627293 * tau ^ 5 + -204.57795 * tau ^ 6 + 1203.7414 * tau ^ 7

        termtwo += -0.000003109147 * epsilon + 0.000028964919 * epsilon ^ 3 + -0.00013112763 * epsilon ^ 4 + 0.00030410453 * epsilon ^ 5 _
            + -0.00039034594 * epsilon ^ 6 + 0.00023403117 * epsilon ^ 7 + -0.000048510101 * epsilon ^ 9
        termtwo = termtwo * 461.51805 * 1000
        termone += termtwo * 0.01325

        Return 1000.0 / termone
    End Function

    ''' <summary>
    ''' A fitted power law: a quartic in tempc + 47.816 raised to -1.53026.
    ''' </summary>
    Private Function ViscTWaterCho(ByVal tempc As Double) As Double
        '''' To calculate the viscosity of water from 0 to 20C
        Dim tempt As Double = tempc + 47.816
        Return 8.0225336 * (tempt + 0.0034741 * tempt * tempt - _
        0.000017413 * tempt * tempt * tempt + 0.000000027719 _
             * tempt * tempt * tempt * tempt) ^ (-1.53026)
    End Function
    ''' <summary>
    ''' rho_bar here is absolute temperature over 300; the result is a sum of four inverse powers of
    ''' it scaled by concprecision (0.00001).
    ''' </summary>
    Public Function ViscTWater(ByVal tempc As Double) As Double
        '''' Using the Iapws formulation for Water viscosity, pg 4 of 9.
        '''' For tempc below 370   
        Dim rho_bar As Double = (tempc + DegKelvin) / 300.0
        Return concprecision * (280.68 * rho_bar ^ -1.9 + 511.45 * rho_bar ^ -7.7 + 61.131 * rho_bar ^ -19.6 + 0.45903 * rho_bar ^ -40)

    End Function

    Public Function ViscTD2O(ByVal tempc As Double) As Double
        '''' The formulation for ViscTD2O was taken from:        
        '''' Hard, R. J., Isotope Effects, Techniques of Chemistry, Vol. 6, Part 2,
        '''' ed., Weissberger, John Wiley & Sons, New York, 1974, pg. 769
        Dim tempt As Double = tempc + 41.318
        Return 8.8560402 * (tempt + 0.002799 * tempt * tempt _
            - 0.000016342 * tempt * tempt * tempt _
            + 0.0000000290670000000000 * tempt * tempt * tempt * tempt) ^ (-1.55255)
    End Function
    ''' <summary>
    ''' D2O18 is taken as a fixed 4.62% more viscous than D2O at every temperature.
    ''' </summary>
    Public Function ViscTD2O18(ByVal tempc As Double) As Double
        Return 1.0462 * ViscTD2O(tempc)
    End Function
    ''' <summary>
    ''' The factor over water drifts linearly with temperature: 1.0535 at 25 C and 1.0535 +
    ''' 0.000111*5 = 1.054055 at 20 C.
    ''' </summary>
    Public Function ViscTH2O18(ByVal tempc As Double) As Double
        Return (1.0535 - 0.000111 * (tempc - 25.0)) * ViscTWater(tempc)
    End Function

    ''' <summary>
    ''' Weights each isotope's density by its fraction, e.g. FractionD2O 0.3 alone gives
    ''' 0.7*RhoTwater + 0.3*RhoTD2O. When IsHeavy is False pure water is used.
    ''' </summary>
    Public Function RhoTHeavy(ByVal tempc As Double) As Double
        If IsHeavy Then
            '''' if a good vaule for mol fraction is not given approximating it like this
            '''' results in error of less than 0.005% or so
            '''' no, better to enforce it
            Dim density As Double = FractionH2O * RhoTwater(tempc)
            If FractionD2O > 0.0 Then density += FractionD2O * RhoTD2O(tempc)
            If FractionD2O18 > 0.0 Then density += FractionD2O18 * RhoTD2O18(tempc)
            If FractionH2O18 > 0.0 Then density += FractionH2O18 * RhoTH2O18(tempc)
            Return density
        Else
            Return RhoTwater(tempc)
        End If
    End Function
    ''' <summary>
    ''' Same weighting for refractive index, but only D2O has its own term; D2O18 and H2O18
    ''' fractions only reduce the water share.
    ''' </summary>
    Public Function RIatTHeavy(ByVal tempc As Double, ByVal lambda As Double) As Double
        If IsHeavy Then
            '''' if a good vaule for mol fraction is not given approximating it like this
            '''' results in error of less than 0.005% or so
            '''' no, better to enforce it
            Dim RI As Double = FractionH2O * RIofWater(tempc, lambda)
            If FractionD2O > 0.0 Then RI += FractionD2O * RIofD2O(tempc, lambda)
            Return RI
        Else
            Return RIofWater(tempc, lambda)
        End If
    End Function

    ''' <summary>
    ''' Viscosity counterpart of RhoTHeavy with the same fraction weights.
    ''' </summary>
    Public Function ViscTHeavy(ByVal tempc As Double) As Double
        If IsHeavy Then
            '''' if a good vaule for mol fraction is not given approximating it like this
            '''' results in error of less than 0.005% or so
            '''' no, better to enforce it
            Dim Visc As Double = FractionH2O * ViscTWater(tempc)
            If FractionD2O > 0.0 Then Visc += FractionD2O * ViscTD2O(tempc)
            If FractionD2O18 > 0.0 Then Visc += FractionD2O18 * ViscTD2O18(tempc)
            If FractionH2O18 > 0.0 Then Visc += FractionH2O18 * ViscTH2O18(tempc)
            Return Visc
        Else
            Return ViscTWater(tempc)
        End If
    End Function

    ''' <summary>
    ''' As with density, bufExact returns the 20 C value unchanged; other states scale it by the
    ''' solvent viscosity ratio, e.g. if ViscTHeavy at tempC is 0.9 of its 20 C value the result is
    ''' 0.9*Vis20. CalculateVisc20FromT is the inverse and ignores the state.
    ''' </summary>
    Public Function CalculateViscAtT(ByVal Vis20 As Double, ByVal tempC As Double) As Double
        If menumViscosityState = bufRhoState.bufExact Then
            Return Vis20
        Else
            Return Vis20 * ViscTHeavy(tempC) / ViscTHeavy(20.0#)
        End If
    End Function
    Public Function CalculateVisc20FromT(ByVal VisT As Double, ByVal tempC As Double) As Double
        Return VisT * ViscTHeavy(20.0#) / ViscTHeavy(tempC)
    End Function
    ''' <summary>
    ''' TK is absolute temperature over DegKelvin, lbar the wavelength over 589 and RhoBar the water
    ''' density. PhiBar is a polynomial in these times RhoBar, and the index is recovered by
    ''' inverting (n^2-1)/(n^2+2) = PhiBar. Pure water only; RIatTHeavy mixes in D2O.
    ''' </summary>
    Public Function RIofWater(ByVal tempC As Double, ByVal lambda As Double) As Double
        Dim TK As Double
        TK = (DegKelvin + tempC) / DegKelvin
        Dim RhoBar As Double
        RhoBar = RhoTwater(tempC)
        Dim lbar As Double
        lbar = lambda / 589.0
        Dim PhiBar As Double
        PhiBar = 0.244257733 + 0.00974634476 * RhoBar - 0.00373234996 * TK
        PhiBar += 0.000268678472 * lbar * lbar * TK + 0.0015892057 / (lbar * lbar) + 0.00245934259 / (lbar _
                * lbar - 0.052533556804)
        PhiBar += 0.90070492 / (lbar * lbar - 29.516804445969) - 0.0166626219 * RhoBar * RhoBar
        PhiBar *= RhoBar
        Return Math.Sqrt((2 * PhiBar + 1) / (1 - PhiBar))
    End Function

    ''' <summary>
    ''' Polynomial in wavelength and absolute temperature; adding RIofAir minus 1 shifts it by the
    ''' air's refractivity at the same temperature and wavelength.
    ''' </summary>
    Public Function RIofD2O(ByVal tempC As Double, ByVal lambda As Double) As Double
        Dim dblTempK As Double = tempC + DegKelvin
        Dim dblN As Double
        '''' Note that this equation gives RI of D2O at R.T. only
        dblN = 1.0244 + 3329.2 / (lambda * lambda) + 0.0026048 * dblTempK
        dblN += -1.63 * dblTempK / (lambda * lambda) + -0.00000724800000000000 * dblTempK * dblTempK + 0.00000000615 * dblTempK * dblTempK * dblTempK
        Return dblN + (RIofAir(tempC, lambda) - 1)
    End Function

    Public Function RIofAir(ByVal tempC As Double, ByVal lambda As Double) As Double
        Dim RIT20 As Double
        Dim lbar As Double
        ' Each dispersion term divides by a constant minus lbar squared, so lambda must be
        ' nonzero. The refractivity is then scaled from 288.15 K inversely with absolute temperature.
        lbar = 1000 / lambda
        RIT20 = 0.00000001 * (5792105 / (238.0185 - lbar * lbar) + 167917 / (57.362 - lbar * lbar))
        Return 1.0 + RIT20 * (DegKelvin + 15) / (tempC + DegKelvin)
    End Function

    ''' <summary>
    ''' Moves an index from the 20 C, 589.26 nm reference to tempC and lambda by the solvent ratio,
    ''' so both temperature and wavelength change; bufExact skips this. CalculateRI20FromT converts
    ''' back toward the reference.
    ''' </summary>
    Public Function CalculateRIAtT(ByVal RI20 As Double, ByVal tempC As Double, ByVal lambda As Double) As Double
        If menumRIState = bufRhoState.bufExact Then
            Return RI20
        Else
            Return RI20 * RIatTHeavy(tempC, lambda) / RIatTHeavy(20.0#, 589.26)
        End If
    End Function
    Public Function CalculateRI20FromT(ByVal RIT As Double, ByVal tempC As Double, ByVal lambda As Double) As Double
        Return RIT * RIatTHeavy(20.0#, 589.26) / RIatTHeavy(tempC, lambda)
    End Function
    ''' <summary>
    ''' Under bufStandard RhoIn is taken as measured at RhoInT and converted to 20 C. Under
    ''' bufComposition RhoCalc is returned as stored, since nothing in this class fills it;
    ''' bufDefault falls through to RhoIn unconverted.
    ''' </summary>
    Public Function Rho20() As Double
        If menumRhoState = bufRhoState.bufExact Then
            Return mdblRhoIn
        ElseIf menumRhoState = bufRhoState.bufStandard Then
            Return CalculateRho20FromT(mdblRhoIn, mdblRhoInT)
        ElseIf menumRhoState = bufRhoState.bufComposition Then
            Return mdblRhoCalc
        Else
            '''' catch if rho-state is unknown, I think that can't happen currently
            Return mdblRhoIn
        End If
    End Function

    ''' <summary>
    ''' Same dispatch as Rho20, using ViscosityState and the viscosity fields.
    ''' </summary>
    Public Function Visc20() As Double
        If menumViscosityState = bufRhoState.bufExact Then
            Return mdblViscosityIn
        ElseIf menumViscosityState = bufRhoState.bufStandard Then
            Return CalculateVisc20FromT(mdblViscosityIn, mdblViscosityInT)
        ElseIf menumViscosityState = bufRhoState.bufComposition Then
            Return mdblViscosityCalc
        Else
            '''' catch if state is unknown, I think that can't happen currently
            Return mdblViscosityIn
        End If
    End Function
    ''' <summary>
    ''' Same dispatch using RIState; under bufStandard both RefrIndexInT and RefrIndexInLambda are
    ''' converted to the 20 C, 589.26 nm reference.
    ''' </summary>
    Public Function RI20() As Double
        If menumRIState = bufRhoState.bufExact Then
            Return mdblRefrIndexIn
        ElseIf menumRIState = bufRhoState.bufStandard Then
            Return CalculateRI20FromT(mdblRefrIndexIn, mdblRefrIndexInT, mdblRefrIndexInLambda)
        ElseIf menumRIState = bufRhoState.bufComposition Then
            Return mdblRefrIndexCalc
        Else
            '''' catch if state is unknown, I think that can't happen currently
            Return mdblRefrIndexIn
        End If
    End Function

End Class
