''' <summary>
''' A sample is a defined set of components. Only one sample object exists
''' in the current verion of SEDNTERP. However, samples can be stored within
''' the database and recalled for use as analytes or ligands in the analysis programs.
''' </summary>
Friend Class CSample
    Public Enum sampVbarState
        sampDefault = -1
        sampLocked = 0
        sampStandard = 1
        sampComposition = 2
    End Enum
    'this value reflects the pH state used to calculate delta1, the hydration
    'parameter: unknown, pH 4 or less, or pH over 4.
    Public Enum sampdelta1CompState
        samppH_over_4 = -1
        sampUnknown = 0
        samppH_4_or_less = 1
    End Enum
    Public Enum sampKsState
        sampDefault = -1
        sampUnknown = 0
        sampKnown = 1
        sampEvaluate = 2
    End Enum
    Public Enum sampKDState
        sampDefault = -1
        sampUnknown = 0
        sampKnown = 1
        sampEvaluate = 2
    End Enum
    'which method determined delta1
    Public Enum sampDelta1State
        sampUnknown = 0
        ''' <summary>
        ''' Here sampDefault is 1, while the other state enums use -1 for their default, so compare
        ''' by member name, not by number.
        ''' </summary>
        sampDefault = 1
        sampExact = 2
        sampComposition = 3
        sampProlate = 4
        sampOblate = 5
        sampRod = 6
        sampDisk = 7
    End Enum
    Public Enum sampMWState
        sampUnknown = 0
        sampExact = 1
        sampComposition = -1
        sampSedEq = 2
        sampSoverDVel = 3
        sampSoverD = 4
    End Enum

    Private mdblMW As Double
    Private mdblVbarCalc As Double
    Private mdblVbar20 As Object
    Private mdblKs As Double
    Private mdblKD As Double
    Private mdblDelta1 As Double
    ''' <summary>
    ''' This default of 2 affects mass, charge and extinction only when IsOligomer is True.
    ''' </summary>
    Private mintNMer As Integer = 2
    Private mintUseDenaturant As Integer
    Private mdblVbarIn As Double
    ''' <summary>
    ''' Holds a single zero element until CalcExtinctions resizes it.
    ''' </summary>
    Private mdblExtinctions(0, 0) As Double
    Private mdblVbarInT As Double
    Private mstrSampleName As String
    Private mdblDndcCalc As Double
    Private mvarPolypeptide As CPolypeptide
    Private mvarConjugates As CComponents

    Public ID As Integer
    Public IsOligomer As Boolean = False
    Public s_DilutionSeriesID As Integer
    Public D_DilutionSeriesID As Integer
    Public IsDirty As Boolean = False
    
    ''' <summary>
    ''' In the current version of SEDNTERP, only one sample exists at any time, but can be stored for use as analyte, ligand, standard. VbarIn is the working value for the partial specific volume. It is stored along with VBar20 which is the partial specific volume extrapolated to 20°C via VBar20 = Vbar - 0.000425(T-20). VbarInT is the temperature in degrees Celsius at which VbarIn was measured (usually 20°C but 4 can be used).
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property VbarIn() As Double
        Get
            Return mdblVbarIn
        End Get
        Set(value As Double)
            mdblVbarIn = value
        End Set
    End Property

    ''' <summary>
    ''' In the current version of SEDNTERP, only one sample exists at any time, but can be stored for use as analyte, ligand, standard. This is the working value for the partial specific volume. It is stored along with VBar20 which is the partial specific volume extrapolated to 20°C via VBar20 = Vbar - 0.000425(T-20). VbarInT is the temperature in degrees Celsius at which VbarIn was measured (usually 20°C but 4 can be used).
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property VBar20() As Double
        Get
            ' The value is stored as Object and converted on read. The constructor sets it to
            ' DefaultVBar.
            Return CDbl(mdblVbar20)
        End Get
        Set(value As Double)
            mdblVbar20 = value
        End Set
    End Property

    'A sample contains a polypeptide and any number of other components that are
    'covalently bound to the polypeptide
    ''' <summary>
    ''' A SEDNTERP sample can consist of a polypeptide and one or more covalently bound conjugates such as DNA, lipids, aldehydes, carbohydrates, drugs.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Conjugates() As CComponents
        Get
            Return mvarConjugates
        End Get
        Set(value As CComponents)
            mvarConjugates = value
        End Set
    End Property

    ''' <summary>
    ''' A sample always contains a polypeptide. This is the default that is assigned on start-up.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Polypeptide() As CPolypeptide
        Get
            ' The polypeptide is recreated on read if it was cleared, so this property never
            ' returns Nothing. Code that reads mvarPolypeptide directly does not get this.
            If mvarPolypeptide Is Nothing Then mvarPolypeptide = New CPolypeptide
            Return mvarPolypeptide
        End Get
        Set(value As CPolypeptide)
            mvarPolypeptide = value
        End Set
    End Property

    ''' <summary>
    ''' The refractive increment dn/dc of the sample in mL/g.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property DndcCalc() As Double
        Get
            Return mdblDndcCalc
        End Get
        Set(value As Double)
            mdblDndcCalc = value
        End Set
    End Property

    ''' <summary>
    ''' If a sample has a polypeptide, the sequence is held in the polypeptide.SequenceLoaded variable. Polypeptide.Sequence holds the amino acid sequence.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property AASequenceExists() As Boolean
        Get
            Return Polypeptide.SequenceLoaded
        End Get
        Set(value As Boolean)
            Polypeptide.SequenceLoaded = value
        End Set
    End Property
    ''' <summary>
    ''' Cemtains the amino acid sequence of the polypeptide. The first character in the sequence is the N terminus.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property AASequence() As String
        Get
            'the sequence is stored in the polypeptide
            'the first Aa is the N-terminal
            If Polypeptide.SequenceLoaded Then
                AASequence = Polypeptide.Sequence
            Else
                AASequence = ""
            End If
        End Get
        Set(value As String)
            Polypeptide.Sequence = value
            ' An empty value stores the empty sequence but leaves SequenceLoaded as it was.
            If value <> "" Then
                Polypeptide.SequenceLoaded = True
            End If
        End Set
    End Property
    ''' <summary>
    ''' After reading a wavelength scan (CSVSpectrum or CSpectrum object), the absorbance data must broght into an array and interpolated so the intervals are constant. The data are stored in here for further use and plotting.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property Extinctions() As Double(,)
        Get
            Return mdblExtinctions
        End Get
    End Property

    Public Property SampleName() As String
        Get
            Return mstrSampleName
        End Get
        Set(value As String)
            mstrSampleName = value
        End Set
    End Property

    Public Property VbarInT() As Double
        Get
            Return mdblVbarInT
        End Get
        Set(value As Double)
            mdblVbarInT = value
        End Set
    End Property

    Public Property Delta1CalcState() As sampdelta1CompState
        Get
            Return menumDelta1CompState
        End Get
        Set(value As sampdelta1CompState)
            menumDelta1CompState = value
        End Set
    End Property


    Private menumDelta1CompState As sampdelta1CompState
    Private menumKsState As sampKsState
    Private menumKDState As sampKDState
    Private menumVBarState As sampVbarState
    Private menumMWState As sampMWState
    Private menumDelta1State As sampDelta1State

    Public Property KsState() As sampKsState
        Get
            Return menumKsState
        End Get
        Set(value As sampKsState)
            menumKsState = value
        End Set
    End Property

    Public Property KdState() As sampKDState
        Get
            Return menumKDState
        End Get
        Set(value As sampKDState)
            menumKDState = value
        End Set
    End Property

    'if unlocked calculate vbar[(Polypeptide+conjugates)/totalMW] or compositional vbar at 20°C 
    'or 4°C depending oon state of the mixture
    Public Property VBarState() As sampVbarState
        Get
            Return menumVBarState
        End Get
        Set(value As sampVbarState)
            menumVBarState = value
        End Set
    End Property

    ''' <summary>
    ''' Indicates how the molecular weight was obtained (exact, composition, sed eq, s and D)
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property MWState() As sampMWState
        Get
            Return menumMWState
        End Get
        Set(value As sampMWState)
            menumMWState = value
        End Set
    End Property

    Public ReadOnly Property TotalConjugates() As Short
        Get
            ' CShort throws an OverflowException above 32767 conjugates.
            Return CShort(Conjugates.Count())
        End Get
    End Property

    ''' <summary>
    ''' NMer is the number of replicates of the polypeptide(+conjugates) in a soluble aggregate, such as a TMV disc or a protamer in an arthropod hemoglobin
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property NMer() As Integer
        Get
            Return mintNMer
        End Get
        Set(value As Integer)
            mintNMer = value
        End Set
    End Property

    Public Property Delta1() As Double
        Get
            Return mdblDelta1
        End Get
        Set(value As Double)
            mdblDelta1 = value
        End Set
    End Property

    ''' <summary>
    ''' Ks is the 's-enhancement' factor that accomodates the rapid self-association kinetics of asymmetric solutes with an equilibrium constant.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Ks() As Double
        Get
            Return mdblKs
        End Get
        Set(value As Double)
            mdblKs = value
        End Set
    End Property

    ''' <summary>
    ''' kD is the diffusion nolecularity factor that corrects for enhanced diffusion of the flexible termini of an asymmetric solute.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property KD() As Double
        Get
            Return mdblKD
        End Get
        Set(value As Double)
            mdblKD = value
        End Set
    End Property

    Public Property VbarCalc() As Double
        Get
            Return mdblVbarCalc
        End Get
        Set(value As Double)
            mdblVbarCalc = value
        End Set
    End Property

    Public Property MW() As Double
        Get
            Return mdblMW
        End Get
        Set(value As Double)
            mdblMW = value
        End Set
    End Property

    Public Property Delta1State() As sampDelta1State
        Get
            Return menumDelta1State
        End Get
        Set(value As sampDelta1State)
            menumDelta1State = value
        End Set
    End Property

    Public Property UseDenaturant() As Integer
        Get
            Return mintUseDenaturant
        End Get
        Set(value As Integer)
            mintUseDenaturant = value
        End Set
    End Property

    Private Sub Class_Terminate_Renamed()
        mvarPolypeptide = Nothing
        mvarConjugates = Nothing

    End Sub

    Public Sub New()
        mvarPolypeptide = New CPolypeptide
        mvarConjugates = New CComponents
        menumDelta1State = sampDelta1State.sampDefault
        mdblDelta1 = DefaultDelta1
        menumKDState = sampKDState.sampDefault
        mdblKD = DefaultkD
        menumKsState = sampKsState.sampDefault
        mdblKs = DefaultkS
        menumMWState = sampMWState.sampUnknown
        menumVBarState = sampVbarState.sampDefault
        mdblVbar20 = DefaultVBar
        ' VbarIn starts equal to VBar20 because VbarInT starts at 20, where the temperature term
        ' is zero. At 4 °C the offset is 0.000425 * 16 = 0.0068.
        mdblVbarIn = DefaultVBar
        mdblVbarInT = 20.0#
    End Sub

    ''' <summary>
    ''' Calculates the value of the temperature-dependent partial specific volume of the sample at the defined temperature, typically 20°C or 4°C if not frozen. TBarT = TBar20 + 0.000425*(T-20)
    ''' </summary>
    ''' <param name="vbar20"></param>
    ''' <param name="fT"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function CalcVBarAtT(vbar20 As Double, Optional fT As Double = 20.0#) As Double
        'return the value of vbar at fT (frequently 20)
        Return (vbar20 + (0.000425 * (fT - 20.0#)))
    End Function

    ''' <summary>
    ''' Calculates the value of the temperature-dependent partial specific volume of the sample extrapolated to 20°C from the measured value at some temperature TempC, usually 4°C. VBar20 = VBar + 0.000425*(20-TempC)
    ''' </summary>
    ''' <param name="vbar"></param>
    ''' <param name="TempC"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function CalcVBar20FromT(vbar As Double, TempC As Double) As Double
        'returns the value of vbar20 from vbar at temp
        Return (vbar + (0.000425 * (20.0# - TempC)))
    End Function

    ''' <summary>
    ''' Calculates the value of the partial specific volume the mixture of a polypeptide and optionally one or more conjugates. ∑(VBari*Mwi)/∑(Mwi)
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function CalcVBar() As Double
        Dim dblV As Double
        Dim dblM As Double
        Dim dblMV As Double
        'calculates partial specific volume of sample at 20°C minus the effect of denaturant, if any
        'VBar_Units = mL/g

        'calculate mass-weighted partial specific volume for the sample
        If Polypeptide.Count > 0 Then
            dblM = Polypeptide.CalcMW()
            dblMV = dblM * Polypeptide.CalcVbar
        End If
        If Conjugates.Count > 0 Then  'conjugates are included in dblM and dblMV
            dblM = dblM + Conjugates.CalcMW()
            dblMV = dblMV + Conjugates.CalcMW() * Conjugates.CalcVbar
        End If
        ' This is the mass-weighted mean sum(M * vbar) / sum(M). Example: a 50000 g/mol
        ' polypeptide at 0.73 with 10000 g/mol of conjugates at 0.60 gives 42500 / 60000 = 0.7083.
        ' NMer is not applied because it would scale the numerator and denominator alike. With no
        ' mass the result is 0.
        If dblM > 0.0# Then
            dblV = dblMV / dblM
        Else
            dblV = 0.0#
        End If
        
        'correct vbar for the denaturant if necessary
        If (mintUseDenaturant > 0) Then
            'g3 = no. of grams of solute component 3 that reacts with 1 gram of solvent
            '     component 1 to form a preferentially bound complex of
            '     unknown stoichiometry to which we shall attribute component 2,
            '     the basis of our partition.
            'g3 = Md/mW1
            'mW1 =  mW of polypeptide chain

            'Md is the no. of g-equivs of the solute denaturant component 3
            'that interacts with the polypeptide chain
            'Md = (no_amide_bonds(Polypeptide))/2 + No_Aromatics

            Dim dblVt As Double = (mvarPolypeptide.CountAA - 1) / 2 + mvarPolypeptide.CountAromatics
            ' dblVt starts as Md per chain, which is half the amide bonds (residues minus 1) plus
            ' the aromatics. Example: 101 residues and 3 aromatics give 50 + 3 = 53. Carbohydrate
            ' conjugates add their count only when CurrentDenaturant.Carbo is set.
            If CurrentDenaturant.Carbo Then dblVt = dblVt + mvarConjugates.CountCarbo
            ' The divisor is the polypeptide mass alone, without conjugates or NMer, matching g3 =
            ' Md/mW1 above. These lines read mvarPolypeptide directly, so a field that is Nothing
            ' is not replaced as the Polypeptide property would replace it.
            dblVt = dblVt * CurrentDenaturant.Md / mvarPolypeptide.CalcMW
            ' The correction uses the current mdblDelta1, so Delta1 must be set before this call
            ' for the result to match it.
            dblV = dblV - (1 / CurrentDenaturant.RhoMin - CurrentDenaturant.v3) * (dblVt - mdblDelta1 * CurrentDenaturant.g3)
        End If
        Return dblV
    End Function

    ''' <summary>
    ''' Calculates the molecular weight of the sample in g/mol. If there is a polypeptide and one or more conjugates the moleculeular weights of the these are added before multiplying the result by NMer
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function CalcMW() As Double
        Dim dblM As Double
        'Returns the total molecular weight of the sample:
        'could be a Polypeptide (n x AA Residue), protonated termini
        '   and one or more conjugates.
        'Subunits is stored in the NMer variable (default = 2)
        dblM = Polypeptide.CalcMW()
        dblM = dblM + Conjugates.CalcMW()
        ' NMer applies only when IsOligomer is set. Because NMer defaults to 2, setting IsOligomer
        ' alone doubles the mass, e.g. 25000 + 5000 becomes 60000.
        If IsOligomer Then dblM = dblM * NMer
        Return dblM
    End Function

    ''' <summary>
    ''' Returns the number of amino acid resides in the sample - zero if there is no polypeptide.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function TotalAA() As Long
        Return mvarPolypeptide.CountAA()
    End Function

    ''' <summary>
    ''' Returns the mass-weighted refractivity of the sample in mL/g
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function CalcRefractivity() As Double
        Dim dblM As Double
        Dim dblMR As Double

        'Returns calculated refractivity of sample in mL/g
        'If sample is Polypeptide only, the refractivity is simply the Polypeptide result
        'If sample contains conjugates, the refactivity is computed from the weighted sum of protein refractivity
        'and conjugate refractivity
        'dblMR = R(conjugate)*M(conjugate) + R(protein)*M(protein)
        'dblMR = Refractivity*M(total)

        dblM = 0
        dblMR = 0
        If Polypeptide.Count > 0 Then
            dblM = Polypeptide.CalcMW
            dblMR = dblM * Polypeptide.CalcRefractivity
        End If
        If Conjugates.Count > 0 Then
            dblM = dblM + Conjugates.CalcMW()
            dblMR = dblMR + Conjugates.CalcMW * Conjugates.CalcRefractivity
        End If
        ' Weighted by mass in the same way as CalcVBar. The result is 0 when there is no mass.
        If dblM > 0 Then
            CalcRefractivity = dblMR / dblM
        Else
            CalcRefractivity = 0
        End If
    End Function

    ''' <summary>
    ''' Returns the number of g of water bound per gram of sample. This calculation uses the hydration of the components, or their hydration at pH 4 if UsepH4=True.
    ''' </summary>
    ''' <param name="UsepH4"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function CalcHydration(Optional UsepH4 As Boolean = False) As Double
        Dim dblTotalHydGrams As Double
        Dim dblTotalHydMoles As Double
        Dim oCmp As CComponent

        'Calculates the number of grams of water that are bound to the sample components
        'in the sample (polypeptide and conjugates).
        dblTotalHydGrams = 0.0#
        dblTotalHydMoles = 0.0#

        For Each oCmp In Polypeptide
            dblTotalHydGrams = dblTotalHydGrams + oCmp.Moles * oCmp.MW
            If UsepH4 Then
                dblTotalHydMoles = dblTotalHydMoles + (oCmp.Moles * oCmp.Hydration_pH4)
            Else
                dblTotalHydMoles = dblTotalHydMoles + (oCmp.Moles * oCmp.Hydration)
            End If
        Next oCmp

        For Each oCmp In Conjugates
            dblTotalHydGrams = dblTotalHydGrams + oCmp.Moles * oCmp.MW
            If UsepH4 Then
                dblTotalHydMoles = dblTotalHydMoles + (oCmp.Moles * oCmp.Hydration_pH4)
            Else
                dblTotalHydMoles = dblTotalHydMoles + (oCmp.Moles * oCmp.Hydration)
            End If
        Next oCmp

        ' This gives grams of bound water per gram of sample. Example: one mole of a 1000 g/mol
        ' component binding 10 mol of water gives 10 * 18.0153 / 1000 = 0.180. NMer would cancel
        ' and is left out. With no components both sums are 0 and the result is NaN.
        CalcHydration = (dblTotalHydMoles * MWWater) / dblTotalHydGrams
        Return CalcHydration
    End Function

    ''' <summary>
    ''' The total charge is the sum of the partial charges of the ionizable groups at pH = fpH
    ''' </summary>
    ''' <param name="fpH"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function CalcCharge(Optional fpH As Double = 7.0#) As Double
        Dim dblC As Double

        'returns the total charge on the sample - there can be a net charge
        'on the conjugates but the polypeptide should be zwiterionic
        dblC = Polypeptide.CalcCharge(fpH)
        dblC = dblC + Conjugates.CalcCharge(fpH)
        ' Charge is a total, so unlike the mass-weighted vbar and refractivity it is multiplied by
        ' NMer.
        If IsOligomer Then dblC = dblC * NMer
        Return dblC
    End Function

    ''' <summary>
    ''' Builds one summed absorbance spectrum on a single evenly spaced wavelength grid from every
    ''' polypeptide and conjugate component that has a spectrum. Column 0 holds the wavelength and
    ''' column 1 the sum of each component's absorbance times its Moles. With no spectra the method
    ''' returns early and Extinctions keeps its previous contents.
    ''' </summary>
    Public Sub CalcExtinctions()
        Dim a As Integer, b As Integer, c As Integer, n As Integer
        Dim thisWL As Double
        Dim dblAbs As Double
        Dim CompCount As Integer
        Dim hiWL As Double
        Dim lowWL As Double
        Dim RecCount As Integer
        Dim dblSpectrum(0, 0) As Double
        'first find the wavelength range and step
        'hiWL = highest starting wavelength of the spectra, lowWL = lowest ending wavelength of the spectra
        'thisWL = smallest interval of the spectra, RecCount = size of the most populated spectrum
        'CompCount = number of spectra; the values are interpolated to get a constant increment

        lowWL = 10000.0#
        thisWL = 1000.0#
        Dim oComp As CComponent
        'first loop to find max and min in wavelength range
        For Each oComp In Polypeptide
            With oComp
                If .SpectrumExists Then
                    CompCount = CompCount + 1
                    .GetSpectrum(dblSpectrum)
                    ' The grid covers only the overlap of all spectra. It starts at the latest
                    ' first wavelength and stops at the earliest last wavelength. Row 1 minus row
                    ' 0 is taken as each spectrum's step, so every spectrum needs at least two
                    ' evenly spaced points.
                    If (dblSpectrum(0, 0) > hiWL) Then hiWL = dblSpectrum(0, 0)
                    If (dblSpectrum(UBound(dblSpectrum, 1), 0) < lowWL) Then lowWL = dblSpectrum(UBound(dblSpectrum, 1), 0)
                    If (dblSpectrum(1, 0) - dblSpectrum(0, 0) < thisWL) Then thisWL = dblSpectrum(1, 0) - dblSpectrum(0, 0)
                    ' RecCount holds the largest UBound, not a count, so TempAbs sized to RecCount
                    ' has room for the longest spectrum.
                    If (UBound(dblSpectrum, 1) > RecCount) Then RecCount = UBound(dblSpectrum, 1)
                End If
            End With
        Next oComp
        For Each oComp In Conjugates
            With oComp
                If .SpectrumExists Then
                    CompCount = CompCount + 1
                    .GetSpectrum(dblSpectrum)
                    If (dblSpectrum(0, 0) > hiWL) Then hiWL = dblSpectrum(0, 0)
                    If (dblSpectrum(UBound(dblSpectrum, 1), 0) < lowWL) Then lowWL = dblSpectrum(UBound(dblSpectrum, 1), 0)
                    If (dblSpectrum(1, 0) - dblSpectrum(0, 0) < thisWL) Then thisWL = dblSpectrum(1, 0) - dblSpectrum(0, 0)
                    If (UBound(dblSpectrum, 1) > RecCount) Then RecCount = UBound(dblSpectrum, 1)
                End If
            End With
        Next oComp

        If (CompCount = 0) Then Exit Sub
        'the intervals can be different for each spectrum, so first transfer them all to a common set of values
        'so they can be interpolated
        Dim TempAbs(,,) As Double = New Double(RecCount, 1, CompCount - 1) {}
        Dim divtemp() As Double = New Double(CompCount) {}
        For Each oComp In Polypeptide
            With oComp
                If .SpectrumExists Then
                    .GetSpectrum(dblSpectrum)
                    ' This spectrum's own step is kept as the interpolation interval for it. n
                    ' carries on from the polypeptide loop into the conjugate loop, in the same
                    ' order as the first pass.
                    divtemp(n) = dblSpectrum(1, 0) - dblSpectrum(0, 0)
                    For a = 0 To UBound(dblSpectrum, 1)
                        TempAbs(a, 0, n) = dblSpectrum(a, 0)
                        ' Scaling by Moles makes each stored value that component's contribution
                        ' to the whole sample, so the grid can simply add them.
                        TempAbs(a, 1, n) = dblSpectrum(a, 1) * .Moles
                    Next a
                    n = n + 1
                End If
            End With
        Next oComp

        For Each oComp In Conjugates
            With oComp
                If .SpectrumExists Then
                    .GetSpectrum(dblSpectrum)
                    divtemp(n) = dblSpectrum(1, 0) - dblSpectrum(0, 0)
                    For a = 0 To UBound(dblSpectrum, 1)
                        TempAbs(a, 0, n) = dblSpectrum(a, 0)
                        TempAbs(a, 1, n) = dblSpectrum(a, 1) * .Moles
                    Next a
                    n = n + 1
                End If
            End With
        Next oComp
        'the range starts no lower than 250 nm
        If hiWL < 250 Then hiWL = 250.0#
        'find out how many spectral points there are going to be
        Dim RecsPerComp As Integer

        ' Example: hiWL 250, lowWL 350 and thisWL 0.5 give 100 / 0.5 + 1 = 201 points. Int rounds
        ' down, so a range that is not a whole multiple of the step ends at the last step inside
        ' the range.
        RecsPerComp = CInt(Int((lowWL - hiWL) / thisWL)) + 1

        ' ReDim without Preserve zeroes the array, and the += accumulation below depends on that.
        ReDim mdblExtinctions(RecsPerComp - 1, 1)
        'now fill the Wavelength (x) column of the extinctions
        For b = 0 To RecsPerComp - 1
            mdblExtinctions(b, 0) = hiWL + b * thisWL
        Next b
        ' c is reset for each component and only moves forward, because the grid wavelengths rise.
        For b = 0 To CompCount - 1  'how many components
            c = 0
            For a = 0 To RecsPerComp - 1
                thisWL = mdblExtinctions(a, 0)
                'c is the index in the sample array. stop at the first wavelength
                'that is not below thisWL, or at the end of the spectrum (value 0)
                Do Until TempAbs(c, 0, b) >= thisWL Or TempAbs(c, 0, b) = 0.0#
                    c = c + 1
                Loop
                If TempAbs(c, 0, b) = 0.0# Then c = c - 1    'if = 0 then we didn't find it
                'and are on the last entry
                'do the interpolation
                If Math.Abs(TempAbs(c, 0, b) - thisWL) < 0.0001 Then
                    mdblExtinctions(a, 1) += TempAbs(c, 1, b)
                Else
                    dblAbs = TempAbs(c - 1, 1, b) + (TempAbs(c, 1, b) - TempAbs(c - 1, 1, b)) * (thisWL - TempAbs(c - 1, 0, b)) / divtemp(b)
                    mdblExtinctions(a, 1) += dblAbs
                End If
            Next a
        Next b
    End Sub

    'need an accurate n at 25 = 1.3328677 to calc. at wavelengths
    Public Function CalcDnDc(RefrIndex25 As Double, lambda As Double, tempC As Double) As Double
        Dim dblRefract As Double        'mL/g  Refractivity of total polypeptide
        Dim dblVBar As Double
        Dim thetaLambda As Double
        Dim dblNHalf As Double
        Dim dblDnDc4 As Double
        dblRefract = CalcRefractivity()     'mL/g  Refractivity of total polypeptide
        dblVBar = CalcVBar()
        ' The square root gives a real number only while dblVBar exceeds dblRefract. Otherwise the
        ' result is NaN or infinite, and so is dn/dc.
        dblNHalf = Math.Sqrt((2.0# * dblRefract + dblVBar) / (dblVBar - dblRefract))

        dblDnDc4 = 1.5 * dblVBar * RefrIndex25 * (dblNHalf ^ 2 - RefrIndex25 ^ 2) / (dblNHalf ^ 2 + 2.0# * RefrIndex25 ^ 2)

        'first correction is for the density of water
        dblDnDc4 = dblDnDc4 / 0.9975991497738814

        'second correction is for wavelength
        thetaLambda = 0.94 + (20000.0# / lambda ^ 2)
        ' Example: lambda 589 gives 0.94 + 20000 / 346921 = 0.9976, so the factor falls toward
        ' 0.94 at long wavelengths. The final temperature factor adds 0.0025/30 for each degree
        ' below 25, so tempC 20 gives 1.000417.
        dblDnDc4 = dblDnDc4 * thetaLambda

        'third correction is for temperature
        Return (dblDnDc4 * (1.0# + (((25.0# - tempC) * 0.0025) / 30.0#)))
    End Function

    ''' <summary>
    ''' Calculates the pI of the sample by finding the pH at which the total charge is zero. Uses the Van Wijijk/Brent method to find the root (similar to Newton-Raphson but it does not require derivatives).
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function CalcPI() As Double
        ' The pI is searched only between pH 1 and pH 13 with a tolerance of 1e-6. The charge must
        ' change sign within that range for the bracket to hold a root.
        Dim X As Double

        'returns the pI of the sample - NOTE: it may be different
        'than the pI of the polypeptide due to conjugates
        Roots(X, 1.0#, 13.0#, 0.000001)
        CalcPI = X
    End Function

    ''' <summary>
    ''' Calculates the extinction at 280 nm of the sample
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function CalcExtinction280() As Double
        Dim dblExt As Double
        'calculates Extinction (absorption) at 280nm of all the components
        'in Sample.
        dblExt = Polypeptide.CalcExtinction280
        dblExt = dblExt + Conjugates.CalcExtinction280()
        If IsOligomer Then dblExt = dblExt * NMer
        Return dblExt
    End Function


    'extinction at 280 nm from the tryptophan, tyrosine and disulfide contributions (Pace method)
    'plus the extinctions of the conjugates
    Public Function CalcExtinction280Pace() As Double
        Dim dblExt As Double
        dblExt = 0.0#
        'calculates Extinction (absorption) at 280nm of the Sample
        Dim oComp As CComponent
        For Each oComp In Polypeptide
            With oComp
                ' Only components named exactly Tryptophan, Tyrosine or Disulfide count, each at a
                ' fixed coefficient per mole. Other residues add nothing, while conjugates use
                ' their own Extinction.
                Select Case .ComponentName
                    Case "Tryptophan"
                        dblExt = dblExt + (5500 * .Moles)
                    Case "Tyrosine"
                        dblExt = dblExt + (1490 * .Moles)
                    Case "Disulfide"
                        dblExt = dblExt + (125 * .Moles)
                End Select
            End With
        Next
        For Each oComp In Conjugates
            dblExt = dblExt + (oComp.Extinction * oComp.Moles)
        Next oComp
        If IsOligomer Then dblExt = dblExt * NMer
        Return dblExt
    End Function

    'uses Brent's method to solve for the root of the charge function.
    'X1, X2  :  the range in which the root is to be located.
    'tol     :  the maximum error tolerance allowed in the calculation.
    'root    :  returns the calculated solution.

    Private Sub Roots(ByRef root As Double, X1 As Double, X2 As Double, tol As Double)
        'on entry, root is discarded, x1 and x2 contain the interval in which the value for the
        'pI of the sample is found from the charge.
        Dim f1 As Double      'charge at xl
        Dim f2 As Double      'charge at xh
        Dim fh As Double      'charge at xc
        Dim xl As Double
        Dim xm As Double
        Dim xh As Double      'current best estimate
        Dim xc As Double      'contrapoint
        Dim del As Double
        Dim ea As Double
        Dim p As Double
        Dim q As Double
        Dim r As Double
        Dim s As Double
        Dim temp1 As Double
        Dim temp2 As Double
        Dim tol1 As Double
        Dim i As Integer        'iteration
        Dim SIGN As Double
        Dim es As Double    'machine precision

        'local error tolerance
        es = 0.00000003
        'enter the iteration loop
        xl = X1
        ' Brent's method expects the charge at X1 and at X2 to differ in sign, so that the root
        ' lies between them.
        f1 = CalcCharge(xl)
        xh = X2
        f2 = CalcCharge(xh)
        fh = f2
        Dim maxit As Integer = 100
        For i = 1 To maxit
            ' When the estimate and the contrapoint have charges of the same sign, the bracket is
            ' lost. The contrapoint is moved back to the previous point, and the step history
            ' restarts at the full interval width.
            If (f2 * fh > 0.0#) Then
                xc = xl
                fh = f1
                del = xh - xl
                ea = del
            End If
            ' This swap keeps xh as the point with the smaller charge magnitude, so xh stays the
            ' best estimate and xc the other end of the bracket.
            If (Math.Abs(fh) < Math.Abs(f2)) Then
                xl = xh
                xh = xc
                xc = xl
                f1 = f2
                f2 = fh
                fh = f1
            End If
            '
            'check for convergence
            tol1 = 2.0# * es * Math.Abs(xh) + 0.5 * tol
            xm = 0.5 * (xc - xh)
            ' Convergence is reached when half the bracket width, xm, is within tol1, or when the
            ' charge is exactly zero. tol1 = 2 * es * |xh| + tol / 2. At pH 7 with tol 1e-6 that
            ' is 4.2e-7 + 5e-7 = 9.2e-7.
            If (Math.Abs(xm) <= tol1 Or f2 = 0.0#) Then
                root = xh
                Exit Sub
            End If
            If (Math.Abs(ea) >= tol1 And Math.Abs(f1) > Math.Abs(f2)) Then
                'attempt inverse quadratic interpolation
                s = f2 / f1
                ' With only two distinct points the step is a secant step. With three points it is
                ' inverse quadratic interpolation.
                If (xl = xc) Then
                    p = 2.0# * xm * s
                    q = 1.0# - s
                Else
                    q = f1 / fh
                    r = f2 / fh
                    p = s * (2.0# * xm * q * (q - r) - (xh - xl) * (r - 1.0#))
                    q = (q - 1.0#) * (r - 1.0#) * (s - 1.0#)
                End If
                'check whether in bounds
                If (p > 0.0#) Then
                    q = -q
                End If
                p = Math.Abs(p)
                ' The interpolated step is accepted only if 2p stays below both 3 * xm * q less
                ' the tolerance and the step before last. Otherwise bisection is used, which
                ' always shrinks the bracket.
                temp1 = 3.0# * xm * q - Math.Abs(tol1 * q)
                temp2 = Math.Abs(ea * q)
                If (temp2 < temp1) Then
                    temp1 = temp2
                End If
                If (2.0# * p < temp1) Then
                    'accept inverse quadratic interpolation
                    ea = del
                    del = p / q
                Else
                    'bounds decreased too slowly, so use bisection
                    del = xm
                    ea = del
                End If
            Else
                'bounds decreased too slowly, so use bisection
                del = xm
                ea = del
            End If
            'move the last best guess, but don't let step size be less than tolerance
            xl = xh
            f1 = f2
            ' A step smaller than tol1 is widened to tol1 toward the bracket midpoint, so
            ' successive charge evaluations are never closer together than the tolerance.
            If (Math.Abs(del) > tol1) Then
                xh = xh + del
            Else
                SIGN = Math.Sign(xm)
                xh = xh + Math.Abs(tol1) * SIGN
            End If
            f2 = CalcCharge(xh)
        Next i
        ' After 100 iterations a message box is shown and the latest estimate is still returned,
        ' so callers always receive a value.
        MsgBox("Error: ROOT exceeding maximum iterations.")
        root = xh
    End Sub
    ''' <summary>
    ''' Generates the titration curve, charge vs. pH for the Sample. 
    ''' </summary>
    ''' <param name="data"></param>
    ''' <remarks></remarks>
    Public Sub CalcTitrationCurve(ByRef data As Double(,))
        Dim N As Integer    'how many data poits to calculate 0-14, index = 141
        'on entry to the routine, data() is empty
        ReDim data(0 To 140, 1)
        ' Whatever array the caller passes is replaced. The new array holds 141 points, pH 0.0 to
        ' 14.0 in steps of 0.1, with the charge in column 1. UBound(data) reads the first
        ' dimension, 140.
        For N = 0 To UBound(data)
            data(N, 0) = 0.1 * N
            data(N, 1) = CalcCharge(data(N, 0))
        Next N
    End Sub

End Class
