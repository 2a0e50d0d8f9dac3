' Copies saved records for samples, denaturants and buffers from in-memory DataTables into shared
' objects, and reads the Defaults table into global default values. Each record loader first scans
' its master table for the row whose id matches. It then fills scalar fields, using a fallback
' value wherever a column is DBNull. Finally it clears the object's composition list and rebuilds
' it from a composition table, using an ID map array to turn each foreign id into a component
' index. The loaders rely on those tables and maps being filled beforehand. LoadSampleByID also
' loads the sample's denaturant through LoadDenaturantByID.
Imports System.Data.SQLite

Partial Module Database_module
    'Amino Acids

#Region "Public Variables"

    '------------------------------------------
    ' DATABASE Access and DataTable Fill method



    '-------------------------------------------------------------------
    ' DATABASE - ACCESS - DATASET AND DATATABLE AND FILL METHOD



#End Region

    ''' <summary>
    ''' An id of 0, or an id with no row in SampleTable, returns without touching samp; because samp
    ''' is ByRef, a caller that passes Nothing gets back a reference to the shared CurrentSample,
    ''' which is the object actually filled.
    ''' </summary>
    Public Sub LoadSampleByID(ByVal id As Long, Optional ByRef samp As CSample = Nothing)
        Dim rowCnt As Integer
        Dim colCnt As Integer
        Dim AminoComp As AminoAcid
        Dim ConjComp As CComponent

        If id = 0 Then
            Exit Sub
        End If

        'Look through sample table and find row of sampleID
        For rowCnt = 0 To SampleTable.Rows.Count - 1
            If SampleTable.Rows(rowCnt)("id") = id Then
                Exit For
            End If
        Next
        ' When no row matched, the loop finishes with rowCnt equal to Rows.Count, which is the
        ' not-found signal tested here.
        If rowCnt = SampleTable.Rows.Count Then Exit Sub

        'Setup reference to sample:
        If samp Is Nothing Then
            samp = CurrentSample
        End If

        ' load vars
        samp.ID = id
        samp.SampleName = SampleTable.Rows(rowCnt)("Name")
        ' A missing standard vbar becomes 0 and a missing reference temperature becomes 20, so
        ' later checks can tell that no value was stored.
        If IsDBNull(SampleTable.Rows(rowCnt)("VbarStandard")) Then
            samp.VbarIn = 0
        Else
            samp.VbarIn = SampleTable.Rows(rowCnt)("VbarStandard")
        End If

        If IsDBNull(SampleTable.Rows(rowCnt)("VbarStandardT")) Then
            samp.VbarInT = 20
        Else
            samp.VbarInT = SampleTable.Rows(rowCnt)("VbarStandardT")
        End If

        If IsDBNull(SampleTable.Rows(rowCnt)("VbarCalc")) Then
            samp.VbarCalc = 0
        Else
            samp.VbarCalc = SampleTable.Rows(rowCnt)("VbarCalc")
        End If


        ' A row with no saved state is treated as a standard (entered) vbar.
        If IsDBNull(SampleTable.Rows(rowCnt)("VbarState")) Then
            samp.VBarState = CSample.sampVbarState.sampStandard
        Else
            samp.VBarState = SampleTable.Rows(rowCnt)("VbarState")
        End If

        ' A default-state sample with no stored vbar takes the global DefaultVBar at 20 degrees,
        ' so the VBar20 selection at the end of this method never sees a zero in this state.
        If samp.VBarState = CSample.sampVbarState.sampDefault And samp.VbarIn = 0 Then
            samp.VbarIn = DefaultVBar
            samp.VbarInT = 20
        End If


        If IsDBNull(SampleTable.Rows(rowCnt)("MW")) Then
            samp.MW = 0
        Else
            samp.MW = SampleTable.Rows(rowCnt)("MW")
        End If

        If IsDBNull(SampleTable.Rows(rowCnt)("MWState")) Then
            samp.MWState = CSample.sampMWState.sampUnknown
        Else
            samp.MWState = SampleTable.Rows(rowCnt)("MWState")
        End If

        If IsDBNull(SampleTable.Rows(rowCnt)("Delta1")) Then
            samp.Delta1 = 0
        Else
            samp.Delta1 = SampleTable.Rows(rowCnt)("Delta1")
        End If

        If IsDBNull(SampleTable.Rows(rowCnt)("Delta1State")) Then
            samp.Delta1State = CSample.sampDelta1State.sampUnknown
        Else
            samp.Delta1State = SampleTable.Rows(rowCnt)("Delta1State")
        End If

        If IsDBNull(SampleTable.Rows(rowCnt)("Delta1CalcState")) Then
            samp.Delta1CalcState = CSample.sampdelta1CompState.sampUnknown
        Else
            samp.Delta1CalcState = SampleTable.Rows(rowCnt)("Delta1CalcState")
        End If

        ' When the column holds an id, the denaturant is loaded as well; passing Nothing makes
        ' LoadDenaturantByID fill CurrentDenaturant, and a stored 0 returns there at once.
        If IsDBNull(SampleTable.Rows(rowCnt)("UseDenaturant")) Then
            samp.UseDenaturant = 0
        Else
            samp.UseDenaturant = SampleTable.Rows(rowCnt)("UseDenaturant")
            LoadDenaturantByID(samp.UseDenaturant, Nothing)
        End If

        ' NumChains, AddCovolume and AddTerminii are read without a DBNull check, so these columns
        ' must hold values for every sample row.
        samp.Polypeptide.NChains = SampleTable.Rows(rowCnt)("NumChains")

        ' A null or zero NMer both give NMer 2 with IsOligomer False; any other stored value, for
        ' example 4, is kept and marks the sample as an oligomer.
        If IsDBNull(SampleTable.Rows(rowCnt)("NMer")) Then
            samp.NMer = 2
            samp.IsOligomer = False
        Else
            samp.NMer = SampleTable.Rows(rowCnt)("NMer")
            If samp.NMer = 0 Then
                samp.NMer = 2
                samp.IsOligomer = False
            Else
                samp.IsOligomer = True
            End If

        End If

        samp.Polypeptide.AddCovolume = SampleTable.Rows(rowCnt)("AddCovolume")
        samp.Polypeptide.AddTerminii = SampleTable.Rows(rowCnt)("AddTerminii")

        ' Missing terminal pKa values fall back to fixed constants: 7.35 for the amino end and 3.9
        ' for the carboxyl end.
        If IsDBNull(SampleTable.Rows(rowCnt)("pKaAmino")) Then
            samp.Polypeptide.pKaAmino = 7.35
        Else
            samp.Polypeptide.pKaAmino = SampleTable.Rows(rowCnt)("pKaAmino")
        End If

        If IsDBNull(SampleTable.Rows(rowCnt)("pKaCarboxyl")) Then
            samp.Polypeptide.pKaCarboxy = 3.9
        Else
            samp.Polypeptide.pKaCarboxy = SampleTable.Rows(rowCnt)("pKaCarboxyl")
        End If


        ' SequenceLoaded is set True only for a non-empty stored sequence.
        If IsDBNull(SampleTable.Rows(rowCnt)("AminoSequence")) Then
            samp.Polypeptide.Sequence = ""
            samp.Polypeptide.SequenceLoaded = False
        Else
            samp.Polypeptide.Sequence = SampleTable.Rows(rowCnt)("AminoSequence")
            If samp.Polypeptide.Sequence <> "" Then
                samp.Polypeptide.SequenceLoaded = True
            End If
        End If
        If IsDBNull(SampleTable.Rows(rowCnt)("ks")) Then
            samp.Ks = 0
        Else
            samp.Ks = SampleTable.Rows(rowCnt)("ks")
        End If

        If IsDBNull(SampleTable.Rows(rowCnt)("ksstate")) Then
            samp.KsState = CSample.sampKsState.sampUnknown
        Else
            samp.KsState = SampleTable.Rows(rowCnt)("ksstate")
        End If

        If IsDBNull(SampleTable.Rows(rowCnt)("kD")) Then
            samp.KD = 0
        Else
            samp.KD = SampleTable.Rows(rowCnt)("kD")
        End If

        If IsDBNull(SampleTable.Rows(rowCnt)("kdstate")) Then
            samp.KdState = CSample.sampKDState.sampUnknown
        Else
            samp.KdState = SampleTable.Rows(rowCnt)("kdstate")
        End If

        ' A zero series id means no dilution series is linked.
        If IsDBNull(SampleTable.Rows(rowCnt)("s_Dilution_series_id")) Then
            samp.s_DilutionSeriesID = 0
        Else
            samp.s_DilutionSeriesID = SampleTable.Rows(rowCnt)("s_Dilution_series_id")
        End If

        If IsDBNull(SampleTable.Rows(rowCnt)("D_Dilution_series_id")) Then
            samp.D_DilutionSeriesID = 0
        Else
            samp.D_DilutionSeriesID = SampleTable.Rows(rowCnt)("D_Dilution_series_id")
        End If

        ' clear peptide composition
        samp.Polypeptide.Clear()
        ' ReDim without Preserve zeroes every slot, so after the loop only amino acids listed for
        ' this sample have nonzero moles; slots are indexed by position in AminoIDMap.
        ReDim AminoMoles(Amino3LetterCodeView.Count - 1)

        'Locate all matches of sample id in PeptideCompisitionTable
        For rowCnt = 0 To PeptideCompositionTable.Rows.Count - 1
            If Not IsDBNull(PeptideCompositionTable.Rows(rowCnt)("sampleid")) Then
                If PeptideCompositionTable.Rows(rowCnt)("sampleid") = id Then
                    'Create New Amino Acid Component Object from amino3LetterCodeView
                    For colCnt = 0 To UBound(AminoIDMap, 1)
                        If AminoIDMap(colCnt) = PeptideCompositionTable.Rows(rowCnt)("AminoId") Then
                            Exit For
                        End If
                    Next

                    AminoComp = ReturnAminoComponent(colCnt)
                    AminoComp.Moles = PeptideCompositionTable.Rows(rowCnt)("Moles")
                    AminoMoles(colCnt) = AminoComp.Moles
                    ' If two composition rows name the same amino acid, both components are added
                    ' to the polypeptide, but AminoMoles keeps only the moles of the later row.
                    samp.Polypeptide.Add(AminoComp)
                End If
            End If
        Next

        ' then clear conjugate composition
        samp.Conjugates.Clear()
        ' The conjugate moles array is sized from the conjugates table in SampleDataSet and, like
        ' AminoMoles, is cleared by ReDim.
        ReDim ConjugateMoles(SampleDataSet.Tables("conjugates").Rows.Count - 1)

        For rowCnt = 0 To ConjugateCompositionTable.Rows.Count - 1
            If Not IsDBNull(ConjugateCompositionTable.Rows(rowCnt)("sampleid")) Then
                If ConjugateCompositionTable.Rows(rowCnt)("sampleid") = id Then
                    ' find first (and only) row of conjugates dataview with matching conjugate id
                    For colCnt = 0 To UBound(ConjugateIDMap, 1)
                        If ConjugateIDMap(colCnt) = ConjugateCompositionTable.Rows(rowCnt)("ConjugateId") Then
                            Exit For
                        End If
                    Next

                    ' As with amino acids, colCnt is the ConjugateIDMap position, used both for
                    ' the component and for the ConjugateMoles slot.
                    ConjComp = ReturnConjugateComponent(colCnt)
                    ConjComp.Moles = ConjugateCompositionTable.Rows(rowCnt)("Moles")
                    ConjugateMoles(colCnt) = ConjComp.Moles
                    samp.Conjugates.Add(ConjComp)
                End If
            End If
        Next

        ' MW is computed only when composition is the chosen source and no nonzero MW was stored;
        ' a stored MW is kept as is.
        If samp.MWState = CSample.sampMWState.sampComposition And samp.MW = 0 Then
            samp.MW = samp.CalcMW
        End If

        ' VBar20 is picked by state: composition uses VbarCalc; default or locked uses VbarIn;
        ' standard uses VbarIn directly at 20 degrees and otherwise converts it, e.g. VbarIn 0.73
        ' at 25 becomes CalcVBar20FromT(0.73, 25). Any other state leaves VBar20 unchanged.
        If samp.VBarState = CSample.sampVbarState.sampComposition Then
            samp.VBar20 = samp.VbarCalc
        ElseIf samp.VBarState = CSample.sampVbarState.sampDefault Or samp.VBarState = CSample.sampVbarState.sampLocked Then
            samp.VBar20 = samp.VbarIn
        ElseIf samp.VBarState = CSample.sampVbarState.sampStandard Then
            If samp.VbarInT = 20 Then
                samp.VBar20 = samp.VbarIn
            Else
                samp.VBar20 = samp.CalcVBar20FromT(samp.VbarIn, samp.VbarInT)
            End If

        End If

    End Sub

    ''' <summary>
    ''' An id of 0 returns at once; otherwise dnat, or CurrentDenaturant when Nothing is passed, is
    ''' filled from the DenaturantsTable row with that id.
    ''' </summary>
    Public Sub LoadDenaturantByID(ByVal id As Long, Optional ByRef dnat As DenaturantClass = Nothing)
        Dim rowCnt As Integer

        If id = 0 Then
            Exit Sub
        End If

        'Look through denaturants table and find row of denaturant id
        For rowCnt = 0 To DenaturantsTable.Rows.Count - 1
            If DenaturantsTable.Rows(rowCnt)("id") = id Then
                Exit For
            End If
        Next

        If dnat Is Nothing Then
            dnat = CurrentDenaturant
        End If

        ' load vars
        dnat.ID = id
        dnat.Name = DenaturantsTable.Rows(rowCnt)("Name")

        ' Each null physical column falls back to a fixed constant, so every field holds a number
        ' after loading.
        If IsDBNull(DenaturantsTable.Rows(rowCnt)("RhoMin")) Then
            dnat.RhoMin = 1.1152
        Else
            dnat.RhoMin = DenaturantsTable.Rows(rowCnt)("RhoMin")
        End If

        If IsDBNull(DenaturantsTable.Rows(rowCnt)("v3")) Then
            dnat.v3 = 0.763
        Else
            dnat.v3 = DenaturantsTable.Rows(rowCnt)("v3")
        End If

        If IsDBNull(DenaturantsTable.Rows(rowCnt)("g3")) Then
            dnat.g3 = 0.752
        Else
            dnat.g3 = DenaturantsTable.Rows(rowCnt)("g3")
        End If

        If IsDBNull(DenaturantsTable.Rows(rowCnt)("Md")) Then
            dnat.Md = 60.055
        Else
            dnat.Md = DenaturantsTable.Rows(rowCnt)("Md")

        End If

        If IsDBNull(DenaturantsTable.Rows(rowCnt)("Carbo")) Then
            dnat.Carbo = False
        Else
            ' Carbo is stored as a number; any value above 0 means True, and 0 or less means
            ' False.
            dnat.Carbo = DenaturantsTable.Rows(rowCnt)("Carbo") > 0
        End If
    End Sub

    ''' <summary>
    ''' The row with the given id in BufferTable supplies the scalar fields and
    ''' BufferCompositionTable supplies the solutes; an id of 0 or an id with no row returns without
    ''' changing anything.
    ''' </summary>
    Public Sub LoadBufferByID(ByVal id As Long, ByVal bufcode As Integer, Optional ByRef buffer As CBuffer = Nothing)
        'bufcode: Global Buffer = 0
        'VelocityBuffer = 1
        'EquilibriumBuffer = 2
        'DiffusionBuffer = 3

        Dim rowCnt As Integer
        Dim colCnt As Integer
        Dim buf As CBuffer
        Dim solute As CSolute

        If id = 0 Then
            Exit Sub
        End If

        'Look through buffer table and find row of buffer id
        For rowCnt = 0 To BufferTable.Rows.Count - 1
            If BufferTable.Rows(rowCnt)("id") = id Then
                Exit For
            End If
        Next
        If rowCnt = BufferTable.Rows.Count Then Exit Sub

        'Setup reference to buffer:
        buf = New CBuffer
        ' With no buffer passed, bufcode is reset to 0 before the Select, so the fields go into
        ' CurrentBuffer whatever code the caller gave, and WorkingBuffer is pointed at it at the
        ' end.
        If buffer Is Nothing Then
            bufcode = 0
            Select Case bufcode
                Case 0
                    buf = CurrentBuffer
                Case 1
                    buf = CurrentVelBuffer
                Case 2
                    buf = CurrentEqBuffer
                Case 3
                    buf = CurrentDiffBuffer
            End Select
        Else
            ' A passed buffer is filled in place and bufcode keeps the caller's value.
            buf = buffer
        End If

        ' load vars
        buf.ID = id
        buf.BufferName = BufferTable.Rows(rowCnt)("Name")
        'Populate with Default densities

        If IsDBNull(BufferTable.Rows(rowCnt)("DensityStandard")) Then
            buf.RhoIn = Rho20Water
        Else
            buf.RhoIn = BufferTable.Rows(rowCnt)("DensityStandard")
        End If

        If IsDBNull(BufferTable.Rows(rowCnt)("DensityStandardT")) Then
            buf.RhoInT = 20
        Else
            buf.RhoInT = BufferTable.Rows(rowCnt)("DensityStandardT")
        End If

        If IsDBNull(BufferTable.Rows(rowCnt)("DensityState")) Then
            buf.RhoState = CBuffer.bufRhoState.bufDefault
        Else
            ' States are stored as integers and converted to the bufRhoState enum; viscosity and
            ' refractive index states use the same enum.
            buf.RhoState = CType(BufferTable.Rows(rowCnt)("DensityState"), CBuffer.bufRhoState)
        End If

        If IsDBNull(BufferTable.Rows(rowCnt)("ComputedDensity")) Then
            buf.RhoCalc = 0
        Else
            buf.RhoCalc = BufferTable.Rows(rowCnt)("ComputedDensity")
        End If

        'Default viscosity


        If IsDBNull(BufferTable.Rows(rowCnt)("ViscosityStandard")) Then
            ' A missing viscosity falls back to Vis20Water, again referenced to 20 degrees.
            buf.ViscosityIn = Vis20Water
        Else
            buf.ViscosityIn = BufferTable.Rows(rowCnt)("ViscosityStandard")
        End If

        If IsDBNull(BufferTable.Rows(rowCnt)("ViscosityStandardT")) Then
            buf.ViscosityInT = 20
        Else
            buf.ViscosityInT = BufferTable.Rows(rowCnt)("ViscosityStandardT")
        End If

        If IsDBNull(BufferTable.Rows(rowCnt)("ViscosityState")) Then
            buf.ViscosityState = CBuffer.bufRhoState.bufDefault
        Else
            buf.ViscosityState = CType(BufferTable.Rows(rowCnt)("ViscosityState"), CBuffer.bufRhoState)
        End If

        If IsDBNull(BufferTable.Rows(rowCnt)("ComputedViscosity")) Then
            buf.ViscosityCalc = 0
        Else
            buf.ViscosityCalc = BufferTable.Rows(rowCnt)("ComputedViscosity")
        End If


        'refractive index default

        If IsDBNull(BufferTable.Rows(rowCnt)("RIStandard")) Then
            ' A missing refractive index falls back to a fixed constant at 20 degrees, paired with
            ' the fixed default wavelength below.
            buf.RefrIndexIn = 1.333358508806104
        Else
            buf.RefrIndexIn = BufferTable.Rows(rowCnt)("RIStandard")
        End If

        If IsDBNull(BufferTable.Rows(rowCnt)("RIStandardT")) Then
            buf.RefrIndexInT = 20
        Else
            buf.RefrIndexInT = BufferTable.Rows(rowCnt)("RIStandardT")
        End If

        If IsDBNull(BufferTable.Rows(rowCnt)("RIStandardLambda")) Then
            buf.RefrIndexInLambda = 589.26
        Else
            buf.RefrIndexInLambda = BufferTable.Rows(rowCnt)("RIStandardLambda")
        End If

        If IsDBNull(BufferTable.Rows(rowCnt)("RIState")) Then
            buf.RIState = CBuffer.bufRhoState.bufDefault
        Else
            buf.RIState = CType(BufferTable.Rows(rowCnt)("RIState"), CBuffer.bufRhoState)
        End If

        If IsDBNull(BufferTable.Rows(rowCnt)("ComputedRI")) Then
            buf.RefrIndexCalc = 0
        Else
            buf.RefrIndexCalc = BufferTable.Rows(rowCnt)("ComputedRI")
        End If

        ' Missing pH becomes 7, and missing isotope fractions become 0.
        If IsDBNull(BufferTable.Rows(rowCnt)("pH")) Then
            buf.pH = 7
        Else
            buf.pH = BufferTable.Rows(rowCnt)("pH")
        End If

        If IsDBNull(BufferTable.Rows(rowCnt)("FractionD2O")) Then
            buf.FractionD2O = 0
        Else
            buf.FractionD2O = BufferTable.Rows(rowCnt)("FractionD2O")
        End If

        If IsDBNull(BufferTable.Rows(rowCnt)("FractionD2O18")) Then
            buf.FractionD2O18 = 0
        Else
            buf.FractionD2O18 = BufferTable.Rows(rowCnt)("FractionD2O18")
        End If

        If IsDBNull(BufferTable.Rows(rowCnt)("FractionH2O18")) Then
            buf.FractionH2O18 = 0
        Else
            buf.FractionH2O18 = BufferTable.Rows(rowCnt)("FractionH2O18")
        End If


        ' load buffer composition from buffercompositiontable
        '
        ' Fill buffer composition
        ' first clear the buffer composition
        buf.Solutes.Clear()

        ' look for compositional entries corresponding to these solutes
        For rowCnt = 0 To BufferCompositionTable.Rows.Count - 1
            ' Composition rows with a null bufferid are skipped before the comparison.
            If Not IsDBNull(BufferCompositionTable.Rows(rowCnt)("bufferid")) Then
                If BufferCompositionTable.Rows(rowCnt)("bufferid") = id Then
                    ' and copy
                    For colCnt = 0 To UBound(SoluteIDMap, 1)
                        If SoluteIDMap(colCnt) = BufferCompositionTable.Rows(rowCnt)("SoluteId") Then
                            Exit For
                        End If
                    Next

                    solute = ReturnSoluteByIndex(colCnt)
                    ' Molarity, Concentration and Units are read without DBNull checks, and Units
                    ' is cast to the concentration unit enum.
                    solute.Molarity = BufferCompositionTable.Rows(rowCnt)("Molarity")
                    solute.Concentration = BufferCompositionTable.Rows(rowCnt)("Concentration")
                    solute.ConcentrationUnits = CType(BufferCompositionTable.Rows(rowCnt)("Units"), CSolute.bufConcentrationUnits)
                    buf.Solutes.Add(solute)

                End If
            End If
        Next

        ' With bufcode 0, WorkingBuffer is made to reference CurrentBuffer, even when a different
        ' buffer object was passed in and filled.
        If bufcode = 0 Then
            WorkingBuffer = CurrentBuffer
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds DefaultsDataSet and copies the first Defaults row into global variables, opening
    ''' the connection only for the duration of the call when it was closed.
    ''' </summary>
    Public Sub LoadDefaults()

        ' Clearing the tables first stops Fill from adding to a Defaults table left over from an
        ' earlier call.
        DefaultsDataSet.Tables.Clear()

        Dim DBOpen As Boolean

        ' DBOpen records whether this method opened the connection, so a connection that was
        ' already open is left open at the end.
        If DBCon.State = ConnectionState.Closed Then
            OpenDB("")
            DBOpen = True
        End If

        Dim sQL As String = "SELECT * FROM Defaults"
        Using da As SQLiteDataAdapter = New SQLiteDataAdapter(sQL, DBCon)

            ' Fill creates or refills the table named "Defaults", which the next statement looks
            ' up by that name.
            da.Fill(DefaultsDataSet, "Defaults")

        End Using

        DefaultsTable = DefaultsDataSet.Tables("Defaults")

        ' The first row is read a second time through DBCommand so that each value can be assigned
        ' directly; the table must hold at least one row, and each column read here must be
        ' non-null for the assignments to succeed.
        sQL = "SELECT * FROM Defaults LIMIT 1"
        DBCommand.CommandText = sQL
        Using dr As SQLiteDataReader = DBCommand.ExecuteReader()
            dr.Read()
            DefaultkD = dr("kD")
            DefaultkS = dr("ks")
            DefaultpH = dr("pH")
            DefaultpKaAmino = dr("pKaAmino")
            DefaultpKaCarboxy = dr("pKaCarboxy")
            DefaultRho = dr("Density")
            DefaultRI = dr("RefractiveIndex")
            DefaultRIWavelength = dr("RefrIndexWavelength")
            DefaultDnDcWavelength = dr("DnDcWavelength")
            DefaultVelTemp = dr("VelocityTemperature")
            DefaultDiffTemp = dr("DiffusionTemperature")
            DefaultEqTemp = dr("EquilibriumTemperature")
            DefaultVBar = dr("VBar")
            DefaultVisc = dr("Viscosity")
            UseTellerMethod = dr("UseTellerMethod")
            DefaultRhoBound = dr("BoundWaterDensity")
            gintFormSize = dr("FormSize")
            AddCovolumeByDefault = dr("AddCovolumeByDefault")
            AddTerminiiVolumeByDefault = dr("AddTerminiiByDefault")
            Covolume = dr("Covolume")
            TerminiiVolume = dr("TerminiiVolume")
            TerminiiRefraction = dr("TerminiiRefraction")

        End Using

        ' Only a connection opened earlier in this method is closed here.
        If DBOpen Then
            DBCon.Close()
        End If

    End Sub


End Module
