' Loads saved equilibrium experiment and result records from in-memory tables into working
' objects, and writes a new sample along with its amino acid and conjugate composition rows. Both
' loaders find the row by scanning for a matching "id". They then copy each column into the
' object, putting a default in place of any DBNull. Loading an equilibrium experiment can replace
' the shared current velocity and diffusion experiments when their sample differs, and reports
' this through ByRef flags. Saving writes the sample row first and then the composition rows; if a
' later write fails, it deletes the rows it has already written and refills the tables.
Partial Module Database_module

#Region " Database Variables "

#End Region

#Region " Equilibrium Experiment Functions "

    ''' <summary>
    ''' The ClearVel and ClearDiff flags are only ever set to True here and are never reset, so the
    ''' caller must start them at False. When EqExp is omitted, the record is loaded into the shared
    ''' CurrentEqExp.
    ''' </summary>
    Public Sub LoadEquilibriumExperimentByID(ByVal id As Long, ByRef ClearVel As Boolean, ByRef ClearDiff As Boolean, Optional ByRef EqExp As EqExperimentClass = Nothing)
        Dim idx As Integer
        ' This function is used to load specific equilibrium experiments to be edited using the
        '  editing functions in the program

        ' Look for the equilibrium experiment by its ID
        If id = Nothing Then Exit Sub
        ' Because EqExp is ByRef, a caller that passes a variable holding Nothing gets back a
        ' reference to CurrentEqExp, not a new object.
        If EqExp Is Nothing Then
            EqExp = CurrentEqExp
        End If
        ' This is a linear search. If no row matches, the For loop ends with idx equal to
        ' Rows.Count; with 3 rows and no match, idx is 3.
        For idx = 0 To EqExptTable.Rows.Count - 1
            If EqExptTable.Rows(idx)("id") = id Then Exit For
        Next idx
        ' No matching record was found, so return without touching EqExp or the flags.
        If idx = EqExptTable.Rows.Count Then Exit Sub

        ' A conflict is possible only when the stored record names a sample.
        If Not IsDBNull(EqExptTable.Rows(idx)("Sample_ID")) Then
            ' An experiment counts as loaded only when its SampleID is above 0. For example, a
            ' velocity experiment with SampleID 5 against a record with Sample_ID 7 is a conflict,
            ' but SampleID 0 never is.
            If (CurrentVelExp.SampleID > 0 And CurrentVelExp.SampleID <> EqExptTable.Rows(idx)("Sample_ID")) Or (CurrentDiffExp.SampleID > 0 And CurrentDiffExp.SampleID <> EqExptTable.Rows(idx)("Sample_ID")) Then
                If MsgBox("There is already a velocity and/or diffusion experiment loaded that uses a different sample. Do you want to remove such experiments (Ok) or abort loading this equilibrium experiment (Cancel)?", MsgBoxStyle.OkCancel Or MsgBoxStyle.Critical Or MsgBoxStyle.Question, "Sample Conflict") = MsgBoxResult.Ok Then
                    ' Only the experiment whose sample differs is replaced with an empty instance.
                    ' A loaded experiment that already uses the same sample is kept.
                    If CurrentVelExp.SampleID > 0 And CurrentVelExp.SampleID <> EqExptTable.Rows(idx)("Sample_ID") Then
                        CurrentVelExp = New CVelocityExperiment
                        ClearVel = True
                    End If
                    If CurrentDiffExp.SampleID > 0 And CurrentDiffExp.SampleID <> EqExptTable.Rows(idx)("Sample_ID") Then
                        CurrentDiffExp = New DiffExperimentClass
                        ClearDiff = True
                    End If
                Else
                    ' Cancel aborts the whole load, leaving EqExp and both flags as they were.
                    Exit Sub
                End If
            End If
        End If

        ' From here on, the target object is overwritten field by field. Name and ExperimentDate
        ' are copied without a DBNull check, unlike the columns that follow.
        EqExp.ID = id
        EqExp.ExperimentName = EqExptTable.Rows(idx)("Name")
        EqExp.ExpDate = EqExptTable.Rows(idx)("ExperimentDate")
        ' Missing physical parameters fall back to the module defaults, so the experiment can
        ' still be edited with usable values.
        If IsDBNull(EqExptTable.Rows(idx)("Temp")) Then
            EqExp.Temperature = DefaultEqTemp
        Else
            EqExp.Temperature = EqExptTable.Rows(idx)("Temp")
        End If
        If IsDBNull(EqExptTable.Rows(idx)("RPM")) Then
            EqExp.RPM = 0.0#
        Else
            EqExp.RPM = EqExptTable.Rows(idx)("RPM")
        End If
        If IsDBNull(EqExptTable.Rows(idx)("Data")) Then
            EqExp.EquilibriumData = 0.0#
        Else
            EqExp.EquilibriumData = EqExptTable.Rows(idx)("Data")
        End If
        If IsDBNull(EqExptTable.Rows(idx)("DataUnits")) Then
            ' A null unit column is read as true mass units.
            EqExp.EquilibriumUnits = EqExperimentClass.expEquilUnits.expTrueMass
        Else
            EqExp.EquilibriumUnits = EqExptTable.Rows(idx)("DataUnits")
        End If
        If IsDBNull(EqExptTable.Rows(idx)("Vbar")) Then
            EqExp.Vbar = DefaultVBar
        Else
            EqExp.Vbar = EqExptTable.Rows(idx)("Vbar")
        End If
        If IsDBNull(EqExptTable.Rows(idx)("Rho")) Then
            EqExp.Rho = DefaultRho
        Else
            EqExp.Rho = EqExptTable.Rows(idx)("Rho")
        End If
        If IsDBNull(EqExptTable.Rows(idx)("Sample_id")) Then
            EqExp.SampleID = 0
        Else
            EqExp.SampleID = EqExptTable.Rows(idx)("Sample_id")
        End If
        If IsDBNull(EqExptTable.Rows(idx)("Buffer_id")) Then
            EqExp.BufferID = 0
        Else
            EqExp.BufferID = EqExptTable.Rows(idx)("Buffer_id")
        End If
        If IsDBNull(EqExptTable.Rows(idx)("Veloc_expt_id")) Then
            EqExp.VelocityExptID = 0
        Else
            EqExp.VelocityExptID = EqExptTable.Rows(idx)("Veloc_expt_id")
        End If
        If IsDBNull(EqExptTable.Rows(idx)("Diff_expt_id")) Then
            EqExp.DiffusionExptID = 0
        Else
            EqExp.DiffusionExptID = EqExptTable.Rows(idx)("Diff_expt_id")
        End If

        ' The speed is marked known only when an RPM above 0 is stored and the data is in sigma
        ' units. Any other combination sets the state to -1, for example RPM 0 or units other than
        ' sigma.
        If EqExp.RPM > 0.0# And EqExp.EquilibriumUnits = EqExperimentClass.expEquilUnits.expSigma Then
            EqExp.RPMState = EqExperimentClass.expEquilDataState.expKnown
        Else
            EqExp.RPMState = -1
        End If

        ' A stored value of 0 leaves EquilibriumDataState as it already was on the object; only a
        ' nonzero value marks the data known.
        If Not EqExp.EquilibriumData = 0.0# Then
            EqExp.EquilibriumDataState = EqExperimentClass.expEquilDataState.expKnown
        End If

    End Sub


    ''' <summary>
    ''' Fills a result object from the ResultTable row with the given id, putting zeros or default
    ''' states in place of null columns. When rslt is omitted, the shared CurrentResults is filled.
    ''' </summary>
    Public Sub LoadResultsByID(ByVal id As Long, Optional ByRef rslt As CResult = Nothing)
        Dim idx As Integer
        If id = Nothing Then Exit Sub

        For idx = 0 To ResultTable.Rows.Count - 1
            If ResultTable.Rows(idx)("id") = id Then Exit For
        Next idx

        ' As in the equilibrium loader, a ByRef variable holding Nothing comes back pointing at
        ' CurrentResults.
        If rslt Is Nothing Then
            rslt = CurrentResults
        End If

        rslt.ID = id
        rslt.ResultsName = ResultTable.Rows(idx)("Name")
        If IsDBNull(ResultTable.Rows(idx)("Rin")) Then
            rslt.Rin = 0
        Else
            rslt.Rin = ResultTable.Rows(idx)("Rin")
        End If
        If IsDBNull(ResultTable.Rows(idx)("Ro")) Then
            rslt.Ro = 0
        Else
            rslt.Ro = ResultTable.Rows(idx)("Ro")
        End If
        If IsDBNull(ResultTable.Rows(idx)("Rp")) Then
            rslt.Rp = 0
        Else
            rslt.Rp = ResultTable.Rows(idx)("Rp")
        End If
        ' A null state column falls back to the enumeration value named Teller.
        If IsDBNull(ResultTable.Rows(idx)("R_state")) Then
            rslt.RState = CResult.rsltRState.rsltTeller
        Else
            rslt.RState = ResultTable.Rows(idx)("R_state")
        End If
        If IsDBNull(ResultTable.Rows(idx)("Fo")) Then
            rslt.fo = 0
        Else
            rslt.fo = ResultTable.Rows(idx)("Fo")
        End If
        If IsDBNull(ResultTable.Rows(idx)("Fp")) Then
            rslt.fp = 0
        Else
            rslt.fp = ResultTable.Rows(idx)("Fp")
        End If
        If IsDBNull(ResultTable.Rows(idx)("F")) Then
            rslt.f = 0
        Else
            rslt.f = ResultTable.Rows(idx)("F")
        End If
        ' A null f state defaults to the From_S value.
        If IsDBNull(ResultTable.Rows(idx)("F_state")) Then
            rslt.fState = CResult.rsltfState.rsltFrom_S
        Else
            rslt.fState = ResultTable.Rows(idx)("F_state")
        End If
        If IsDBNull(ResultTable.Rows(idx)("S20w")) Then
            rslt.s20w = 0
        Else
            rslt.s20w = ResultTable.Rows(idx)("S20w")
        End If
        If IsDBNull(ResultTable.Rows(idx)("D20w")) Then
            rslt.D20w = 0
        Else
            rslt.D20w = ResultTable.Rows(idx)("D20w")
        End If
        If IsDBNull(ResultTable.Rows(idx)("Delta1")) Then
            rslt.Delta1 = 0
        Else
            rslt.Delta1 = ResultTable.Rows(idx)("Delta1")
        End If
        If IsDBNull(ResultTable.Rows(idx)("Delta1in")) Then
            rslt.Delta1In = 0
        Else
            rslt.Delta1In = ResultTable.Rows(idx)("Delta1in")
        End If
        If IsDBNull(ResultTable.Rows(idx)("Delta1_state")) Then
            rslt.Delta1State = CResult.rsltDelta1State.rsltUnknown
        Else
            rslt.Delta1State = ResultTable.Rows(idx)("Delta1_state")
        End If
        ' A null shape choice defaults to prolate, and a null axial ratio input on the next field
        ' defaults to 2.0.
        If IsDBNull(ResultTable.Rows(idx)("Shape_choice")) Then
            rslt.ShapeChoice = CResult.rsltShapeChoice.rsltProlate
        Else
            rslt.ShapeChoice = ResultTable.Rows(idx)("Shape_choice")
        End If
        If IsDBNull(ResultTable.Rows(idx)("AoverBin")) Then
            rslt.AoverBIn = 2.0#
        Else
            rslt.AoverBIn = ResultTable.Rows(idx)("AoverBin")
        End If
        ' The linked sample and experiment ids are set to Nothing when null, which gives the
        ' default value of the property's type.
        If IsDBNull(ResultTable.Rows(idx)("Sample_id")) Then
            rslt.SampleID = Nothing
        Else
            rslt.SampleID = ResultTable.Rows(idx)("Sample_id")
        End If
        If IsDBNull(ResultTable.Rows(idx)("Veloc_expt_id")) Then
            rslt.VelocityExptID = Nothing
        Else
            rslt.VelocityExptID = ResultTable.Rows(idx)("Veloc_expt_id")
        End If
        If IsDBNull(ResultTable.Rows(idx)("Equil_expt_id")) Then
            rslt.EquilibriumExptID = Nothing
        Else
            rslt.EquilibriumExptID = ResultTable.Rows(idx)("Equil_expt_id")
        End If
        If IsDBNull(ResultTable.Rows(idx)("Diff_expt_id")) Then
            rslt.DiffusionExptID = Nothing
        Else
            rslt.DiffusionExptID = ResultTable.Rows(idx)("Diff_expt_id")
        End If

    End Sub


#End Region

#Region " Sample Functions "

    ''' <summary>
    ''' Returns the new sample's id on success. Every failure path leaves with Exit Function before
    ''' the return value is set, so it returns 0 and smpl.ID is left unchanged.
    ''' </summary>
    Public Function SaveSampleRecord(ByRef smpl As CSample) As Long
        Dim NewRow As DataRow = SampleTable.NewRow
        ' The 27 values are passed to LoadDataRow, which places them by position, so their order
        ' must match the column order of SampleTable.
        Dim results(26) As Object
        Dim NewID As Long
        Dim HighestID28 As Long
        Dim idx As Integer
        Dim var As CComponent

        ' Find the unique identifier for this record
        FillIdSequenceTable()
        ' The new key is one more than what GetHighestID reports for Samples, read after
        ' FillIdSequenceTable runs; a highest id of 41 gives 42.
        NewID = GetHighestID("Samples") + 1

        results(0) = NewID
        results(1) = smpl.SampleName
        results(2) = smpl.VbarIn
        results(3) = smpl.VbarInT
        results(4) = smpl.VbarCalc
        results(5) = smpl.VBarState
        results(6) = smpl.MW
        results(7) = smpl.MWState
        results(8) = smpl.Delta1
        results(9) = smpl.Delta1State
        results(10) = smpl.Delta1CalcState
        ' Unused optional values are stored as Nothing instead of 0. For example, UseDenaturant 0
        ' leaves column 11 empty.
        If smpl.UseDenaturant > 0 Then results(11) = smpl.UseDenaturant Else results(11) = Nothing
        results(12) = smpl.Polypeptide.NChains
        If smpl.IsOligomer Then results(13) = smpl.NMer Else results(13) = Nothing
        results(14) = smpl.Polypeptide.AddCovolume
        results(15) = smpl.Polypeptide.AddTerminii
        results(16) = smpl.Polypeptide.pKaAmino
        results(17) = smpl.Polypeptide.pKaCarboxy
        results(18) = smpl.Polypeptide.Sequence
        results(19) = smpl.Ks
        results(20) = smpl.KsState
        results(21) = smpl.KD
        results(22) = smpl.KdState
        If smpl.s_DilutionSeriesID > 0 Then results(23) = smpl.s_DilutionSeriesID Else results(23) = Nothing
        If smpl.D_DilutionSeriesID > 0 Then results(24) = smpl.D_DilutionSeriesID Else results(24) = Nothing
        ' The last two columns hold the active flag, set to 1, and the time of writing.
        results(25) = 1
        results(26) = Now()

        Try
            SampleTable.BeginLoadData()
            ' Loading is wrapped in BeginLoadData/EndLoadData. On an exception the table is
            ' refilled, which discards the partial in-memory change before returning 0.
            NewRow = SampleTable.LoadDataRow(results, LoadOption.Upsert)
            SampleTable.EndLoadData()
        Catch e As Exception
            MsgBox("Error: " & Err.Description & " during sample record write routine.", MsgBoxStyle.Exclamation, TheProgram)
            FillSampleTable()
            Exit Function
        End Try

        ' If the database write fails, the first row error, if any, is shown, and the table is
        ' reloaded from storage.
        If Not WriteTableUpdates(SampleTable, "Samples") Then
            Dim errs() As DataRow = SampleTable.GetErrors()
            If UBound(errs) > -1 Then MsgBox("Error: " & errs(0).RowError & " during sample record write routine.", MsgBoxStyle.Exclamation, TheProgram)
            FillSampleTable()
            Exit Function
        End If

        ' Now, if there are any composition terms, enter those
        If smpl.Polypeptide.AminoAcids.Count > 0 Then
            ' Composition rows get consecutive ids counted up from the current highest
            ' PeptideComposition id, each pointing back to the new sample through SampleId.
            HighestID28 = GetHighestID("PeptideComposition")
            For Each var In smpl.Polypeptide.AminoAcids
                Dim NewRow28 As DataRow

                NewRow28 = PeptideCompositionTable.NewRow
                HighestID28 = HighestID28 + 1
                NewRow28("id") = HighestID28
                NewRow28("SampleId") = NewID

                ' The component is matched to AminoTable by its name to get the amino acid id
                ' stored in the composition row.
                For idx = 0 To AminoTable.Rows.Count - 1
                    If AminoTable.Rows(idx)("Name") = var.ComponentName Then Exit For
                Next idx

                NewRow28("AminoId") = AminoTable.Rows(idx)("id")
                NewRow28("Moles") = var.Moles
                NewRow28("Active") = 1
                NewRow28("Modified") = Now()

                PeptideCompositionTable.Rows.Add(NewRow28)
            Next
            If Not WriteTableUpdates(PeptideCompositionTable, "PeptideComposition") Then
                Dim errs() As DataRow = PeptideCompositionTable.GetErrors()
                If UBound(errs) > -1 Then MsgBox("Error: " & errs(0).RowError & " during amino acid composition records writing routine.", MsgBoxStyle.Exclamation, TheProgram)
                ' Finds the just-written sample row by its id in column 0, skipping rows whose id
                ' is null, so that it can be deleted.
                For idx = 0 To SampleTable.Rows.Count - 1
                    If Not IsDBNull(SampleTable.Rows(idx).ItemArray(0)) Then If SampleTable.Rows(idx).ItemArray(0) = NewID Then Exit For
                Next idx
                ' I need to remove the sample record that's now trash.
                If SampleTable.Rows(idx).ItemArray(0) = NewID Then SampleTable.Rows(idx).Delete()
                ' idx is reused only to hold the write result, which is not checked.
                idx = WriteTableUpdates(SampleTable, "Samples")
                FillSampleTable()
                Exit Function
            End If
        End If

        ' Conjugates are written the same way as amino acids, with ids counted up from the highest
        ' ConjugateComposition id.
        If smpl.Conjugates.Count > 0 Then

            Dim NewRow28 As DataRow
            HighestID28 = GetHighestID("ConjugateComposition")

            For Each var In smpl.Conjugates
                NewRow28 = ConjugateCompositionTable.NewRow
                HighestID28 = HighestID28 + 1
                NewRow28("id") = HighestID28
                NewRow28("SampleId") = NewID

                ' Looks up the conjugate id by component name in ConjugatesTable.
                For idx = 0 To ConjugatesTable.Rows.Count - 1
                    If ConjugatesTable.Rows(idx)("Name") = var.ComponentName Then Exit For
                Next idx

                NewRow28("ConjugateId") = ConjugatesTable.Rows(idx)("id")
                NewRow28("Moles") = var.Moles
                NewRow28("Active") = 1
                NewRow28("Modified") = Now()

                ConjugateCompositionTable.Rows.Add(NewRow28)
            Next

            ' A failure here has to undo both the sample row and any peptide composition rows
            ' written in the previous step.
            If Not WriteTableUpdates(ConjugateCompositionTable, "ConjugateComposition") Then
                Dim errs() As DataRow = ConjugateCompositionTable.GetErrors()
                If UBound(errs) > -1 Then MsgBox("Error: " & errs(0).RowError & " during amino acid composition records writing routine.", MsgBoxStyle.Exclamation, TheProgram)
                For idx = 0 To SampleTable.Rows.Count - 1
                    If Not IsDBNull(SampleTable.Rows(idx).ItemArray(0)) Then If SampleTable.Rows(idx).ItemArray(0) = NewID Then Exit For
                Next idx
                ' I need to remove the sample record that's now trash.
                If SampleTable.Rows(idx).ItemArray(0) = NewID Then SampleTable.Rows(idx).Delete()
                idx = WriteTableUpdates(SampleTable, "Samples")
                FillSampleTable()

                ' Before leaving, I need to remove the matching polypeptide records that were written.

                If smpl.Polypeptide.AminoAcids.Count > 0 Then
                    ' Deletes every peptide composition row that points at NewID, then writes the
                    ' deletions and reloads the table.
                    For idx = 0 To PeptideCompositionTable.Rows.Count - 1
                        If Not IsDBNull(PeptideCompositionTable.Rows(idx)("SampleId")) Then If PeptideCompositionTable.Rows(idx)("SampleId") = NewID Then PeptideCompositionTable.Rows(idx).Delete()
                    Next idx
                    idx = WriteTableUpdates(PeptideCompositionTable, "PeptideComposition")
                    FillPeptideCompositionTable()
                End If
                Exit Function
            End If
        End If

        ' The id is assigned to the sample object only once every write has succeeded, and the
        ' sample table is refreshed afterwards.
        smpl.ID = NewID
        SaveSampleRecord = NewID
        FillSampleTable()

    End Function

#End Region

End Module
