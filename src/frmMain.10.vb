Imports System.Data.SQLite
Imports System.Math

Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' This routine never sets mblnSettingButtons itself. ApplyVelExptInfo sets it before calling
    ''' here, so checking an option below does not run its handler, which would set the experiment
    ''' type and call ApplyVelExptInfo again.
    ''' </summary>
    Friend Sub ShowVelExpState()
        'master routine to set the state of user-input-variable dependent options
        If CurrentVelExp.ExperimentType = CVelocityExperiment.expVelExpType.expSonly Then
            optSOnly.Checked = True
            ' S-only mode takes no D input, so the D and kD fields are hidden and the D20w box is
            ' read-only.
            lblDfromVel.Visible = False
            txtVelD.Visible = False
            txtVelKD.Visible = False
            chkEvalKD.Visible = False
            lblVelKD.Visible = False
            'set the s-only option to ensure flexibility
            txtS20wFromVel.ReadOnly = False
            txtD20wFromVel.ReadOnly = True
            ' Whether mass boxes show in S-only mode depends on the diffusion experiment: the mass
            ' box is checked and its D* was entered by the user.
            If chkMassFromSandD.Checked And CurrentDiffExp.DstarState = CVelocityExperiment.expSState.expUser Then
                lblMfromVel.Visible = True
                txtMfromVel.Visible = True
                lblMbFromVel.Visible = True
                txtMbFromVel.Visible = True
            Else
                lblMfromVel.Visible = False
                txtMfromVel.Visible = False
                lblMbFromVel.Visible = False
                txtMbFromVel.Visible = False
            End If
        ElseIf CurrentVelExp.ExperimentType = CVelocityExperiment.expVelExpType.expSandM Then
            optSandM.Checked = True
            lblDfromVel.Visible = True
            txtVelD.Visible = True
            txtVelKD.Visible = False
            chkEvalKD.Visible = False
            lblVelKD.Visible = False
            txtS20wFromVel.ReadOnly = False
            txtD20wFromVel.ReadOnly = False
            'display mass in Daltons
            lblDfromVel.Text = "Molar Mass [Da]"
            'make sure that mass has 2 significant figures and no scinot
            ' and negative masses cause problems.  (They can come from
            ' the "default" case when the dialog is opening before anything
            '  has been filled in.)
            txtVelD.DoScaling = False
            ' The molar mass is limited to 500 to 200,000,000 Da.
            txtVelD.FormatWithString = True
            txtVelD.UpperLimit = 200000000
            txtVelD.LowerLimit = 500
            lblMfromVel.Visible = False
            txtMfromVel.Visible = False
            lblMbFromVel.Visible = True
            txtMbFromVel.Visible = True
        Else    'must be Sedimentation and Diffusion
            optSandD.Checked = True
            lblDfromVel.Visible = True
            txtVelD.Visible = True
            txtVelKD.Visible = True
            chkEvalKD.Visible = True
            lblVelKD.Visible = True
            txtS20wFromVel.ReadOnly = False
            txtD20wFromVel.ReadOnly = False
            'display Diffusion coefficient
            lblDfromVel.Text = "&Diffusion Coef. [F]"
            ' txtVelD is shared with the S&M branch, which shows a molar mass there. Each branch
            ' sets FormatWithString, DoScaling and both limits, so the other mode's settings do
            ' not carry over.
            txtVelD.FormatWithString = False
            'reset the scaling and limits in case they were changed
            ' to accommodate a molecular mass display.
            txtVelD.DoScaling = True
            ' The diffusion coefficient is limited to 1e-9 to 1e-5.
            txtVelD.UpperLimit = 1.0E-05
            txtVelD.LowerLimit = 1.0E-09
            lblMfromVel.Visible = True
            txtMfromVel.Visible = True
            lblMbFromVel.Visible = True
            txtMbFromVel.Visible = True
        End If
        'now do the labels
        If CurrentVelExp.S020wState = CVelocityExperiment.expS020wState.expUnknown Then
            ' The subscript-zero label is used only once the extrapolated-to-zero-concentration
            ' state is known.
            rtbS20wLabelVel.Rtf = rtfS20w    'no subscript
        Else
            rtbS20wLabelVel.Rtf = rtfS020w
        End If
        If CurrentVelExp.D020wState = CVelocityExperiment.expD020wState.expUnknown Then
            rtbD20wLabelVel.Rtf = rtfD20w    'no subscript
        Else
            rtbD20wLabelVel.Rtf = rtfD020w
        End If
        'color numbers as to state
        If CurrentVelExp.S020wState = CVelocityExperiment.expS020wState.expUser Then
            ' Color code for numbers: green for user-entered, black for values from a fit, royal
            ' blue for values calculated here.
            txtS20wFromVel.ForeColor = Color.FromArgb(0, 128, 0)
        ElseIf CurrentVelExp.S020wState = CVelocityExperiment.expS020wState.expFromFit Then
            txtS20wFromVel.ForeColor = Color.Black
        Else
            txtS20wFromVel.ForeColor = Color.RoyalBlue
        End If
        If CurrentVelExp.D020wState = CVelocityExperiment.expD020wState.expUser Then
            txtD20wFromVel.ForeColor = Color.FromArgb(0, 128, 0)
        Else
            txtD20wFromVel.ForeColor = Color.RoyalBlue
        End If
        If CurrentVelExp.KDState = CSample.sampKDState.sampEvaluate Then
            chkEvalKD.Checked = True
        Else
            chkEvalKD.Checked = False
        End If
        If CurrentVelExp.KsState = CSample.sampKsState.sampEvaluate Then
            chkEvalKs.Checked = True
        Else
            chkEvalKs.Checked = False
        End If
    End Sub

    Friend Sub ShowEqExpState()
        'master routine to set the state of user-input-variable dependent options
        mblnSettingButtons = True
        ' Each unit has its own upper limit: sigma up to 10, buoyant mass up to 399,999,999, true
        ' mass up to 999,999,999. Only the two mass units use string formatting.
        Select Case CurrentEqExp.EquilibriumUnits
            Case EqExperimentClass.expEquilUnits.expSigma
                optEqUnitsSigma.Checked = True
                txtEqResult.UpperLimit = 10
                txtEqResult.FormatWithString = False
            Case EqExperimentClass.expEquilUnits.expBouyant
                optEqUnitsBuoyant.Checked = True
                txtEqResult.UpperLimit = 399999999
                txtEqResult.FormatWithString = True
            Case EqExperimentClass.expEquilUnits.expTrueMass
                optEqUnitsTrue.Checked = True
                txtEqResult.UpperLimit = 999999999
                txtEqResult.FormatWithString = True
        End Select
        'color values as to whether data are user-input (black) or calculated (blue)
        If optEqUnitsSigma.Checked Then
            txtSigmaCalc.ForeColor = SystemColors.ControlText
        Else
            txtSigmaCalc.ForeColor = Color.RoyalBlue
        End If
        If optEqUnitsBuoyant.Checked Then
            txtMb.ForeColor = SystemColors.ControlText
        Else
            txtMb.ForeColor = Color.RoyalBlue
        End If
        If optEqUnitsTrue.Checked Then
            txtMWCalc.ForeColor = SystemColors.ControlText
        Else
            txtMWCalc.ForeColor = Color.RoyalBlue
        End If
        If CurrentEqExp.RPMState = -1 Then
            txtRPM.ForeColor = Color.RoyalBlue
        Else
            txtRPM.ForeColor = SystemColors.ControlText
        End If
        mblnSettingButtons = False
    End Sub


    Friend Sub ShowDiffExpState()
        'set the buttons for R/D based on experiment type
        If CurrentDiffExp.RstokesState = CVelocityExperiment.expSState.expUser Then
            ' Any state other than a user-entered radius selects the measured-D mode.
            optMeasuredRstokes.Checked = True
        Else
            optMeasuredD.Checked = True
        End If
        'make sure that the value for the field not shown on screen is set to 0 
        'so that Under- or Overflow caused by changing solution conditions gets buffer-corrected
        If optMeasuredRstokes.Checked = True Then
            If CurrentDiffExp.RstokesState = CVelocityExperiment.expSState.expUnknown Then
                txtDiffD.Value = 0
                txtDiffD.Text = "ND"
            End If
            ' In radius mode the two boxes swap roles. txtDiffD holds the entered Stokes radius,
            ' and txtRStokesfromD shows the derived D*, as ApplyDiffExptInfo fills them. Only the
            ' labels change here.
            lblRStokes.Text = "D* [F]"
            lblDFromDiff.Text = "&Stokes radius [nm]"
        Else
            If CurrentDiffExp.DstarState = CVelocityExperiment.expSState.expUnknown Then
                txtDiffD.Value = 0
                txtDiffD.Text = "unknown"
            End If
            lblRStokes.Text = "R(Stokes) [nm]"
            lblDFromDiff.Text = "&Diffusion coef. [F]"
        End If
        'set colors for D020w
        If CurrentDiffExp.D020wState = CVelocityExperiment.expD020wState.expUser Then
            txtD20wFromDiff.ForeColor = Color.FromArgb(0, 128, 0)
        ElseIf CurrentDiffExp.D020wState = CVelocityExperiment.expD020wState.expFromFit Then
            txtD20wFromDiff.ForeColor = Color.Black
        Else
            txtD20wFromDiff.ForeColor = Color.RoyalBlue
        End If
        ' Mass from S and D is offered only when the diffusion experiment has a D20w state and the
        ' velocity experiment's S20w came from S*.
        If CurrentDiffExp.D20wState <> 0 And CurrentVelExp.S20wState = CVelocityExperiment.expS20wState.expFromSstar Then
            txtMWfromSD.Enabled = True
            lblMWfromSD.Enabled = True
        Else
            txtMWfromSD.Enabled = False
            lblMWfromSD.Enabled = False
        End If
        'fix the diffusion coefficient label
        If CurrentDiffExp.D020wState = CVelocityExperiment.expD020wState.expUnknown Then
            rtbD20wLabelDiff.Rtf = rtfD20w    'no subscript
        Else
            rtbD20wLabelDiff.Rtf = rtfD020w
        End If
        If CurrentDiffExp.kDstate = CSample.sampKDState.sampEvaluate Then
            chkEvaluateKD1.Checked = True
        Else
            chkEvaluateKD1.Checked = False
        End If
    End Sub
    'subroutine to fill in the textboxes based on experiment type.
    Friend Sub ApplyEqExptInfo()
        ' Called first so the unit-dependent limits and formatting of txtEqResult are in place
        ' before its value is assigned below.
        ShowEqExpState()
        'start with a fresh slate
        'back to the default case.

        txtSigmaCalc.Value = 0
        ' Every derived box is blanked first. Only the conversions whose inputs are present refill
        ' them, so a box with missing inputs stays empty or shows "(need RPM)" instead of an old
        ' result.
        txtSigmaCalc.Text = ""
        txtMWCalc.Value = 0
        txtMWCalc.Text = ""
        txtMb.Value = 0
        txtMb.Text = ""
        'NEW METHOD WORKS OFF MASS OR SIGMA
        mblnSettingButtons = True
        ' ShowEqExpState clears mblnSettingButtons on exit, so the flag is set again just above,
        ' before the fields are loaded.
        txtEqT.Value = CurrentEqExp.Temperature
        txtRPM.Value = CurrentEqExp.RPM
        txtEqVbar.Value = CurrentEqExp.Vbar
        txtEqRho.Value = CurrentEqExp.Rho
        txtEqResult.Value = CurrentEqExp.EquilibriumData
        Select Case CurrentEqExp.EquilibriumUnits
            Case EqExperimentClass.expEquilUnits.expSigma
                txtSigmaCalc.Value = txtEqResult.Value
                If CurrentEqExp.EquilibriumDataState = EqExperimentClass.expEquilDataState.expKnown Then
                    ' Converting between sigma and mass involves the rotor speed, so a zero or
                    ' negative RPM shows "(need RPM)" instead of a result.
                    If txtRPM.Value > 0 Then  'all conditions are met to calculate Mwacc and Mb
                        txtMWCalc.Value = CurrentEqExp.CalcMwFromSigma
                        txtMb.Value = CurrentEqExp.CalcMbFromSigma
                    Else
                        txtMWCalc.Text = "(need RPM)"
                        txtMb.Text = "(need RPM)"
                    End If
                Else
                    ''do nothing
                End If
            Case EqExperimentClass.expEquilUnits.expBouyant
                txtMb.Value = txtEqResult.Value
                If CurrentEqExp.EquilibriumDataState = EqExperimentClass.expEquilDataState.expKnown Then
                    ' Buoyant to true mass needs no rotor speed, so it is done even when RPM is
                    ' zero. Only sigma waits for RPM.
                    txtMWCalc.Value = CurrentEqExp.CalcMwFromMb
                    If txtRPM.Value > 0 Then  'all conditions are met to calculate Mwacc and sigma
                        txtSigmaCalc.Value = CurrentEqExp.CalcSigmaFromMb
                    Else
                        txtSigmaCalc.Text = "(need RPM)"
                    End If
                Else
                    ''do nothing
                End If
            Case EqExperimentClass.expEquilUnits.expTrueMass
                txtMWCalc.Value = txtEqResult.Value
                If CurrentEqExp.EquilibriumDataState = EqExperimentClass.expEquilDataState.expKnown Then
                    txtMb.Value = CurrentEqExp.CalcMbFromMw
                    If txtRPM.Value > 0 Then  'all conditions are met to calculate sigma
                        txtSigmaCalc.Value = CurrentEqExp.CalcSigmaFromMw
                    Else
                        txtSigmaCalc.Text = "(need RPM)"
                    End If

                Else
                    ''do nothing
                End If
            Case Else
        End Select
        If CurrentEqExp.EquilibriumDataState = EqExperimentClass.expEquilDataState.expKnown And CurrentSample.MWState = CSample.sampMWState.sampSedEq Then
            CurrentSample.MW = txtMWCalc.Value
            If CurrentEqExp.IsDirty Then
                SetSampleIsDirty()
            End If
        End If
        mblnSettingButtons = False
    End Sub

    Friend Sub ApplyDiffExptInfo()
        'subroutine to fill in the textboxes based on experiment type.
        mblnSettingButtons = True
        txtDiffEta.Value = CurrentDiffExp.Viscosity
        txtDiffC.Value = CurrentDiffExp.Concentration
        txtDiffT.Value = CurrentDiffExp.Temperature
        txtDifKd.Value = CurrentDiffExp.kD
        txtD20wFromDiff.Value = 0
        txtD20wFromDiff.Text = ""
        txtRStokesfromD.Value = 0
        txtRStokesfromD.Text = ""
        If CurrentDiffExp.ExperimentType = DiffExperimentClass.expDiffExpType.expMeasuredD Then
            txtDiffD.Value = CurrentDiffExp.Dstar
            If CurrentDiffExp.D020wState = CVelocityExperiment.expD020wState.expUnknown Then
                'get all the constants if D20w is unknown
                If CurrentDiffExp.Dstar > 0 And CurrentDiffExp.Viscosity <> 0 Then
                    ' With kD unknown no concentration correction is applied. Otherwise CalcD020w
                    ' applies the kD.
                    If CurrentDiffExp.kDstate = CSample.sampKDState.sampUnknown Then
                        CurrentDiffExp.CalcD20w()
                    Else
                        'this means there is a kD value to apply but it hasn't yet been applied
                        CurrentDiffExp.CalcD020w()
                    End If
                    txtD20wFromDiff.Value = CurrentDiffExp.D20w
                End If
            ElseIf CurrentDiffExp.D020wState = CVelocityExperiment.expD020wState.expFromFit Or CurrentDiffExp.D020wState = CVelocityExperiment.expD020wState.expUser Then
                txtD20wFromDiff.Value = CurrentDiffExp.D20w
            Else
                'this case makes sure kD is applied
                If CurrentDiffExp.kDstate = CSample.sampKDState.sampUnknown Then
                    CurrentDiffExp.CalcD20w()
                Else
                    'this means there is a kD value to apply but it hasn't yet been applied
                    CurrentDiffExp.CalcD020w()
                End If
                txtD20wFromDiff.Value = CurrentDiffExp.D20w
            End If
            'one way or another, D20W has been filled in so get Rs
            CurrentDiffExp.CalcRstokesFromD20w()
            txtRStokesfromD.Value = CurrentDiffExp.Rstokes
        Else
            txtDiffD.Value = CurrentDiffExp.Rstokes
            CurrentDiffExp.CalcD020wFromRstokes()
            txtD20wFromDiff.Value = CurrentDiffExp.D20w
            'need to also fill in Dstar so that MW etc can be doen everywhere
            CurrentDiffExp.CalcDstarFromRstokes()
            txtRStokesfromD.Value = CurrentDiffExp.Dstar
        End If
        ' Mass from S and D is attempted in both modes. It shows "ND" unless the result state is
        ' expCalculated.
        CurrentDiffExp.CalcMWfromSandD()
        If CurrentDiffExp.MWfromSandDstate = DiffExperimentClass.MWfromSDstate.expCalculated Then
            txtMWfromSD.Value = CurrentDiffExp.MWfromSandD
            'set the MWbit
            If CurrentSample.MWState = CSample.sampMWState.sampSoverD Then
                CurrentSample.MW = CurrentDiffExp.MWfromSandD
                ' The sample is marked dirty only if one of the experiments was edited, so loading
                ' alone leaves it clean.
                If CurrentDiffExp.IsDirty Or CurrentVelExp.IsDirty Then
                    SetSampleIsDirty()
                End If
            End If
        Else
            txtMWfromSD.Value = 0
            txtMWfromSD.Text = "ND"
        End If
        ''make sure the fonts etc are set correctly
        ShowDiffExpState()
        mblnSettingButtons = False
    End Sub

    Friend Sub ApplyVelExptInfo()
        'subroutine to fill in the textboxes based on experiment type.
        mblnSettingButtons = True
        ' Runs first so the option buttons match ExperimentType. The branches further down test
        ' optSandD, optSOnly and optSandM rather than ExperimentType.
        ShowVelExpState()
        txtVelVbar.Value = CurrentVelExp.Vbar
        txtVelRho.Value = CurrentVelExp.Rho
        txtVelEta.Value = CurrentVelExp.Viscosity
        txtS.Value = CurrentVelExp.Sstar
        txtVelC.Value = CurrentVelExp.Concentration
        txtVelKs.Value = CurrentVelExp.Ks
        txtVelKD.Value = CurrentVelExp.KD
        txtVelT.Value = CurrentVelExp.Temperature
        txtS20wFromVel.Value = 0
        txtS20wFromVel.Text = ""
        txtD20wFromVel.Value = 0
        txtD20wFromVel.Text = ""
        txtMfromVel.Value = 0
        txtMfromVel.Text = ""
        txtMbFromVel.Value = 0
        txtMbFromVel.Text = ""
        If CurrentVelExp.S020wState = CVelocityExperiment.expS020wState.expUnknown Then
            'get all the constants if S20w is unknown
            If CurrentVelExp.Sstar > 0 And CurrentVelExp.Vbar <> 0 And CurrentVelExp.Rho <> 0 And CurrentVelExp.Viscosity <> 0 Then
                If CurrentVelExp.KsState = CSample.sampKsState.sampUnknown Then
                    CurrentVelExp.CalcS20w()
                    txtS20wFromVel.Value = CurrentVelExp.S20w
                Else
                    'there is a Ks value to apply
                    CurrentVelExp.CalcS020w()
                    txtS20wFromVel.Value = CurrentVelExp.S20w
                End If
            End If
        ElseIf CurrentVelExp.S020wState = CVelocityExperiment.expS020wState.expFromFit Or CurrentVelExp.S020wState = CVelocityExperiment.expS020wState.expUser Then
            txtS20wFromVel.Value = CurrentVelExp.S20w
        Else
            If CurrentVelExp.KsState = CSample.sampKsState.sampUnknown Then
                CurrentVelExp.CalcS20w()
                txtS20wFromVel.Value = CurrentVelExp.S20w
            Else
                CurrentVelExp.CalcS020w()
                txtS20wFromVel.Value = CurrentVelExp.S20w
            End If
        End If
        If optSandD.Checked Then
            If CurrentVelExp.DState = CVelocityExperiment.expSState.expUser Then
                txtVelD.Value = CurrentVelExp.Dstar
            Else
                ' D* shows only when the user entered it. A calculated D* is shown as 0.
                txtVelD.Value = 0
            End If
            If CurrentVelExp.D020wState = CVelocityExperiment.expD020wState.expFromFit Or CurrentVelExp.D020wState = CVelocityExperiment.expD020wState.expUser Then
                txtD20wFromVel.Value = CurrentVelExp.D20w
            Else
                If CurrentVelExp.KDState = CSample.sampKDState.sampUnknown Then
                    CurrentVelExp.CalcD20w()
                    txtD20wFromVel.Value = CurrentVelExp.D20w
                Else
                    CurrentVelExp.CalcD020w()
                    txtD20wFromVel.Value = CurrentVelExp.D20w
                End If
            End If
            CurrentVelExp.CalcMWfromSandD()
            txtMfromVel.Value = CurrentVelExp.MW
            CurrentVelExp.CalcMbFromSandD()
            ' An MbState of 0 means no buoyant mass was obtained, so the box is hidden.
            If CurrentVelExp.MbState <> 0 Then
                txtMbFromVel.Value = CurrentVelExp.Mb
            Else
                txtMbFromVel.Visible = False
            End If
            If CurrentSample.MWState = CSample.sampMWState.sampSoverDVel Then
                CurrentSample.MW = CurrentVelExp.MW
                ' The sample is marked dirty only if the velocity experiment itself was edited.
                If CurrentVelExp.IsDirty Then
                    SetSampleIsDirty()
                End If
            End If
        End If
        If optSOnly.Checked Then
            CurrentVelExp.CalcD20wFromS20wAndM()
            txtD20wFromVel.Value = CurrentVelExp.D20w
        End If
        If optSandM.Checked Then
            If CurrentVelExp.MWState <> 0 Then
                txtVelD.Value = CurrentVelExp.MW
            Else
                txtVelD.Value = 0
            End If
            CurrentVelExp.CalcD20wFromS20wAndM()
            txtD20wFromVel.Value = CurrentVelExp.D20w
            'buoyant mass from the molar mass
            txtMbFromVel.Value = CurrentVelExp.MW * (1 - CurrentVelExp.Vbar * CurrentVelExp.Rho)
            CurrentVelExp.MbState = 3
            If CurrentSample.MWState = CSample.sampMWState.sampSoverDVel Then
                CurrentSample.MW = CurrentVelExp.MW
                If CurrentVelExp.IsDirty Then
                    SetSampleIsDirty()
                End If
            End If
        End If
        ' Runs again after the calculations, so labels, colors and kD/Ks checkboxes follow the
        ' states as they stand now.
        ShowVelExpState()
        mblnSettingButtons = False
    End Sub

    Private Sub optMeasuredD_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optMeasuredD.CheckedChanged
        ' CheckedChanged fires for the button losing its check as well as the one gaining it.
        ' While mblnSettingButtons is True, as in the Apply and Show routines, these handlers
        ' return at once, so setting buttons from code does not change any experiment state.
        If mblnSettingButtons Or Not LoadingComplete Then Exit Sub
        ' optMeasuredD and optMeasuredRstokes form a pair, so the Else branch runs when
        ' optMeasuredRstokes has just been checked.
        If optMeasuredD.Checked Then
            CurrentDiffExp.DstarState = CVelocityExperiment.expSState.expUser
            'make sure the other states are "expUnknown" or they will be automatically calculated
            CurrentDiffExp.RstokesState = CVelocityExperiment.expSState.expUnknown
            CurrentDiffExp.ExperimentType = DiffExperimentClass.expDiffExpType.expMeasuredD
        Else
            CurrentDiffExp.RstokesState = CVelocityExperiment.expSState.expUser
            CurrentDiffExp.DstarState = CVelocityExperiment.expSState.expUnknown
            CurrentDiffExp.ExperimentType = DiffExperimentClass.expDiffExpType.expMeasuredRadius
        End If
        ' Switching modes moves the derived number into the input box. A derived Stokes radius
        ' becomes the entered radius, or a derived D* becomes the entered D*. A zero or empty
        ' derived value leaves the input as it was.
        If txtRStokesfromD.Value > 0 Then
            txtDiffD.Value = txtRStokesfromD.Value
        End If
        ShowMWOptionsState()
        ShowDiffExpState()
        SetDiffExptIsDirty()
        txtDiffD.Focus()
    End Sub
    'this sub simply changes the appearance of the tabs when the mass using sedimentation and diffusion is checked.
    Private Sub chkMassFromSandD_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkMassFromSandD.CheckedChanged
        If mblnSettingButtons Or Not LoadingComplete Then Exit Sub
        If chkMassFromSandD.Checked = True Then
            ' An ImageIndex of 0 shows the first image on tab pages 0 and 2, and -1 shows none.
            tabExperimentTypes.TabPages.Item(0).ImageIndex = 0
            tabExperimentTypes.TabPages.Item(2).ImageIndex = 0
        Else
            tabExperimentTypes.TabPages.Item(0).ImageIndex = -1
            tabExperimentTypes.TabPages.Item(2).ImageIndex = -1
        End If
    End Sub
    'this handles the "press here" button next to the "calculate mass" message.
    Private Sub cmdMWfromEq_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkMWfromEq.Click
        CurrentSample.MWState = CSample.sampMWState.sampSedEq
        tabMain.SelectedIndex = 2
        tabExperimentTypes.SelectedIndex = 1
        ' mblnSettingButtons is not set here. Once LoadingComplete is set and the check actually
        ' changes, chkMassFromSandD_CheckedChanged runs and updates the tab icons.
        chkMassFromSandD.Checked = False
        chkMassFromVel.Checked = False
        chkMassFromEq.Checked = True
        'this is a band-aid fix (M$ bug) to make the selection programatically work.
        System.Windows.Forms.Application.DoEvents()
        'now focus on the equation
        txtEqResult.Focus()
    End Sub
    Private Sub optSandM_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optSandM.CheckedChanged
        If mblnSettingButtons Or Not LoadingComplete Then Exit Sub
        If optSandM.Checked = True Then
            ' ExperimentType is set before ApplyVelExptInfo, because ShowVelExpState sets the
            ' option buttons and fields from it.
            CurrentVelExp.ExperimentType = CVelocityExperiment.expVelExpType.expSandM
            'this needs to be done in order to set states (for instance, if a RsD expt is changed to S&M)
            ApplyVelExptInfo()
            SetVelExptIsDirty()
            'check for the mass calculation
            ShowMWOptionsState()
        End If
    End Sub
    Private Sub optSandD_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optSandD.CheckedChanged
        If mblnSettingButtons Or Not LoadingComplete Then Exit Sub
        If optSandD.Checked = True Then
            CurrentVelExp.ExperimentType = CVelocityExperiment.expVelExpType.expSandD
            'this needs to be done in order to set states (for instance, if a RsD expt is changed to S&M)
            ApplyVelExptInfo()
            SetVelExptIsDirty()
            'check for the mass calculation
            ShowMWOptionsState()
        End If
    End Sub
    Private Sub optSOnly_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optSOnly.CheckedChanged
        If mblnSettingButtons Or Not LoadingComplete Then Exit Sub
        If optSOnly.Checked = True Then
            CurrentVelExp.ExperimentType = CVelocityExperiment.expVelExpType.expSonly
            ApplyVelExptInfo()
            SetVelExptIsDirty()
            'check for the mass calculation
            ShowMWOptionsState()
        End If
    End Sub
    Private Sub cmbVelExpName_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbVelExpName.SelectedIndexChanged
        If mblnSettingButtons Or Not LoadingComplete Then Exit Sub
        Dim inList As ComboBox = sender
        Dim usingLinkedId As Long
        Dim blnEqIDNotFound As Boolean, blnDifIDNotFound As Boolean, blnDimerDiffNotFound As Boolean
        Dim NotUsedG As CVelocityExperiment
        ' As in the diffusion handler: no selection means nothing to load.
        If inList.SelectedIndex = -1 Then Exit Sub
        usingLinkedId = VelExpListIds(inList.SelectedIndex)
        LoadVelocityExperimentByID(usingLinkedId, blnEqIDNotFound, blnDifIDNotFound, NotUsedG)
        'load or create a new equilibrium experiment
        If blnEqIDNotFound Then
            cmbEquilExpName.Text = "New Equilibrium Experiment"
            CurrentEqExp = New EqExperimentClass
        End If
        If blnDifIDNotFound Then
            cmbDiffExpName.Text = "New Diffusion Experiment"
            CurrentDiffExp = New DiffExperimentClass
        End If
        'load or create a new diffusion experiment (alwayws do it if not found [this works because not found = new gets set if not found])
        'If not found[= new] or if the found ID is different then re-load 
        If CurrentVelExp.DiffusionExptID > 0 Then
            If CurrentVelExp.DiffusionExptID <> CurrentDiffExp.ID Then
                Dim NotUsedC As DiffExperimentClass
                LoadDiffusionExperimentByID((CurrentVelExp.DiffusionExptID), blnDimerDiffNotFound, blnEqIDNotFound, NotUsedC)
                SetDiffExptIsNotDirty()
                SetDiffExptListToID(CurrentVelExp.DiffusionExptID)
            End If
            ' The link flag is set whenever a link exists, even if the experiment was already
            ' loaded.
            DiffExptLoadedByLink = True
        Else
            DiffExptLoadedByLink = False
        End If
        If CurrentVelExp.EquilibriumExptID > 0 Then
            If CurrentVelExp.EquilibriumExptID <> CurrentEqExp.ID Then
                Dim NotUsedD As EqExperimentClass
                LoadEquilibriumExperimentByID((CurrentVelExp.EquilibriumExptID), blnDimerDiffNotFound, blnDifIDNotFound, NotUsedD)
                SetEqExptIsNotDirty()
                SetEqExptListToID(CurrentVelExp.EquilibriumExptID)
            End If
            EqExptLoadedByLink = True
        Else
            EqExptLoadedByLink = False
        End If
        If CurrentVelExp.s_DilutionSeriesID > 0 Then
            If CurrentVelExp.s_DilutionSeriesID <> CurrentSDilution.ID Then
                LoadDilutionByID(CurrentVelExp.s_DilutionSeriesID, CurrentSDilution)
            End If
            sDilutionLoadedByLink = True
        Else
            sDilutionLoadedByLink = False
        End If
        If CurrentVelExp.D_DilutionSeriesID > 0 Then
            If CurrentVelExp.D_DilutionSeriesID <> CurrentDDilution.ID Then
                LoadDilutionByID(CurrentVelExp.D_DilutionSeriesID, CurrentDDilution)
            End If
            DDilutionLoadedByLink = True
        Else
            DDilutionLoadedByLink = False
        End If
        'need to change this to load sample, toggle isdirty off
        'need to check if anything else needs to be done here  initializations
        If CurrentVelExp.SampleID > 0 And CurrentVelExp.SampleID <> CurrentSample.ID Then
            Dim NotUsedC As CSample
            'find the sample number and select it.
            LoadSampleByID((CurrentVelExp.SampleID), NotUsedC)
        End If
        SetSampleListToID(CurrentVelExp.SampleID)
        SetSampleIsNotDirty()
        'when the wrong buffer is loaded the selected items stay unchecked
        If CurrentVelExp.BufferID > 0 And CurrentVelExp.BufferID <> CurrentVelBuffer.ID Then
            Dim NotUsedBuffer As CBuffer
            LoadBufferByID((CurrentVelExp.BufferID), 1, NotUsedBuffer)
            ' ApplyBufferToVelExp marks the velocity experiment dirty. So loading an experiment
            ' whose buffer differs from the current one leaves the experiment dirty, while the
            ' buffer is marked clean at the end.
            ApplyBufferToVelExp()
            LoadSolutesAddedGrid()
            CheckForSolutesOutOfRange()
            ApplyBufferInfo()
            SetBufferListToID((CurrentVelExp.BufferID))
            SetBufferIsNotDirty()
        End If
        'check whether vbar transfer is checked
        CheckVBarTransferToExperiments()
        CheckMWTransferToExperiments()
        CheckKsKdTransferToExperiments()
        mblnExperimentWasLoaded = True
        ShowMWOptionsState()
        ' Runs last, after the linked sample and experiments are in place. It reads CurrentDiffExp
        ' and may write CurrentSample.MW.
        ApplyVelExptInfo()
    End Sub

    Private Sub cmbDiffExpName_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbDiffExpName.SelectedIndexChanged
        If mblnSettingButtons Or Not LoadingComplete Then Exit Sub
        Dim usingComboBox As System.Windows.Forms.ComboBox = sender
        ' No selection means nothing to load. Without this check DiffExpListIds would be indexed
        ' with -1.
        If usingComboBox.SelectedIndex = -1 Then Exit Sub
        Dim usingLinkedId As Long
        Dim blnVelIDNotFound As Boolean, blnEqIDNotFound As Boolean, blnDimerDiffNotFound As Boolean
        Dim NotUsedH As DiffExperimentClass
        usingLinkedId = DiffExpListIds(usingComboBox.SelectedIndex)
        LoadDiffusionExperimentByID(usingLinkedId, blnVelIDNotFound, blnEqIDNotFound, NotUsedH)
        'check for the vel-expt ID and the other tests:
        ' load or create a new equilibrium experiment
        If blnVelIDNotFound Then
            cmbVelExpName.Text = "New Velocity Experiment"
            CurrentVelExp = New CVelocityExperiment
        End If
        If blnEqIDNotFound Then
            cmbEquilExpName.Text = "New Equilibrium Experiment"
            CurrentEqExp = New EqExperimentClass
        End If
        ' Now check for the Vel and Eq experiments  (always search, because
        ' blnDifIDNotFound is only set if the ID in ListIDs does not lead to a
        ' database record.  Since the list is populated with found records, this case
        ' should never occur.
        If CurrentDiffExp.VelocityExptID > 0 Then
            If CurrentDiffExp.VelocityExptID <> CurrentVelExp.ID Then
                'find the experiment ID in the combobox
                Dim NotUsedF As CVelocityExperiment
                LoadVelocityExperimentByID((CurrentDiffExp.VelocityExptID), blnEqIDNotFound, blnDimerDiffNotFound, NotUsedF)
                SetVelExptIsNotDirty()
                SetVelExptListToID(CurrentDiffExp.VelocityExptID)
            End If
            VelExptLoadedByLink = True
        Else
            VelExptLoadedByLink = False
        End If
        If CurrentDiffExp.EquilibriumExptID > 0 Then
            If CurrentDiffExp.EquilibriumExptID <> CurrentEqExp.ID Then
                'find the experiment ID in the combobox
                Dim NotUsedF As EqExperimentClass
                LoadEquilibriumExperimentByID((CurrentDiffExp.EquilibriumExptID), blnVelIDNotFound, blnDimerDiffNotFound, NotUsedF)
                SetEqExptIsNotDirty()
                SetEqExptListToID(CurrentDiffExp.EquilibriumExptID)
            End If
            EqExptLoadedByLink = True
        Else
            EqExptLoadedByLink = False
        End If
        If CurrentDiffExp.D_DilutionSeriesID > 0 Then
            If CurrentDiffExp.D_DilutionSeriesID <> CurrentDDilution.ID Then
                LoadDilutionByID(CurrentDiffExp.D_DilutionSeriesID, CurrentDDilution)
            End If
            DDilutionLoadedByLink = True
        Else
            DDilutionLoadedByLink = False
        End If
        'need to change this to load sample, toggle isdirty off
        'need to check if anything else needs to be done here  initializations
        If CurrentDiffExp.SampleID > 0 And CurrentDiffExp.SampleID <> CurrentSample.ID Then
            Dim NotusedC As CSample
            'find the sample number and select it.
            LoadSampleByID((CurrentDiffExp.SampleID), NotusedC)
        End If
        SetSampleListToID(CurrentDiffExp.SampleID)
        SetSampleIsNotDirty()
        If CurrentDiffExp.BufferID > 0 And CurrentDiffExp.BufferID <> CurrentDiffBuffer.ID Then
            Dim NotUsedBuffer As CBuffer
            LoadBufferByID((CurrentDiffExp.BufferID), 3, NotUsedBuffer)
            ApplyBufferToDiffExp()
            LoadSolutesAddedGrid()
            CheckForSolutesOutOfRange()
            ApplyBufferInfo()
            SetBufferListToID((CurrentDiffExp.BufferID))
            SetBufferIsNotDirty()
        End If
        'check whether vbar transfer is checked
        CheckVBarTransferToExperiments()
        CheckMWTransferToExperiments()
        CheckKsKdTransferToExperiments()
        SetDiffExptListToID(CurrentDiffExp.ID)
        SetDiffExptIsNotDirty()
        mblnExperimentWasLoaded = True
        ShowMWOptionsState()
        ' Runs last, after the linked velocity experiment and sample are loaded. ShowDiffExpState
        ' reads CurrentVelExp and the mass step may write CurrentSample.MW.
        ApplyDiffExptInfo()
    End Sub
    Friend Sub ApplyBufferToVelExp()
        'this is the simplest routine yet.  just copy the values.
        'also need to do this with equilibrium, where rho is harder
        CurrentVelBuffer = CurrentBuffer
        ' The buffer copy starts clean. It is the velocity experiment that is marked dirty below.
        CurrentVelBuffer.IsDirty = False
        ' Viscosity and density are converted from the buffer's 20 °C values to the experiment
        ' temperature, so the experiment's Temperature is used as it stands when this runs.
        CurrentVelExp.Viscosity = CurrentBuffer.CalculateViscAtT(CurrentBuffer.Visc20, CurrentVelExp.Temperature)
        CurrentVelExp.Rho = CurrentBuffer.CalculateRhoAtT(CurrentBuffer.Rho20, CurrentVelExp.Temperature)
        chkApplyBufToVel.Checked = True
        SetVelExptIsDirty()

    End Sub

End Class
