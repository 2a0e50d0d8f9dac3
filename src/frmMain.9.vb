' Handles the main window's tab changes and the state buttons that say where each sample and
' buffer property comes from: default, entered, standard-corrected or computed from composition.
' Button handlers write a state, and sometimes a value, into the shared CurrentSample,
' CurrentBuffer and CurrentResults objects, call a Show...State routine to redraw the matching
' check boxes, and mark the sample dirty. Apply routines copy those objects back into the text
' boxes, and the composition panels are loaded from them before being brought to the front. The
' mblnSettingButtons flag is raised around programmatic control changes so that handlers testing
' it ignore them.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Runs before the newly chosen tab is shown, so each tab's controls are refilled from the
    ''' current objects and its help keyword is set. Setting e.Cancel keeps the old tab selected.
    ''' </summary>
    Private Sub tabMain_Selecting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs) Handles tabMain.Selecting

        'Sub Moved to Form code from class-module 07-04-12

        Select Case e.TabPageIndex
            Case 0 'Sample
                ApplySampleInfo()
                Me.HelpProvider1.SetHelpKeyword(Me.tabMain, "The_Sample_Major_Tab.html")
            Case 1 'Buffer
                ApplyBufferInfo()
                Me.HelpProvider1.SetHelpKeyword(Me.tabMain, "BufferPropertiesMajorTab.html")
            ' The experiment tab first refreshes the molar-mass option boxes, then fills only the
            ' minor tab already selected. Minor tab 0 is velocity, 1 is equilibrium and 2 is
            ' diffusion. Any other index refreshes nothing.
            Case 2 'experiment
                ShowMWOptionsState()
                Select Case Me.tabExperimentTypes.SelectedIndex
                    ' On the experiment tab the help keyword is set on the minor tab control, not
                    ' on tabMain.
                    Case 2 'diffusion
                        ApplyDiffExptInfo()
                        Me.HelpProvider1.SetHelpKeyword(Me.tabExperimentTypes, "Diffusion_minor_tab.html")
                    Case 1 'equilibrium minor tab
                        ApplyEqExptInfo()
                        Me.HelpProvider1.SetHelpKeyword(Me.tabExperimentTypes, "The_Sedimentation_Equilibrium_Minor_Tab.html")
                    Case 0 'Velocity Experiment
                        ApplyVelExptInfo()
                        Me.HelpProvider1.SetHelpKeyword(Me.tabExperimentTypes, "Sedimentation_Velocity_Minor_Tab.html")
                End Select
            ' The two checks do not exit early. If the mass is unknown and no s or D value exists,
            ' both message boxes appear one after the other before the change is cancelled.
            Case 3 'Results tab
                If CurrentSample.MWState = CSample.sampMWState.sampUnknown Then
                    MsgBox("The sample's molar mass must be known before you can compute hydrodynamic results", MsgBoxStyle.Exclamation, TheProgram)
                    e.Cancel = True
                End If
                ' VB's And does not short-circuit, so every state is read. The tab opens if at
                ' least one of the six values is anything other than unknown.
                If (CurrentVelExp.S020wState = CVelocityExperiment.expS020wState.expUnknown And CurrentVelExp.S20wState = CVelocityExperiment.expS20wState.expUnknown And CurrentVelExp.D020wState = CVelocityExperiment.expD020wState.expUnknown And CurrentVelExp.D20wState = CVelocityExperiment.expD20wState.expUnknown And CurrentDiffExp.D020wState = CVelocityExperiment.expD020wState.expUnknown And CurrentDiffExp.D20wState = DiffExperimentClass.expD20wState.expUnknown) Then
                    MsgBox("Either an s(20,w) or D(20,w) value is needed before you can compute hydrodynamic results", MsgBoxStyle.Exclamation, TheProgram)
                    e.Cancel = True
                End If
                ' Results are computed only when both checks passed, so ApplyResultsInfo never
                ' runs on a cancelled selection.
                If e.Cancel = False Then
                    ApplyResultsInfo()
                End If
                Me.HelpProvider1.SetHelpKeyword(Me.tabMain, "The_Results_tab.html")
        End Select
    End Sub

    ''' <summary>
    ''' Leaving the box always marks the molar mass as exact and the sample as dirty, even when the
    ''' value was not edited.
    ''' </summary>
    Private Sub txtMW_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMW.Leave
        CurrentSample.MW = txtMW.Value
        CurrentSample.MWState = CSample.sampMWState.sampExact
        ShowMWState(CSample.sampMWState.sampExact)
        SetSampleIsDirty()

    End Sub

    ''' <summary>
    ''' Only the state and the display change here, and the sample is not marked dirty. The value is
    ''' stored later, when the focused box is left and txtMW_Leave runs.
    ''' </summary>
    Private Sub cmdMWKnown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkMWKnown.Click
        CurrentSample.MWState = CSample.sampMWState.sampExact
        ShowMWState(CSample.sampMWState.sampExact)
        txtMW.Enabled = True
        txtMW.Focus()
    End Sub

    'END of Code moved from CLass module
    Friend Sub ClearComposition()
        ' Blanks the amount column of both grids: column 2 of the amino acid grid and column 1 of
        ' the conjugate grid.
        For Iq As Integer = 0 To Me.grdAmino.Rows.Count - 1
            Me.grdAmino.Rows(Iq).Cells(2).Value = CStr("")
        Next Iq
        For Iq As Integer = 0 To Me.grdConjugate.Rows.Count - 1
            Me.grdConjugate.Rows(Iq).Cells(1).Value = CStr("")
        Next Iq
        ' ReDim without Preserve gives fresh zeroed arrays with one slot per amino acid code and
        ' per conjugate row. For example, a view of 20 codes gives AminoMoles indices 0 to 19.
        ReDim AminoMoles(Amino3LetterCodeView.Count - 1)
        ReDim ConjugateMoles(SampleDataSet.Tables("conjugates").Rows.Count - 1)
    End Sub

    ''' <summary>
    ''' Discards the entered composition and returns to the main panel. Any state set by the button
    ''' that opened the panel is not changed here.
    ''' </summary>
    Private Sub cmdCompositionCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCompositionCancel.Click
        ClearComposition()
        Me.pnlMain.BringToFront()
    End Sub
    ''' <summary>
    ''' Loads the sample composition panel from CurrentSample. Callers set the sample's state first
    ''' and bring the panel to the front afterwards.
    ''' </summary>
    Private Sub SetupCompositionPanel()
        '(Populate The amino acid grid and Make everything calculate correctly for
        WorkingSample = CurrentSample
        Me.LoadAminoGrid()
        Me.LoadConjugateGrid()
        Me.txtCTermPK.Value = CurrentSample.Polypeptide.pKaCarboxy
        Me.txtNTermPK.Value = CurrentSample.Polypeptide.pKaAmino
        ' The flag is raised while the two option boxes are set from the stored sample, so
        ' handlers that test it treat these as programmatic changes.
        mblnSettingButtons = True
        If CurrentSample.Polypeptide.AddCovolume = True Then
            Me.chkAddCovolume.Checked = True
        Else
            Me.chkAddCovolume.Checked = False
        End If
        If CurrentSample.Polypeptide.AddTerminii = True Then
            Me.chkAddTerminii.Checked = True
        Else
            Me.chkAddTerminii.Checked = False
        End If
        mblnSettingButtons = False
        ' The compute button runs only after the grids, pKa values and covolume/termini options
        ' are loaded, so the computed values reflect this sample. Its handler is called, as
        ' PerformClick does nothing while the button's Composition tab is not the one shown.
        cmdCompute_Click(cmdCompute, EventArgs.Empty)
        ' After computing, each return box is ticked only if that property is currently taken from
        ' composition.
        If CurrentSample.MWState = CSample.sampMWState.sampComposition Then
            Me.chkReturnMr.Checked = True
        Else
            Me.chkReturnMr.Checked = False
        End If
        If CurrentSample.VBarState = CSample.sampVbarState.sampComposition Then
            Me.chkReturnVbar.Checked = True
        Else
            Me.chkReturnVbar.Checked = False
        End If
        If CurrentSample.Delta1State = CSample.sampDelta1State.sampComposition Then
            Me.chkReturnHydration.Checked = True
        Else
            Me.chkReturnHydration.Checked = False
        End If
        ' The buffer refractive index shown on this panel is recomputed at the solvent temperature
        ' and the dn/dc wavelength, and the dn/dc temperature is made to match the solvent
        ' temperature.
        Me.txtBufferRI.Value = CurrentBuffer.CalculateRIAtT(CurrentBuffer.RI20, Me.txtSolventTemperature.Value, Me.txtDndcLambda.Value)
        Me.txtDnDcTemp.Value = Me.txtSolventTemperature.Value
    End Sub
    ''' <summary>
    ''' Loads the buffer composition panel from CurrentBuffer. Each "use" box is ticked only when
    ''' that property's state is composition.
    ''' </summary>
    Private Sub SetupBufferCompositionPanel()
        WorkingBuffer = CurrentBuffer
        Me.txtNewBufpH.Value = CurrentBuffer.pH
        If CurrentBuffer.RhoState = CBuffer.bufRhoState.bufComposition Then
            Me.chkUseDensity.Checked = True
        Else
            Me.chkUseDensity.Checked = False
        End If
        If CurrentBuffer.ViscosityState = CBuffer.bufRhoState.bufComposition Then
            Me.chkUseViscosity.Checked = True
        Else
            Me.chkUseViscosity.Checked = False
        End If
        If CurrentBuffer.RIState = CBuffer.bufRhoState.bufComposition Then
            Me.chkUseRefractive.Checked = True
        Else
            Me.chkUseRefractive.Checked = False
        End If
        ' Stored heavy-water fractions are shown as percentages, so 0.25 appears as 25. When the
        ' buffer is not heavy, the four percentage boxes keep whatever values they had.
        If CurrentBuffer.IsHeavy = True Then
            Me.chkHeavy.Checked = True
            Me.txtD2O.Value = CurrentBuffer.FractionD2O * 100
            Me.txtH2O18.Value = CurrentBuffer.FractionH2O18 * 100
            Me.txtD2O18.Value = CurrentBuffer.FractionD2O18 * 100
            Me.txtH2O.Value = CurrentBuffer.FractionH2O * 100
        Else
            Me.chkHeavy.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' The state is set to composition before the panel is loaded, so the return-vbar box is ticked
    ''' when the panel is filled.
    ''' </summary>
    Private Sub cmdVBarfromComp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkVBarfromComp.Click
        CurrentSample.VBarState = CSample.sampVbarState.sampComposition
        SetupCompositionPanel()
        Me.pnlSampleComposition.BringToFront()
    End Sub
    ''' <summary>
    ''' Ticks exactly one of the four density boxes to match the state. The value box is editable,
    ''' and the no-temperature-correction label visible, only in the exact state.
    ''' </summary>
    Friend Sub ShowDensityState(ByVal newstate As CBuffer.bufRhoState)
        Select Case newstate
            Case CBuffer.bufRhoState.bufDefault
                Me.txtRho.ReadOnly = True 'The Textbox is properly Disabled
                Me.chkRhoDefault.Checked = True
                Me.chkRhoExact.Checked = False
                Me.chkRhoFromComp.Checked = False
                Me.chkRhoStandard.Checked = False
                Me.lblNoRhoTc.Visible = False
            Case CBuffer.bufRhoState.bufComposition
                Me.txtRho.ReadOnly = True
                Me.chkRhoDefault.Checked = False
                Me.chkRhoExact.Checked = False
                Me.chkRhoFromComp.Checked = True
                Me.chkRhoStandard.Checked = False
                Me.lblNoRhoTc.Visible = False
            Case CBuffer.bufRhoState.bufExact
                Me.txtRho.ReadOnly = False
                Me.chkRhoDefault.Checked = False
                Me.chkRhoExact.Checked = True
                Me.chkRhoFromComp.Checked = False
                Me.chkRhoStandard.Checked = False
                Me.lblNoRhoTc.Visible = True
            Case CBuffer.bufRhoState.bufStandard
                Me.txtRho.ReadOnly = True
                Me.chkRhoDefault.Checked = False
                Me.chkRhoExact.Checked = False
                Me.chkRhoFromComp.Checked = False
                Me.chkRhoStandard.Checked = True
                Me.lblNoRhoTc.Visible = False
        End Select
        ' Values computed from composition are shown in blue. A state outside the four cases
        ' leaves the boxes unchanged but still gets the normal text colour.
        If newstate = CBuffer.bufRhoState.bufComposition Then
            Me.txtRho.ForeColor = Color.RoyalBlue
        Else : Me.txtRho.ForeColor = SystemColors.WindowText
        End If
    End Sub
    ''' <summary>
    ''' Works like ShowDensityState for viscosity and also takes the density state type. The box is
    ''' editable only for exact entries, and composition values are shown in blue.
    ''' </summary>
    Friend Sub ShowViscosityState(ByVal newstate As CBuffer.bufRhoState)
        Select Case newstate
            Case CBuffer.bufRhoState.bufDefault
                Me.txtVisc.ReadOnly = True 'The Textbox is properly Disabled
                Me.chkViscDefault.Checked = True
                Me.chkViscExact.Checked = False
                Me.chkViscFromComp.Checked = False
                Me.chkViscStandard.Checked = False
                Me.lblNoEtaTc.Visible = False
            Case CBuffer.bufRhoState.bufComposition
                Me.txtVisc.ReadOnly = True
                Me.chkViscDefault.Checked = False
                Me.chkViscExact.Checked = False
                Me.chkViscFromComp.Checked = True
                Me.chkViscStandard.Checked = False
                Me.lblNoEtaTc.Visible = False
            Case CBuffer.bufRhoState.bufExact
                Me.txtVisc.ReadOnly = False
                Me.chkViscDefault.Checked = False
                Me.chkViscExact.Checked = True
                Me.chkViscFromComp.Checked = False
                Me.chkViscStandard.Checked = False
                Me.lblNoEtaTc.Visible = True
            Case CBuffer.bufRhoState.bufStandard
                Me.txtVisc.ReadOnly = True
                Me.chkViscDefault.Checked = False
                Me.chkViscExact.Checked = False
                Me.chkViscFromComp.Checked = False
                Me.chkViscStandard.Checked = True
                Me.lblNoEtaTc.Visible = False
        End Select
        If newstate = CBuffer.bufRhoState.bufComposition Then
            Me.txtVisc.ForeColor = Color.RoyalBlue
        Else : Me.txtVisc.ForeColor = SystemColors.WindowText
        End If
    End Sub
    ''' <summary>
    ''' Works like ShowDensityState for the refractive index. Only the exact state makes the box
    ''' editable and shows the no-temperature-correction label.
    ''' </summary>
    Friend Sub ShowRIState(ByVal newstate As CBuffer.bufRhoState)
        Select Case newstate
            Case CBuffer.bufRhoState.bufDefault
                Me.txtRefractiveIndex.ReadOnly = True
                Me.chkRIDefault.Checked = True
                Me.chkRIExact.Checked = False
                Me.chkRIFromComp.Checked = False
                Me.chkRIStandard.Checked = False
                Me.lblNoRITc.Visible = False
            Case CBuffer.bufRhoState.bufComposition
                Me.txtRefractiveIndex.ReadOnly = True
                Me.chkRIDefault.Checked = False
                Me.chkRIExact.Checked = False
                Me.chkRIFromComp.Checked = True
                Me.chkRIStandard.Checked = False
                Me.lblNoRITc.Visible = False
            Case CBuffer.bufRhoState.bufExact
                Me.txtRefractiveIndex.ReadOnly = False
                Me.chkRIDefault.Checked = False
                Me.chkRIExact.Checked = True
                Me.chkRIFromComp.Checked = False
                Me.chkRIStandard.Checked = False
                Me.lblNoRITc.Visible = True
            Case CBuffer.bufRhoState.bufStandard
                Me.txtRefractiveIndex.ReadOnly = True
                Me.chkRIDefault.Checked = False
                Me.chkRIExact.Checked = False
                Me.chkRIFromComp.Checked = False
                Me.chkRIStandard.Checked = True
                Me.lblNoRITc.Visible = False
        End Select
        If newstate = CBuffer.bufRhoState.bufComposition Then
            Me.txtRefractiveIndex.ForeColor = Color.RoyalBlue
        Else : Me.txtRefractiveIndex.ForeColor = SystemColors.WindowText
        End If
    End Sub
	
	
	''' <summary>
	''' Replaces the current buffer with the one chosen in the list. The guards ignore programmatic
	''' changes, events raised before loading finishes, and a cleared selection (index -1, as set by
	''' mnuFileNew).
	''' </summary>
	Private Sub cmbBufferName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbBufferName.SelectedIndexChanged
		
		If mblnSettingButtons = True Then Exit Sub
		If LoadingComplete = False Then Exit Sub
		'make this bufferinfo the current bufferinfo
        Dim myCombobox As ComboBox = sender
        If myCombobox.SelectedIndex = -1 Then Exit Sub
        'Load the current Buffer with properties of the selected buffer
        'Read information from the database, using The combo box's Item Id assigned earlier
        LoadBufferByID(BufferListIds(myCombobox.SelectedIndex), 0, Nothing)
        LoadSolutesAddedGrid()
        'Now check to perhaps remove all solutes from all experiments and
        'clear out experimental data in this buffer
        CheckForSolutesOutOfRange()
        ApplyBufferInfo()
        ' The buffer has just come from the database, so it is marked clean after ApplyBufferInfo
        ' has run.
        SetBufferIsNotDirty()
        'Copy the ID to the experiment(s) so that they will be transferred to the same buffer when they are
        'transfered
        If mblnSettingButtons = False Then
            CurrentDiffExp.BufferID = CInt(BufferListIds(myCombobox.SelectedIndex))
            CurrentEqExp.BufferID = CInt(BufferListIds(myCombobox.SelectedIndex))
            CurrentVelExp.BufferID = CInt(BufferListIds(myCombobox.SelectedIndex))
        End If
    End Sub
    ''' <summary>
    ''' Fills the buffer tab from CurrentBuffer. Density must come first, because it sets
    ''' txtSolventTemperature, which the viscosity and refractive index conversions then read.
    ''' </summary>
    Friend Sub ApplyBufferInfo()
        'Apply the current density to the textbox
        'IF THe state is composition, then use calculated state
        If CurrentBuffer.RhoState = CBuffer.bufRhoState.bufComposition Then
            ' A density from composition is shown at 20 with the calculated value. Otherwise the
            ' entered density is shown with the temperature it was entered at.
            Me.txtRho.Value = CurrentBuffer.RhoCalc
            Me.txtSolventTemperature.Value = 20.0#
        Else
            Me.txtRho.Value = CurrentBuffer.RhoIn
            Me.txtSolventTemperature.Value = CurrentBuffer.RhoInT
        End If
        ShowDensityState(CurrentBuffer.RhoState)
        'next Apply the current viscosity
        'IF The state is calculated then use the value that was calculated
        If CurrentBuffer.ViscosityState = CBuffer.bufRhoState.bufComposition Then
            Me.txtVisc.Value = CurrentBuffer.CalculateViscAtT(CurrentBuffer.ViscosityCalc, Me.txtSolventTemperature.Value)
        ElseIf CurrentBuffer.ViscosityState = CBuffer.bufRhoState.bufStandard Then
            ' A standard viscosity is converted from its entry temperature to 20, then from 20 to
            ' the solvent temperature. An exact or default entry is shown unconverted.
            Me.txtVisc.Value = CurrentBuffer.CalculateViscAtT(CurrentBuffer.CalculateVisc20FromT(CurrentBuffer.ViscosityIn, CurrentBuffer.ViscosityInT), Me.txtSolventTemperature.Value)
        Else
            'otherwise, Set the entered buffer's viscosity (If Any)
            Me.txtVisc.Value = CurrentBuffer.ViscosityIn
        End If
        ShowViscosityState(CurrentBuffer.ViscosityState)
        'Similarly for the refractive index
        If CurrentBuffer.RIState = CBuffer.bufRhoState.bufComposition Then
            ' A computed index uses whatever wavelength txtLambda already holds. The standard and
            ' entered branches instead write the entered wavelength back into txtLambda.
            Me.txtRefractiveIndex.Value = CurrentBuffer.CalculateRIAtT(CurrentBuffer.RefrIndexCalc, Me.txtSolventTemperature.Value, Me.txtLambda.Value)
        ElseIf CurrentBuffer.RIState = CBuffer.bufRhoState.bufStandard Then
            ' Same two-step route as viscosity: the entered index is taken to 20 at its own
            ' temperature and wavelength, then to the solvent temperature at that same wavelength.
            Me.txtRefractiveIndex.Value = CurrentBuffer.CalculateRIAtT(CurrentBuffer.CalculateRI20FromT(CurrentBuffer.RefrIndexIn, CurrentBuffer.RefrIndexInT, CurrentBuffer.RefrIndexInLambda), Me.txtSolventTemperature.Value, CurrentBuffer.RefrIndexInLambda)
            Me.txtLambda.Value = CurrentBuffer.RefrIndexInLambda
        Else
            Me.txtRefractiveIndex.Value = CurrentBuffer.RefrIndexIn
            Me.txtLambda.Value = CurrentBuffer.RefrIndexInLambda
        End If
        ShowRIState(CurrentBuffer.RIState)
        Me.txtpH.Value = CurrentBuffer.pH
        ' When a copy box is ticked, the buffer is pushed into that experiment every time the
        ' buffer display is refreshed.
        If Me.chkApplyBufToVel.Checked = True Then ApplyBufferToVelExp()
        If Me.chkApplyBufToDiff.Checked = True Then ApplyBufferToDiffExp()
        If Me.chkApplyBufToEq.Checked = True Then ApplyBufferToEqExp()
    End Sub
	
    ''' <summary>
    ''' The state is set before SetupBufferCompositionPanel so the use-viscosity box comes up
    ''' ticked. The calculations run after the panel is in front.
    ''' </summary>
    Private Sub cmdViscFromComp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkViscFromComp.Click
		CurrentBuffer.ViscosityState = CBuffer.bufRhoState.bufComposition
		SetupBufferCompositionPanel()
		Me.pnlBufferComposition.BringToFront()
		UpdateBufferCompositionCalcs()
		
	End Sub

    ''' <summary>
    ''' Same order as for viscosity: set the state, load the panel, show it, then recalculate.
    ''' </summary>
    Private Sub cmdRIFromComp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRIFromComp.Click
        CurrentBuffer.RIState = CBuffer.bufRhoState.bufComposition
        SetupBufferCompositionPanel()
        Me.pnlBufferComposition.BringToFront()
        UpdateBufferCompositionCalcs()
    End Sub

    ''' <summary>
    ''' Reuses the shared frmStandard dialog with the vbar box's limits and format. It starts from
    ''' the stored value and temperature, falling back to DefaultVBar and 20 when either is zero.
    ''' </summary>
    Private Sub cmdVbarStandard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkVbarStandard.Click
        frmStandard.Text = "Enter Known VBar [mL/g]"
        frmStandard.txtValue.DoScaling = False
        frmStandard.txtValue.LowerLimit = Me.txtVbar.LowerLimit
        frmStandard.txtValue.UpperLimit = Me.txtVbar.UpperLimit
        frmStandard.txtValue.FormatString = Me.txtVbar.FormatString
        If CurrentSample.VbarIn <> 0 Then
            frmStandard.txtValue.Value = CurrentSample.VbarIn
        Else
            frmStandard.txtValue.Value = DefaultVBar
        End If
        If CurrentSample.VbarInT <> 0 Then
            frmStandard.txtTemp.Value = CurrentSample.VbarInT
        Else
            frmStandard.txtTemp.Value = 20
        End If
        ' ESCFlag is cleared before the modal dialog opens. If it is True afterwards, the entry is
        ' thrown away and the sample is left untouched.
        ESCFlag = False
        frmStandard.ShowDialog()
        If ESCFlag = True Then
            ESCFlag = False
        Else
            ' An accepted entry is stored with its temperature and the state becomes standard.
            ' SetVBar20 later converts it to 20.
            CurrentSample.VbarIn = frmStandard.txtValue.Value
            CurrentSample.VbarInT = frmStandard.txtTemp.Value
            CurrentSample.VBarState = CSample.sampVbarState.sampStandard
            ApplySampleInfo()
            SetSampleIsDirty()
        End If
    End Sub
	
    ''' <summary>
    ''' Picks VBar20 from the source named by the sample's vbar state. Any state not listed leaves
    ''' VBar20 unchanged.
    ''' </summary>
    Friend Sub SetVBar20()
        'Decide to set VBar20 to Vbar calculated, value entered
        'or the defailt value
        'Call this routine after VBar has been determined AND
        'before results are updated --
        Select Case CurrentSample.VBarState
            Case CSample.sampVbarState.sampComposition
                CurrentSample.VBar20 = CurrentSample.VbarCalc
            Case CSample.sampVbarState.sampLocked
                CurrentSample.VBar20 = CurrentSample.VbarIn
            Case CSample.sampVbarState.sampDefault
                CurrentSample.VBar20 = DefaultVBar
            Case CSample.sampVbarState.sampStandard
                ' A value entered at 20 needs no conversion. Otherwise, for example an entry at
                ' 25, CalcVBar20FromT converts it from 25 to 20.
                If CurrentSample.VbarInT = 20 Then
                    CurrentSample.VBar20 = CurrentSample.VbarIn
                Else
                    CurrentSample.VBar20 = CurrentSample.CalcVBar20FromT(CurrentSample.VbarIn, CurrentSample.VbarInT)
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Locking changes only the state. SetVBar20 will then use VbarIn as it stands, and the focus
    ''' moves to the vbar box for editing.
    ''' </summary>
    Private Sub cmdVbarLocked_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkVbarLocked.Click
        CurrentSample.VBarState = CSample.sampVbarState.sampLocked
        ShowVbarState(CSample.sampVbarState.sampLocked)
        SetSampleIsDirty()
        Me.txtVbar.Focus()
    End Sub

    ''' <summary>
    ''' All three stored fields are set together, with the temperature at 20, so a later standard or
    ''' locked state starts from the default value.
    ''' </summary>
    Private Sub cmdVBarDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkVBarDefault.Click
        CurrentSample.VBarState = CSample.sampVbarState.sampDefault
        ShowVbarState(CSample.sampVbarState.sampDefault)
        Me.txtVbar.Value = DefaultVBar
        CurrentSample.VbarIn = DefaultVBar
        CurrentSample.VBar20 = DefaultVBar
        CurrentSample.VbarInT = 20
        SetSampleIsDirty()
    End Sub


    ''' <summary>
    ''' The sample and the results object both carry a hydration state, so every hydration button
    ''' sets the two of them together.
    ''' </summary>
    Private Sub cmdHydrDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkHydrDefault.Click

        CurrentSample.Delta1State = CSample.sampDelta1State.sampDefault
        CurrentResults.Delta1State = CResult.rsltDelta1State.rsltDefault
        ShowDelta1State(CSample.sampDelta1State.sampDefault)
        Me.txtHydr.Value = DefaultDelta1
        CurrentSample.Delta1 = DefaultDelta1
        SetSampleIsDirty()

    End Sub
	
	
    ''' <summary>
    ''' Only the states and the display change and the sample is not marked dirty. The value is
    ''' typed into the focused box.
    ''' </summary>
    Private Sub cmdHydrKnown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkHydrKnown.Click

        CurrentSample.Delta1State = CSample.sampDelta1State.sampExact
        CurrentResults.Delta1State = CResult.rsltDelta1State.rsltExact
        ShowDelta1State(CSample.sampDelta1State.sampExact)
        Me.txtHydr.Focus()

    End Sub


    Private Sub cmdHydrUnknown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkHydrUnknown.Click

        'this sample's Hydration is Not known - but, use defatuls
        CurrentSample.Delta1State = CSample.sampDelta1State.sampUnknown
        ' An unknown hydration is stored as zero in both the box and the sample.
        CurrentResults.Delta1State = CResult.rsltDelta1State.rsltUnknown
        ShowDelta1State(CSample.sampDelta1State.sampUnknown)
        Me.txtHydr.Value = 0.0#
        CurrentSample.Delta1 = 0.0#
        SetSampleIsDirty()

    End Sub


    ''' <summary>
    ''' Both states are set to composition before the panel is loaded, so the return-hydration box
    ''' comes up ticked.
    ''' </summary>
    Private Sub cmdHydrFromComp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkHydrFromComp.Click

        CurrentSample.Delta1State = CSample.sampDelta1State.sampComposition
        CurrentResults.Delta1State = CResult.rsltDelta1State.rsltComposition
        SetupCompositionPanel()
        Me.pnlSampleComposition.BringToFront()

    End Sub


    ''' <summary>
    ''' The Ks buttons follow the same pattern as the hydration buttons, but only the sample carries
    ''' a state.
    ''' </summary>
    Private Sub cmdKsUnknown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkKsUnknown.Click

        'sets the Ks to 0.0, and changes the state to nothing
        'This is what is done when the sample is Not known to
        'show obstruction effects
        CurrentSample.KsState = CSample.sampKsState.sampUnknown
        ShowKsState(CSample.sampKsState.sampUnknown)
        Me.txtKs.Value = 0.0#
        CurrentSample.Ks = 0.0#
        SetSampleIsDirty()
    End Sub
	
	
    ''' <summary>
    ''' Known only changes the state and focuses the box. The sample is not marked dirty.
    ''' </summary>
    Private Sub cmdKsKnown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkKsKnown.Click

        CurrentSample.KsState = CSample.sampKsState.sampKnown
        ShowKsState(CSample.sampKsState.sampKnown)
        Me.txtKs.Focus()

    End Sub


    ''' <summary>
    ''' The default is written to both the box and the sample so the two agree.
    ''' </summary>
    Private Sub cmdKsDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkKsDefault.Click
        'sets the Ks to the default, and changes the state to Default
        CurrentSample.KsState = CSample.sampKsState.sampDefault
        ShowKsState(CSample.sampKsState.sampDefault)
        Me.txtKs.Value = DefaultkS
        CurrentSample.Ks = DefaultkS
        SetSampleIsDirty()

    End Sub
	
    ''' <summary>
    ''' Unknown stores a zero Kd in both the box and the sample, like the Ks case.
    ''' </summary>
    Private Sub cmdKDUnknown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkKDUnknown.Click

        'sets the Kd to 0.0, and changes the state to Unknown
        'This is what is done when the sample is known Not to
        'show obstruction effects
        CurrentSample.KdState = CSample.sampKDState.sampUnknown
        ShowKDState(CSample.sampKDState.sampUnknown)
        Me.txtKD.Value = 0.0#
        CurrentSample.KD = 0.0#
        SetSampleIsDirty()

    End Sub

    ''' <summary>
    ''' Known does not change the value or mark the sample dirty.
    ''' </summary>
    Private Sub cmdKDKnown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkKDKnown.Click
        CurrentSample.KdState = CSample.sampKDState.sampKnown
        ShowKDState(CSample.sampKDState.sampKnown)
        Me.txtKD.Focus()
    End Sub

    ''' <summary>
    ''' Writes DefaultkD to both the box and the sample.
    ''' </summary>
    Private Sub cmdKDDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkKDDefault.Click
        'sets the Kd to the default, and changes the state to Default
        CurrentSample.KdState = CSample.sampKDState.sampDefault
        ShowKDState(CSample.sampKDState.sampDefault)
        Me.txtKD.Value = DefaultkD
        CurrentSample.KD = DefaultkD
        SetSampleIsDirty()
    End Sub
	
    ''' <summary>
    ''' Redraws every state indicator, both sample and buffer, from the current objects without
    ''' changing any values.
    ''' </summary>
    Friend Sub ShowAllSampleStateVariables()
        'used upon loading a solution into SedNTerp
		With Me
			ShowDelta1State(CurrentSample.Delta1State)
            ShowDensityState(CurrentBuffer.RhoState)
			ShowKDState(CurrentSample.KdState)
			ShowKsState(CurrentSample.KsState)
			ShowMWState(CurrentSample.MWState)
			ShowRIState(CurrentBuffer.RIState)
			ShowVbarState(CurrentSample.VBarState)
            ShowViscosityState(CurrentBuffer.ViscosityState)
		End With
	End Sub

    ''' <summary>
    ''' Replaces every current and working object with new ones and resizes the composition arrays.
    ''' </summary>
    Private Sub mnuFileNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileNew.Click
		'new file menu Handler
		'NOW new instance variables
        CurrentSample = New CSample 'Erases and resets everything to defaults
        WorkingSample = New CSample
        CurrentBuffer = New CBuffer
        WorkingBuffer = New CBuffer
        CurrentVelBuffer = New CBuffer
        CurrentDiffBuffer = New CBuffer
        CurrentEqBuffer = New CBuffer
        CurrentVelExp = New CVelocityExperiment
        CurrentEqExp = New EqExperimentClass
        CurrentDiffExp = New DiffExperimentClass
        CurrentSDilution = New DilutionSeriesClass
        CurrentDDilution = New DilutionSeriesClass
        ' Each experiment gets its own default temperature after it is created.
        CurrentVelExp.Temperature = DefaultVelTemp
        CurrentDiffExp.Temperature = DefaultDiffTemp
        CurrentEqExp.Temperature = DefaultEqTemp
        ReDim AminoMoles(Amino3LetterCodeView.Count - 1)
        ReDim ConjugateMoles(SampleDataSet.Tables("conjugates").Rows.Count - 1)

		'Clear solutes from grid
		
        Me.grdSolutesAdded.Rows.Clear()
        ' The flag is raised so the combo box resets below do not trigger
        ' cmbBufferName_SelectedIndexChanged or any other handler that tests it.
        mblnSettingButtons = True
        ApplySampleInfo()
		
        ApplyBufferInfo()

        Me.cmbBufferName.SelectedIndex = -1
        Me.cmbDiffExpName.SelectedIndex = -1
        Me.cmbEquilExpName.SelectedIndex = -1
        Me.cmbSampleName.SelectedIndex = -1
        Me.cmbVelExpName.SelectedIndex = -1
        Me.cmbResultName.SelectedIndex = -1
        Me.cmbBufferName.Text = "New Buffer"
        Me.cmbDiffExpName.Text = "New Diffusion Experiment"
        Me.cmbEquilExpName.Text = "New Equilibrium Experiment"
        Me.cmbVelExpName.Text = "New Velocity Experiment"
        Me.cmbSampleName.Text = "New Sample"
        Me.cmbResultName.Text = "New Hydrodynamic Result"
        Me.cmbHydration.Text = ""
        ' "ND" is copied into several result boxes by reading txtMW.Text, so it must be set before
        ' those lines.
        Me.txtMW.Text = "ND" 'for "not defined"
        Me.txtS.Text = txtMW.Text
        Me.txtVelD.Text = txtMW.Text
        Me.txtDiffD.Text = txtMW.Text
        Me.txtEqResult.Text = txtMW.Text
        Me.txtVelC.Text = ""
        Me.txtDiffC.Text = ""
        Me.txtRPM.Text = txtMW.Text
        Me.chkMassFromEq.Checked = False
        Me.chkMassFromSandD.Checked = False
        Me.chkMassFromVel.Checked = False
        Me.txtS20wFromVel.Text = ""
        Me.txtD20wFromVel.Text = ""
        Me.txtMfromVel.Text = ""
        Me.txtMbFromVel.Text = ""
        Me.txtMb.Text = ""
        Me.txtMWCalc.Text = ""
        Me.txtSigmaCalc.Text = ""
        Me.txtRStokesfromD.Text = ""
        Me.txtD20wFromDiff.Text = ""
        Me.txtMWfromSD.Text = ""
        Me.rtbS20wLabelVel.Rtf = rtfS20w
        Me.rtbD20wLabelVel.Rtf = rtfD20w
        Me.rtbD20wLabelDiff.Rtf = rtfD20w
        ' The results method is chosen from the program-wide UseTellerMethod setting.
        If UseTellerMethod = True Then
            CurrentResults.RState = CResult.rsltRState.rsltTeller
        Else : CurrentResults.RState = CResult.rsltRState.rsltVbar
        End If
        Me.txtDndcLambda.Value = DefaultDnDcWavelength
        Me.txtLambda.Value = DefaultRIWavelength
        ApplyVelExptInfo()
        ApplyDiffExptInfo()
        ' Dirty flags are cleared after all the Apply calls, so the fresh objects count as
        ' unchanged.
        SetDiffExptIsNotDirty()
        SetEqExptIsNotDirty()
        SetVelExptIsNotDirty()
        SetBufferIsNotDirty()
        SetSampleIsNotDirty()
        SetResultIsNotDirty()
        VelExptLoadedByLink = False
        DiffExptLoadedByLink = False
        EqExptLoadedByLink = False
        sDilutionLoadedByLink = False
        DDilutionLoadedByLink = False
        Me.chkApplyBufToDiff.Checked = False
        Me.chkApplyBufToEq.Checked = False
        Me.chkApplyBufToVel.Checked = False
        ' The flag is lowered before the tab switch. A change to tab 0 raises tabMain_Selecting,
        ' which refills the sample tab, but no event is raised if tab 0 is already selected.
        mblnSettingButtons = False
        Me.tabMain.SelectedIndex = 0
        'End of Function for File New
    End Sub
	
    ''' <summary>
    ''' Enables each molar-mass source box only when its data exists, then ticks the box, if any,
    ''' that matches the sample's current mass state.
    ''' </summary>
    Friend Sub ShowMWOptionsState()


        If CurrentEqExp.EquilibriumDataState = EqExperimentClass.expEquilDataState.expKnown Then
            Me.chkMassFromEq.Enabled = True
        Else
            Me.chkMassFromEq.Enabled = False
        End If
        ' The velocity option needs the S-only option unticked, a user-entered s, and a velocity
        ' mass state of s over D.
        If optSOnly.Checked = False And CurrentVelExp.SState = CVelocityExperiment.expSState.expUser And CurrentVelExp.MWState = CSample.sampMWState.sampSoverDVel Then
            Me.chkMassFromVel.Enabled = True
        Else : Me.chkMassFromVel.Enabled = False
        End If
        If (CurrentVelExp.SState = CVelocityExperiment.expSState.expUser And CurrentDiffExp.DstarState <> 0) = True Then
            Me.chkMassFromSandD.Enabled = True
        Else
            Me.chkMassFromSandD.Enabled = False
        End If
        ' At most one source box ends up ticked. Any other mass state, such as exact, unticks all
        ' three.
        Select Case CurrentSample.MWState
            Case CSample.sampMWState.sampSedEq
                Me.chkMassFromEq.Checked = True
                Me.chkMassFromSandD.Checked = False
                Me.chkMassFromVel.Checked = False
            Case CSample.sampMWState.sampSoverDVel
                Me.chkMassFromEq.Checked = False
                Me.chkMassFromSandD.Checked = False
                Me.chkMassFromVel.Checked = True
            Case CSample.sampMWState.sampSoverD
                Me.chkMassFromEq.Checked = False
                Me.chkMassFromSandD.Checked = True
                Me.chkMassFromVel.Checked = False
            Case Else
                Me.chkMassFromEq.Checked = False
                Me.chkMassFromSandD.Checked = False
                Me.chkMassFromVel.Checked = False
        End Select
    End Sub

End Class
