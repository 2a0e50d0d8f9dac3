' Copies one experiment row, found by its id in the in-memory velocity or diffusion experiment
' table, into an experiment object, by default the shared current one. Both loaders work the same
' way: a linear search for the row, a check that its sample agrees with the other currently loaded
' experiments, and then a field-by-field copy in which each DBNull column falls back to zero, an
' "unknown" or "default" state, or a module default. On a sample conflict the user chooses between
' discarding the conflicting experiments and aborting. Discarded experiments are replaced by new
' empty objects and reported back through the ByRef Clear flags. VelExptTable and DiffExpTable
' must already hold their rows, because these routines only read those tables and never query the
' database.
Imports System.Data.SQLite
Partial Module Database_module

    ' Database Routines



    '*****************************************************************'
    ' Main sednterp Program Code
    '*****************************************************************'

    Public Sub LoadVelocityExperimentByID(id As Int64, ByRef ClearEq As Boolean, ByRef ClearDiff As Boolean, Optional ByRef velexp As CVelocityExperiment = Nothing)
        ' get the variables for a velocity experiment from the database by 
        ' predefined id.  
        Dim i As Integer

        ' An id of 0 means no experiment, so the sub returns without touching the target object or
        ' the Clear flags.
        If id = 0 Then Exit Sub
        ' The parameter is compared with Is Nothing, so it is a reference type; with no target
        ' given, every assignment below lands in the object that CurrentVelExp refers to.
        If velexp Is Nothing Then velexp = CurrentVelExp
        ' After Exit For, i is the matching row index; if nothing matches, the loop leaves i equal
        ' to Rows.Count, which is what the next line tests.
        For i = 0 To VelExptTable.Rows.Count - 1
            If VelExptTable.Rows(i)("id") = id Then
                Exit For
            End If
        Next
        ' An unknown id returns silently with nothing changed.
        If i = VelExptTable.Rows.Count Then Exit Sub
        ' A row without a sample skips the conflict check entirely and loads regardless of what
        ' else is loaded.
        If Not IsDBNull(VelExptTable.Rows(i)("Sample_ID")) Then
            ' In VB, And binds tighter than Or, so this is true when either the diffusion or the
            ' equilibrium experiment has a nonzero sample that differs from this row's; for
            ' example diffusion sample 3, equilibrium 0 and row sample 5 gives True Or False and
            ' prompts. A SampleID of 0 counts as no experiment loaded.
            If CurrentDiffExp.SampleID > 0 And CurrentDiffExp.SampleID <> VelExptTable.Rows(i)("Sample_ID") Or
                CurrentEqExp.SampleID > 0 And CurrentEqExp.SampleID <> VelExptTable.Rows(i)("Sample_ID") Then
                ' Ok clears only the conflicting experiments; Cancel ends the load before anything
                ' is written.
                If MsgBox("There is already an equilibrium and/or diffusion experiment loaded that uses a different sample. " _
                   & "Do you want to remove such experiments (Ok) or abort loading this velocity experiment (Cancel)?", MsgBoxStyle.OkCancel Or MsgBoxStyle.Question Or MsgBoxStyle.Critical, "Sample Conflict") = MsgBoxResult.Ok Then
                    ' Each experiment is tested again on its own, so an equilibrium experiment on
                    ' the same sample is kept even when the diffusion experiment is cleared.
                    If CurrentEqExp.SampleID > 0 And CurrentEqExp.SampleID <> VelExptTable.Rows(i)("Sample_ID") Then
                        Dim buf As New EqExperimentClass
                        ' The replacement object has whatever defaults the class gives it, and the
                        ' flag set next lets the caller learn of the reset.
                        CurrentEqExp = buf
                        ClearEq = True
                    End If
                    If CurrentDiffExp.SampleID > 0 And CurrentDiffExp.SampleID <> VelExptTable.Rows(i)("Sample_ID") Then
                        Dim buf As New DiffExperimentClass
                        CurrentDiffExp = buf
                        ClearDiff = True
                    End If
                Else
                    ' The load is aborted after the prompt, so velexp and all current experiments
                    ' stay as they were.
                    Exit Sub
                End If
            End If
        End If
        ' From here every listed field of the target is overwritten, so nothing from a previously
        ' loaded experiment survives in these fields.
        With velexp
            .ID = id
            ' Name and ExperimentDate are assigned with no DBNull test, unlike every column after
            ' them.
            .ExperimentName = VelExptTable.Rows(i)("Name")
            .ExpDate = VelExptTable.Rows(i)("ExperimentDate")
            ' A missing temperature takes DefaultVelTemp, while a missing concentration becomes 0.
            If IsDBNull(VelExptTable.Rows(i)("Temp")) Then
                .Temperature = DefaultVelTemp
            Else
                .Temperature = VelExptTable.Rows(i)("Temp")
            End If
            If IsDBNull(VelExptTable.Rows(i)("Concentration")) Then
                .Concentration = 0
            Else
                .Concentration = VelExptTable.Rows(i)("Concentration")
            End If
            If IsDBNull(VelExptTable.Rows(i)("ExperimentType")) Then
                ' A row without a type is treated as an s-only experiment.
                .ExperimentType = CVelocityExperiment.expVelExpType.expSonly
            Else
                .ExperimentType = VelExptTable.Rows(i)("ExperimentType")
            End If
            ' handle s related variables
            If IsDBNull(VelExptTable.Rows(i)("Sstar")) Then
                ' Measured quantities such as s*, s20,w, D and MW become 0 when null, and their
                ' state columns become the matching unknown value.
                .Sstar = 0
            Else
                .Sstar = VelExptTable.Rows(i)("Sstar")
            End If
            If IsDBNull(VelExptTable.Rows(i)("S_state")) Then
                .SState = CVelocityExperiment.expSState.expUnknown
            Else
                .SState = VelExptTable.Rows(i)("S_state")
            End If
            If IsDBNull(VelExptTable.Rows(i)("S20w")) Then
                .S20w = 0
            Else
                .S20w = VelExptTable.Rows(i)("S20w")
            End If
            If IsDBNull(VelExptTable.Rows(i)("S20wState")) Then
                .S20wState = CVelocityExperiment.expS20wState.expUnknown
            Else
                .S20wState = VelExptTable.Rows(i)("S20wState")
            End If
            If IsDBNull(VelExptTable.Rows(i)("S020wState")) Then
                .S020wState = CVelocityExperiment.expS020wState.expUnknown
            Else
                .S020wState = VelExptTable.Rows(i)("S020wState")
            End If
            ' ks falls back to DefaultkS and its state to sampDefault, so the pair marks the value
            ' as the default and not as a stored one.
            If IsDBNull(VelExptTable.Rows(i)("ks")) Then
                .Ks = DefaultkS
            Else
                .Ks = VelExptTable.Rows(i)("ks")
            End If
            If IsDBNull(VelExptTable.Rows(i)("ksState")) Then
                .KsState = CSample.sampKsState.sampDefault
            Else
                .KsState = VelExptTable.Rows(i)("ksState")
            End If

            ' Handle D related variables
            If IsDBNull(VelExptTable.Rows(i)("Dstar")) Then
                .Dstar = 0
            Else
                .Dstar = VelExptTable.Rows(i)("Dstar")
            End If
            If IsDBNull(VelExptTable.Rows(i)("D20w")) Then
                .D20w = 0
            Else
                .D20w = VelExptTable.Rows(i)("D20w")
            End If
            If IsDBNull(VelExptTable.Rows(i)("D_state")) Then
                ' DState, and further down MbState and RStokesState, use the s-state enumeration;
                ' there is no separate one for them.
                .DState = CVelocityExperiment.expSState.expUnknown
            Else
                .DState = VelExptTable.Rows(i)("D_state")
            End If

            If IsDBNull(VelExptTable.Rows(i)("D20wState")) Then
                .D20wState = CVelocityExperiment.expD20wState.expUnknown
            Else
                .D20wState = VelExptTable.Rows(i)("D20wState")
            End If

            If IsDBNull(VelExptTable.Rows(i)("D020wState")) Then
                .D020wState = CVelocityExperiment.expD020wState.expUnknown
            Else
                .D020wState = VelExptTable.Rows(i)("D020wState")
            End If

            If IsDBNull(VelExptTable.Rows(i)("kD")) Then
                ' As with ks, a missing kD takes the module default DefaultkD together with a
                ' default state.
                .KD = DefaultkD
            Else
                .KD = VelExptTable.Rows(i)("kD")
            End If
            If IsDBNull(VelExptTable.Rows(i)("kDState")) Then
                .KDState = CSample.sampKDState.sampDefault
            Else
                .KDState = VelExptTable.Rows(i)("kDState")
            End If

            ' Handle mw related variables
            If IsDBNull(VelExptTable.Rows(i)("MW")) Then
                .MW = 0
            Else
                .MW = VelExptTable.Rows(i)("MW")
            End If
            If IsDBNull(VelExptTable.Rows(i)("MW_state")) Then
                .MWState = CSample.sampMWState.sampUnknown
            Else
                .MWState = VelExptTable.Rows(i)("MW_state")
            End If
            If IsDBNull(VelExptTable.Rows(i)("Mb")) Then
                .Mb = 0
            Else
                .Mb = VelExptTable.Rows(i)("Mb")
            End If
            If IsDBNull(VelExptTable.Rows(i)("Mb_State")) Then
                .MbState = CVelocityExperiment.expSState.expUnknown
            Else
                .MbState = VelExptTable.Rows(i)("Mb_State")
            End If

            ' Handle Rstokes related values
            If IsDBNull(VelExptTable.Rows(i)("Rstokes")) Then
                .RStokes = 0
            Else
                .RStokes = VelExptTable.Rows(i)("Rstokes")
            End If
            If IsDBNull(VelExptTable.Rows(i)("Rstokes_State")) Then
                .RStokesState = CVelocityExperiment.expSState.expUnknown
            Else
                .RStokesState = VelExptTable.Rows(i)("Rstokes_State")
            End If

            ' Vbar, Rho and Viscosity fall back to the module defaults, not 0, so later
            ' calculations always receive a value.
            If IsDBNull(VelExptTable.Rows(i)("Vbar")) Then
                .Vbar = DefaultVBar
            Else
                .Vbar = VelExptTable.Rows(i)("Vbar")
            End If
            If IsDBNull(VelExptTable.Rows(i)("Rho")) Then
                .Rho = DefaultRho
            Else
                .Rho = VelExptTable.Rows(i)("Rho")
            End If
            If IsDBNull(VelExptTable.Rows(i)("Viscosity")) Then
                .Viscosity = DefaultVisc
            Else
                .Viscosity = VelExptTable.Rows(i)("Viscosity")
            End If
            ' The column is named "Sample_Id" here and "Sample_ID" above; DataTable column lookup
            ' by name falls back to a case-insensitive match, so both refer to the same column.
            If IsDBNull(VelExptTable.Rows(i)("Sample_Id")) Then
                .SampleID = 0
            Else
                .SampleID = VelExptTable.Rows(i)("Sample_Id")
            End If
            If IsDBNull(VelExptTable.Rows(i)("Buffer_Id")) Then
                .BufferID = 0
            Else
                .BufferID = VelExptTable.Rows(i)("Buffer_Id")
            End If
            ' The linked experiment and dilution series ids use 0 for no link, the same as the id
            ' guard at the top.
            If IsDBNull(VelExptTable.Rows(i)("Diff_expt_id")) Then
                .DiffusionExptID = 0
            Else
                .DiffusionExptID = VelExptTable.Rows(i)("Diff_expt_id")
            End If
            If IsDBNull(VelExptTable.Rows(i)("Equil_expt_id")) Then
                .EquilibriumExptID = 0
            Else
                .EquilibriumExptID = VelExptTable.Rows(i)("Equil_expt_id")
            End If
            If IsDBNull(VelExptTable.Rows(i)("s_Dilution_series_id")) Then
                .s_DilutionSeriesID = 0
            Else
                .s_DilutionSeriesID = VelExptTable.Rows(i)("s_Dilution_series_id")
            End If
            If IsDBNull(VelExptTable.Rows(i)("D_Dilution_series_id")) Then
                .D_DilutionSeriesID = 0
            Else
                .D_DilutionSeriesID = VelExptTable.Rows(i)("D_Dilution_series_id")
            End If

        End With

    End Sub

    ''' <summary>
    ''' Mirrors the velocity loader for the diffusion table, with the velocity and equilibrium
    ''' experiments as the possible conflicts and their own Clear flags.
    ''' </summary>
    Public Sub LoadDiffusionExperimentByID(id As Int64, ByRef ClearVel As Boolean, ByRef ClearEq As Boolean, Optional ByRef DiffExp As DiffExperimentClass = Nothing)
        Dim i As Integer

        ' An id of 0 returns at once, leaving the target and both flags unchanged.
        If id = 0 Then Exit Sub
        If DiffExp Is Nothing Then DiffExp = CurrentDiffExp
        ' The same linear search is used, and i equals Rows.Count when no row matches.
        For i = 0 To DiffExpTable.Rows.Count - 1
            If DiffExpTable.Rows(i)("id") = id Then
                Exit For
            End If
        Next
        If i = DiffExpTable.Rows.Count Then Exit Sub

        If Not IsDBNull(DiffExpTable.Rows(i)("Sample_ID")) Then
            ' Same precedence as in the velocity loader: a conflict arises when either other
            ' experiment has a nonzero sample that differs from this row's.
            If CurrentVelExp.SampleID > 0 And CurrentVelExp.SampleID <> DiffExpTable.Rows(i)("Sample_ID") Or CurrentEqExp.SampleID > 0 And CurrentEqExp.SampleID <> DiffExpTable.Rows(i)("Sample_ID") Then
                If MsgBox("There is already a velocity and/or equilibrium experiment loaded that uses a different sample. " _
             & "Do you want to remove such experiments (Ok) or abort loading this diffusion experiment (Cancel)?", MsgBoxStyle.OkCancel Or MsgBoxStyle.Question Or MsgBoxStyle.Critical, "Sample Conflict") = MsgBoxResult.Ok Then
                    ' Only the experiment whose sample actually differs is replaced with a new
                    ' empty object and flagged.
                    If CurrentVelExp.SampleID > 0 And CurrentVelExp.SampleID <> DiffExpTable.Rows(i)("Sample_ID") Then
                        Dim buf As New CVelocityExperiment
                        CurrentVelExp = buf
                        ClearVel = True
                    End If
                    If CurrentEqExp.SampleID > 0 And CurrentEqExp.SampleID <> DiffExpTable.Rows(i)("Sample_ID") Then
                        Dim buf As New EqExperimentClass
                        CurrentEqExp = buf
                        ClearEq = True
                    End If
                Else
                    ' Cancel leaves every experiment, including the target, untouched.
                    Exit Sub
                End If
            End If
        End If
        ' The target is CurrentDiffExp unless one was passed in; the conflict step never replaces
        ' CurrentDiffExp, so the target chosen above remains current.
        With DiffExp
            .ID = id
            .ExperimentName = DiffExpTable.Rows(i)("Name")
            .ExpDate = DiffExpTable.Rows(i)("ExperimentDate")
            If IsDBNull(DiffExpTable.Rows(i)("ExperimentType")) Then
                ' A row without a type is loaded as a measured-D experiment.
                .ExperimentType = DiffExperimentClass.expDiffExpType.expMeasuredD
            Else
                .ExperimentType = DiffExpTable.Rows(i)("ExperimentType")
            End If

            If IsDBNull(DiffExpTable.Rows(i)("Temp")) Then
                ' A missing temperature uses DefaultDiffTemp, which differs from the velocity
                ' default.
                .Temperature = DefaultDiffTemp
            Else
                .Temperature = DiffExpTable.Rows(i)("Temp")
            End If
            If IsDBNull(DiffExpTable.Rows(i)("Concentration")) Then
                .Concentration = 0
            Else
                .Concentration = DiffExpTable.Rows(i)("Concentration")
            End If

            ' Handle kD-related variables
            If IsDBNull(DiffExpTable.Rows(i)("kD")) Then
                ' Here a missing kD becomes 0, not DefaultkD as in the velocity loader.
                .kD = 0
            Else
                .kD = DiffExpTable.Rows(i)("kD")
            End If
            If IsDBNull(DiffExpTable.Rows(i)("kDstate")) Then
                .kDstate = CSample.sampKDState.sampDefault
            Else
                .kDstate = DiffExpTable.Rows(i)("kDstate")
            End If

            ' Handle D*-related variables
            If IsDBNull(DiffExpTable.Rows(i)("Dstar")) Then
                .Dstar = 0
            Else
                .Dstar = DiffExpTable.Rows(i)("Dstar")
            End If
            If IsDBNull(DiffExpTable.Rows(i)("Dstar_State")) Then
                ' DstarState, like RstokesState below, is stored with the velocity s-state
                ' enumeration.
                .DstarState = CVelocityExperiment.expSState.expUnknown
            Else
                .DstarState = DiffExpTable.Rows(i)("Dstar_State")
            End If
            If IsDBNull(DiffExpTable.Rows(i)("D20w")) Then
                .D20w = 0
            Else
                .D20w = DiffExpTable.Rows(i)("D20w")
            End If
            If IsDBNull(DiffExpTable.Rows(i)("D20wState")) Then
                .D20wState = DiffExperimentClass.expD20wState.expUnknown
            Else
                .D20wState = DiffExpTable.Rows(i)("D20wState")
            End If
            If IsDBNull(DiffExpTable.Rows(i)("D020wState")) Then
                .D020wState = CVelocityExperiment.expD020wState.expUnknown
            Else
                .D020wState = DiffExpTable.Rows(i)("D020wState")
            End If

            ' Handle Rstokes-related variables
            If IsDBNull(DiffExpTable.Rows(i)("Rstokes")) Then
                .Rstokes = 0
            Else
                .Rstokes = DiffExpTable.Rows(i)("Rstokes")
            End If
            If IsDBNull(DiffExpTable.Rows(i)("Rstokes_State")) Then
                .RstokesState = CVelocityExperiment.expSState.expUnknown
            Else
                .RstokesState = DiffExpTable.Rows(i)("Rstokes_State")
            End If

            ' kD and kDstate are read a second time; the result for kD is the same, but a null
            ' kDstate now ends as sampUnknown, which replaces the sampDefault set earlier.
            If IsDBNull(DiffExpTable.Rows(i)("kD")) Then
                .kD = 0
            Else
                .kD = DiffExpTable.Rows(i)("kD")
            End If
            If IsDBNull(DiffExpTable.Rows(i)("kDstate")) Then
                .kDstate = CSample.sampKDState.sampUnknown
            Else
                .kDstate = DiffExpTable.Rows(i)("kDstate")
            End If
            ' The molecular weight from s and D falls back to 0 with an unknown state when absent.
            If IsDBNull(DiffExpTable.Rows(i)("MWfromSandD")) Then
                .MWfromSandD = 0
            Else
                .MWfromSandD = DiffExpTable.Rows(i)("MWfromSandD")
            End If
            If IsDBNull(DiffExpTable.Rows(i)("MWfromSandD_State")) Then
                .MWfromSandDstate = DiffExperimentClass.MWfromSDstate.expUnknown
            Else
                .MWfromSandDstate = DiffExpTable.Rows(i)("MWfromSandD_State")
            End If
            ' This table stores viscosity in a column named "Visc"; a null value still takes
            ' DefaultVisc.
            If IsDBNull(DiffExpTable.Rows(i)("Visc")) Then
                .Viscosity = DefaultVisc
            Else
                .Viscosity = DiffExpTable.Rows(i)("Visc")
            End If
            ' SampleID is written even after the conflict prompt, so the loaded diffusion
            ' experiment always carries the row's sample, or 0 if the row has none.
            If IsDBNull(DiffExpTable.Rows(i)("Sample_ID")) Then
                .SampleID = 0
            Else
                .SampleID = DiffExpTable.Rows(i)("Sample_ID")
            End If
            If IsDBNull(DiffExpTable.Rows(i)("Buffer_ID")) Then
                .BufferID = 0
            Else
                .BufferID = DiffExpTable.Rows(i)("Buffer_ID")
            End If
            If IsDBNull(DiffExpTable.Rows(i)("Equil_expt_id")) Then
                .EquilibriumExptID = 0
            Else
                .EquilibriumExptID = DiffExpTable.Rows(i)("Equil_expt_id")
            End If
            ' The link to a velocity experiment uses 0 for none, matching the velocity table's
            ' link back through Diff_expt_id.
            If IsDBNull(DiffExpTable.Rows(i)("Veloc_expt_id")) Then
                .VelocityExptID = 0
            Else
                .VelocityExptID = DiffExpTable.Rows(i)("Veloc_expt_id")
            End If
            If IsDBNull(DiffExpTable.Rows(i)("D_Dilution_Series_ID")) Then
                .D_DilutionSeriesID = 0
            Else
                .D_DilutionSeriesID = DiffExpTable.Rows(i)("D_Dilution_Series_ID")
            End If

        End With

    End Sub

End Module
