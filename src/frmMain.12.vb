' Event handlers in the main form keep the buffer, diffusion-experiment and results objects in
' step with their controls, and ShowResultsState redraws the results panel from CurrentResults.
' Each buffer property (density, refractive index, viscosity) has three handlers. Standard
' collects a known value and its temperature through the shared frmStandard dialog, Exact only
' switches state and focuses the field, and Default loads the default value at 20. The results
' radio handlers write the user's choice into CurrentResults and then call ApplyResultsInfo.
' ShowResultsState sets mblnSettingButtons while it changes Checked properties. The five results
' handlers here return early while that flag is set or LoadingComplete is false, so a redraw does
' not feed back into CurrentResults through them.
Option Strict Off
Option Explicit On
Imports System.Math

Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form
	
	' = True after form fully loaded, prevent actions during loading
	
    Private Sub txtLambda_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLambda.Validated
        ' The buffer refractive index is recomputed from its 20-degree value for the current
        ' solvent temperature and the new wavelength. It is written to txtRefractiveIndex first so
        ' that txtBufferRI below copies the fresh value, not the previous one.
        txtRefractiveIndex.Value = CurrentBuffer.CalculateRIAtT(CurrentBuffer.RI20, txtSolventTemperature.Value, txtLambda.Value)
        ' txtDndcLambda follows whatever wavelength was just entered here.
        txtDndcLambda.Value = txtLambda.Value
        txtBufferRI.Value = txtRefractiveIndex.Value
    End Sub

    Private Sub txtDiffT_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDiffT.Validated
        ' Temperature is stored before viscosity is derived, and both are written to
        ' CurrentDiffExp before ApplyDiffExptInfo runs.
        CurrentDiffExp.Temperature = txtDiffT.Value
        ' Viscosity comes from the diffusion buffer's 20-degree value carried to the new
        ' temperature, so txtDiffEta is overwritten on every temperature change.
        txtDiffEta.Value = CurrentDiffBuffer.CalculateViscAtT(CurrentDiffBuffer.Visc20, txtDiffT.Value)
        CurrentDiffExp.Viscosity = txtDiffEta.Value
        Call ApplyDiffExptInfo()
        SetDiffExptIsDirty()
    End Sub

    ''' <summary>
    ''' Opens frmStandard for a known density and its temperature, and commits both only if the
    ''' dialog is not left through the ESCFlag path.
    ''' </summary>
    Private Sub chkRhoStandard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRhoStandard.Click
        frmStandard.Text = "Enter Known Density [g/mL]"
        ' Density and refractive index are entered with DoScaling off; only the viscosity dialog
        ' turns it on.
        frmStandard.txtValue.DoScaling = False
        ' The dialog takes the main field's limits and format, so a standard value obeys the same
        ' range and display as a typed one.
        frmStandard.txtValue.LowerLimit = txtRho.LowerLimit
        frmStandard.txtValue.UpperLimit = txtRho.UpperLimit
        frmStandard.txtValue.FormatString = txtRho.FormatString

        ' With Option Strict Off the Double is tested as a Boolean: any nonzero RhoIn is shown,
        ' while 0 falls back to DefaultRho. For example, RhoIn = 0 opens at the default and RhoIn
        ' = 1.05 opens at 1.05.
        If CurrentBuffer.RhoIn Then
            frmStandard.txtValue.Value = CurrentBuffer.RhoIn
        Else
            frmStandard.txtValue.Value = DefaultRho ' Default (=1.00 for water)
        End If
        ' The same nonzero test applies to the temperature, so a stored 0 opens as 20.
        If CurrentBuffer.RhoInT Then
            frmStandard.txtTemp.Value = CurrentBuffer.RhoInT
        Else
            frmStandard.txtTemp.Value = 20
        End If
        ' ESCFlag is cleared before the modal dialog opens. If it comes back True, it is reset for
        ' the next use and the handler returns without touching CurrentBuffer.
        ESCFlag = False
        frmStandard.ShowDialog()
        If ESCFlag Then
            ESCFlag = False
            Exit Sub
        End If
        ' Only an accepted dialog reaches here. Value and temperature are stored as a pair, the
        ' state becomes Standard, and ApplyBufferInfo runs before the buffer is marked dirty.
        CurrentBuffer.RhoIn = frmStandard.txtValue.Value
        CurrentBuffer.RhoInT = frmStandard.txtTemp.Value
        CurrentBuffer.RhoState = CBuffer.bufRhoState.bufStandard
        Call ApplyBufferInfo()
        SetBufferIsDirty()
    End Sub

    Private Sub chkRIStandard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRIStandard.Click

        ' Same sequence as the density standard, using the refractive-index field's limits and
        ' format.
        frmStandard.Text = "Enter Known Refractive Index"
        frmStandard.txtValue.DoScaling = False
        frmStandard.txtValue.LowerLimit = txtRefractiveIndex.LowerLimit
        frmStandard.txtValue.UpperLimit = txtRefractiveIndex.UpperLimit
        frmStandard.txtValue.FormatString = txtRefractiveIndex.FormatString
        ' A zero RefrIndexIn opens at DefaultRI, and a zero temperature opens at 20.
        If CurrentBuffer.RefrIndexIn Then
            frmStandard.txtValue.Value = CurrentBuffer.RefrIndexIn
        Else
            frmStandard.txtValue.Value = DefaultRI
        End If
        If CurrentBuffer.RefrIndexInT Then
            frmStandard.txtTemp.Value = CurrentBuffer.RefrIndexInT
        Else
            frmStandard.txtTemp.Value = 20
        End If
        ESCFlag = False
        frmStandard.ShowDialog()
        If ESCFlag Then
            ESCFlag = False
            Exit Sub
        End If
        CurrentBuffer.RefrIndexIn = frmStandard.txtValue.Value
        CurrentBuffer.RefrIndexInT = frmStandard.txtTemp.Value
        ' The refractive-index state reuses the bufRhoState enum values.
        CurrentBuffer.RIState = CBuffer.bufRhoState.bufStandard
        Call ApplyBufferInfo()
        SetBufferIsDirty()
    End Sub

    Private Sub chkViscStandard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkViscStandard.Click

        frmStandard.Text = "Enter Known Viscosity [cp]"
        ' Unlike the density and refractive-index dialogs, scaling is switched on for viscosity.
        frmStandard.txtValue.DoScaling = True
        frmStandard.txtValue.LowerLimit = txtVisc.LowerLimit
        frmStandard.txtValue.UpperLimit = txtVisc.UpperLimit
        frmStandard.txtValue.FormatString = txtVisc.FormatString
        ' A zero ViscosityIn opens at DefaultVisc, and a zero temperature opens at 20.
        If CurrentBuffer.ViscosityIn Then
            frmStandard.txtValue.Value = CurrentBuffer.ViscosityIn
        Else
            frmStandard.txtValue.Value = DefaultVisc 'Default viscosity (=1.00 for water)
        End If
        If CurrentBuffer.ViscosityInT Then
            frmStandard.txtTemp.Value = CurrentBuffer.ViscosityInT
        Else
            frmStandard.txtTemp.Value = 20
        End If
        ESCFlag = False
        frmStandard.ShowDialog()
        If ESCFlag Then
            ESCFlag = False
            Exit Sub
        End If
        CurrentBuffer.ViscosityIn = frmStandard.txtValue.Value
        CurrentBuffer.ViscosityInT = frmStandard.txtTemp.Value
        CurrentBuffer.ViscosityState = CBuffer.bufRhoState.bufStandard
        Call ApplyBufferInfo()
        SetBufferIsDirty()
    End Sub


    Private Sub chkRhoExact_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRhoExact.Click
        ' Exact mode only flips the state and moves focus to txtRho. RhoIn and RhoInT keep what
        ' they held, and ApplyBufferInfo is not called here.
        CurrentBuffer.RhoState = CBuffer.bufRhoState.bufExact
        SetBufferIsDirty()
        ShowDensityState(CBuffer.bufRhoState.bufExact)
        txtRho.Focus()
    End Sub

    Private Sub chkRIExact_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRIExact.Click
        ' As for density: the state changes and focus moves to the refractive-index field, with
        ' the stored value left as it was.
        CurrentBuffer.RIState = CBuffer.bufRhoState.bufExact
        SetBufferIsDirty()
        ShowRIState(CBuffer.bufRhoState.bufExact)
        txtRefractiveIndex.Focus()
    End Sub

    Private Sub chkViscExact_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkViscExact.Click
        CurrentBuffer.ViscosityState = CBuffer.bufRhoState.bufExact
        SetBufferIsDirty()
        ShowViscosityState(CBuffer.bufRhoState.bufExact)
        txtVisc.Focus()
    End Sub

    Private Sub chkRhoDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRhoDefault.Click
        ' Default mode writes DefaultRho into both the field and the buffer with a temperature of
        ' 20. Choosing Standard afterwards therefore opens the dialog at DefaultRho and 20.
        CurrentBuffer.RhoState = CBuffer.bufRhoState.bufDefault
        ShowDensityState(CBuffer.bufRhoState.bufDefault)
        txtRho.Value = DefaultRho
        CurrentBuffer.RhoIn = DefaultRho
        CurrentBuffer.RhoInT = 20
        SetBufferIsDirty()
    End Sub

    Private Sub chkVbarMethod_CheckedChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles chkVbarMethod.CheckedChanged
        ' CheckedChanged fires for the box losing its check as well as the one gaining it. Only
        ' the newly checked one acts, so each switch is applied once.
        If mblnSettingButtons Or Not LoadingComplete Then Exit Sub
        If chkVbarMethod.Checked Then
            CurrentResults.RState = CResult.rsltRState.rsltVbar
            Call ApplyResultsInfo()
            SetResultIsDirty()
        End If
    End Sub

    Private Sub chkRIDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRIDefault.Click
        ' Resets the refractive index to DefaultRI at 20, mirroring the density default.
        CurrentBuffer.RIState = CBuffer.bufRhoState.bufDefault
        ShowRIState(CBuffer.bufRhoState.bufDefault)
        txtRefractiveIndex.Value = DefaultRI
        CurrentBuffer.RefrIndexIn = DefaultRI
        CurrentBuffer.RefrIndexInT = 20
        SetBufferIsDirty()
    End Sub

    Private Sub chkTellerMethod_CheckedChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles chkTellerMethod.CheckedChanged
        ' Same guard and single-fire rule as the Vbar box, selecting the Teller radius method
        ' instead.
        If mblnSettingButtons Or Not LoadingComplete Then Exit Sub
        If chkTellerMethod.Checked Then
            CurrentResults.RState = CResult.rsltRState.rsltTeller
            Call ApplyResultsInfo()
            SetResultIsDirty()
        End If
    End Sub

    Private Sub chkViscDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkViscDefault.Click
        ' Resets viscosity to DefaultVisc at 20, mirroring the density default.
        CurrentBuffer.ViscosityState = CBuffer.bufRhoState.bufDefault
        ShowViscosityState(CBuffer.bufRhoState.bufDefault)
        txtVisc.Value = DefaultVisc
        CurrentBuffer.ViscosityIn = DefaultVisc
        CurrentBuffer.ViscosityInT = 20
        SetBufferIsDirty()
    End Sub

    Private Sub optCalcFromS_CheckedChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles optCalcFromS.CheckedChanged
        ' The three f-source radios share this pattern; only the checked one writes fState.
        If mblnSettingButtons Or Not LoadingComplete Then Exit Sub
        If optCalcFromS.Checked Then
            CurrentResults.fState = CResult.rsltfState.rsltFrom_S
            Call ApplyResultsInfo()
            SetResultsIsDirty()
        End If
    End Sub

    Private Sub optCalcFromD_CheckedChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles optCalcFromD.CheckedChanged
        If mblnSettingButtons Or Not LoadingComplete Then Exit Sub
        If optCalcFromD.Checked Then
            CurrentResults.fState = CResult.rsltfState.rsltFrom_Diffusion
            Call ApplyResultsInfo()
            SetResultsIsDirty()
        End If
    End Sub

    Private Sub optCalcFromVelD_CheckedChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles optCalcFromVelD.CheckedChanged
        If mblnSettingButtons Or Not LoadingComplete Then Exit Sub
        If optCalcFromVelD.Checked Then
            CurrentResults.fState = CResult.rsltfState.rsltFrom_D_from_Vel
            Call ApplyResultsInfo()
            SetResultsIsDirty()
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the results check boxes, radios, labels, colours and read-only flags from
    ''' CurrentResults and the experiment states. It can also rewrite fState and ShapeChoice to
    ''' match which options are available.
    ''' </summary>
    Friend Sub ShowResultsState()
        ' Mutes the results handlers while the Checked properties below are set.
        mblnSettingButtons = True
        ' Teller labels use the p subscript and Vbar labels the o subscript. Any other RState
        ' clears both boxes, labels the radius plain R and colours txtR0 green instead of royal
        ' blue.
        Select Case CurrentResults.RState
            Case CResult.rsltRState.rsltTeller
                chkTellerMethod.Checked = True
                chkVbarMethod.Checked = False
                lblRo.Text = "Rp [nm]"
                lblFo.Text = "fp"
                lblfoverfo.Text = "f/fp"
                lblFhydOverFo.Text = "f(hyd)/fp"
                txtR0.ForeColor = Color.RoyalBlue
            Case CResult.rsltRState.rsltVbar
                chkVbarMethod.Checked = True
                chkTellerMethod.Checked = False
                lblRo.Text = "Ro [nm]"
                lblFo.Text = "fo"
                lblfoverfo.Text = "f/fo"
                lblFhydOverFo.Text = "f(hyd)/fo"
                txtR0.ForeColor = Color.RoyalBlue
            Case Else
                chkTellerMethod.Checked = False
                chkVbarMethod.Checked = False
                lblRo.Text = "R [nm]"
                lblFo.Text = "fo"
                lblfoverfo.Text = "f/fo"
                lblFhydOverFo.Text = "f(hyd)/fo"
                txtR0.ForeColor = Color.FromArgb(0, 128, 0)
        End Select
        ' An f source is offered only when its input exists. S needs S20w derived from S*, D needs
        ' a diffusion D20w that is not unknown, and velocity D needs D20w derived from D*. Each
        ' source that is disabled is also unchecked.
        If CurrentVelExp.S20wState = CVelocityExperiment.expS20wState.expFromSstar Then
            optCalcFromS.Enabled = True
        Else
            optCalcFromS.Checked = False
            optCalcFromS.Enabled = False
        End If
        If CurrentDiffExp.D20wState = DiffExperimentClass.expD20wState.expUnknown Then
            optCalcFromD.Checked = False
            optCalcFromD.Enabled = False
        Else
            optCalcFromD.Enabled = True
        End If
        If CurrentVelExp.D20wState = CVelocityExperiment.expD20wState.expFromDstar Then
            optCalcFromVelD.Enabled = True
        Else
            optCalcFromVelD.Checked = False
            optCalcFromVelD.Enabled = False
        End If
        ' When S is unavailable, the choice falls to a remaining D source. With only velocity D
        ' enabled, optCalcFromVelD is checked and fState becomes rsltFrom_D_from_Vel. With both D
        ' sources enabled but neither checked, diffusion D is chosen.
        If Not optCalcFromS.Enabled Then
            If Not optCalcFromD.Enabled And optCalcFromVelD.Enabled Then
                optCalcFromVelD.Checked = True
                CurrentResults.fState = CResult.rsltfState.rsltFrom_D_from_Vel
            ElseIf Not optCalcFromVelD.Enabled And optCalcFromD.Enabled Then
                optCalcFromD.Checked = True
                CurrentResults.fState = CResult.rsltfState.rsltFrom_Diffusion
            ElseIf Not optCalcFromD.Checked And Not optCalcFromVelD.Checked Then
                optCalcFromD.Checked = True
                CurrentResults.fState = CResult.rsltfState.rsltFrom_Diffusion
            End If
        ElseIf Not optCalcFromS.Checked Then
            ' S is available but unchecked. It is picked when diffusion D is unavailable and
            ' velocity D is not already checked, or when neither D source is checked.
            If optCalcFromD.Enabled = False Then
                If Not optCalcFromVelD.Checked Then
                    optCalcFromS.Checked = True
                    CurrentResults.fState = CResult.rsltfState.rsltFrom_S
                End If
            ElseIf Not optCalcFromD.Checked And Not optCalcFromVelD.Checked Then
                If optCalcFromS.Enabled Then
                    optCalcFromS.Checked = True
                    CurrentResults.fState = CResult.rsltfState.rsltFrom_S
                ElseIf Not optCalcFromVelD.Checked Then
                    optCalcFromD.Checked = True
                    CurrentResults.fState = CResult.rsltfState.rsltFrom_Diffusion
                End If
            End If
        End If
        ' fState, possibly just rewritten above, decides the final check. Because
        ' mblnSettingButtons is True, these assignments do not reach ApplyResultsInfo.
        Select Case CurrentResults.fState
            Case CResult.rsltfState.rsltFrom_S
                optCalcFromS.Checked = True
            Case CResult.rsltfState.rsltFrom_Diffusion
                optCalcFromD.Checked = True
            Case CResult.rsltfState.rsltFrom_D_from_Vel
                optCalcFromVelD.Checked = True
        End Select

        ' The shape radio follows ShapeChoice. With hydration Unknown, the ratio and axis labels
        ' become bounds, so a prolate shape reads Max a/b, Max 2a and Min 2b, and a rod reads Max
        ' L/d, Max L and Min d.
        Select Case CurrentResults.ShapeChoice
            Case CResult.rsltShapeChoice.rsltProlate
                optProlate.Checked = True
                If CurrentResults.Delta1State = CResult.rsltDelta1State.rsltUnknown Then
                    lblAoverB.Text = "Max a/b"
                    lbl2a.Text = "Max 2a [nm]"
                    lbl2b.Text = "Min 2b [nm]"
                Else
                    lblAoverB.Text = "a/b"
                    lbl2a.Text = "2a [nm]"
                    lbl2b.Text = "2b [nm]"
                End If
            Case CResult.rsltShapeChoice.rsltOblate
                optOblate.Checked = True
                If CurrentResults.Delta1State = CResult.rsltDelta1State.rsltUnknown Then
                    lblAoverB.Text = "Max a/b"
                    lbl2a.Text = "Max 2a [nm]"
                    lbl2b.Text = "Min 2b [nm]"
                Else
                    lblAoverB.Text = "a/b"
                    lbl2a.Text = "2a [nm]"
                    lbl2b.Text = "2b [nm]"
                End If
            Case CResult.rsltShapeChoice.rsltRod
                optRod.Checked = True
                If CurrentResults.Delta1State = CResult.rsltDelta1State.rsltUnknown Then
                    lblAoverB.Text = "Max L/d"
                    lbl2a.Text = "Max L [nm]"
                    lbl2b.Text = "Min d [nm]"
                Else
                    lblAoverB.Text = "L/d"
                    lbl2a.Text = "L [nm]"
                    lbl2b.Text = "d [nm]"
                End If

            Case CResult.rsltShapeChoice.rsltDisk
                optDisk.Checked = True
                If CurrentResults.Delta1State = CResult.rsltDelta1State.rsltUnknown Then
                    lblAoverB.Text = "Max d/H"
                    lbl2a.Text = "Max d [nm]"
                    lbl2b.Text = "Min H [nm]"
                Else
                    lblAoverB.Text = "d/H"
                    lbl2a.Text = "d [nm]"
                    lbl2b.Text = "H [nm]"
                End If
        End Select
        ' The enum value is first used directly as the index. Each case below then sets its own
        ' index, giving the list order Unknown, Default, Exact, Composition, Prolate, Oblate, Rod,
        ' Disk.
        cmbHydration.SelectedIndex = CurrentResults.Delta1State
        ' Across these cases, a field the user may edit is made writable and drawn in ControlText,
        ' while read-only fields stay royal blue.
        Select Case CurrentResults.Delta1State
            Case CResult.rsltDelta1State.rsltUnknown
                cmbHydration.SelectedIndex = 0
                lblDelta1.Text = "Max Delta1 [g/g]"
                txtHydration.ForeColor = Color.RoyalBlue
                txtAoverB.ForeColor = Color.RoyalBlue
                ' The Max prefix keeps the subscript chosen by the radius method, for example Max
                ' f(hyd)/fp under Teller.
                If CurrentResults.RState = CResult.rsltRState.rsltTeller Then
                    lblFhydOverFo.Text = "Max f(hyd)/fp"
                Else
                    lblFhydOverFo.Text = "Max f(hyd)/fo"
                End If
                lblPerrin.Text = "Max Perrin P"
                txtHydration.ReadOnly = True
                txtAoverB.ReadOnly = True
                optProlate.Enabled = True
                optOblate.Enabled = True
                optRod.Enabled = True
                optDisk.Enabled = True
            Case CResult.rsltDelta1State.rsltDefault
                cmbHydration.SelectedIndex = 1
                lblDelta1.Text = "Delta1 [g/g]"
                txtHydration.ForeColor = Color.RoyalBlue
                txtAoverB.ForeColor = Color.RoyalBlue
                ' With default hydration, the f(hyd) ratio box is given the text ND.
                txtFhydOverFo.Text = "ND"
                lblPerrin.Text = "Perrin P"
                txtHydration.ReadOnly = True
                txtAoverB.ReadOnly = True
                optProlate.Enabled = True
                optOblate.Enabled = True
                optRod.Enabled = True
                optDisk.Enabled = True
            Case CResult.rsltDelta1State.rsltExact
                ' Exact hydration is the only state in which txtHydration accepts typing.
                cmbHydration.SelectedIndex = 2
                lblDelta1.Text = "Known Delta1 [g/g]"
                txtHydration.ForeColor = SystemColors.ControlText
                txtAoverB.ForeColor = Color.RoyalBlue
                lblPerrin.Text = "Perrin P"
                txtHydration.ReadOnly = False
                txtAoverB.ReadOnly = True
                optProlate.Enabled = True
                optOblate.Enabled = True
                optRod.Enabled = True
                optDisk.Enabled = True
            Case CResult.rsltDelta1State.rsltComposition
                cmbHydration.SelectedIndex = 3
                lblDelta1.Text = "Delta1 [g/g]"
                txtHydration.ForeColor = Color.RoyalBlue
                txtAoverB.ForeColor = Color.RoyalBlue
                lblPerrin.Text = "Perrin P"
                txtHydration.ReadOnly = True
                txtAoverB.ReadOnly = True
                optProlate.Enabled = True
                optOblate.Enabled = True
                optRod.Enabled = True
                optDisk.Enabled = True
            ' Each of the four shape-specific states fixes ShapeChoice to its shape, checks that
            ' radio, disables the other three and makes the ratio field editable under an Exact
            ' label. They run after the ShapeChoice block above, so their lblAoverB text replaces
            ' the one set there.
            Case CResult.rsltDelta1State.rsltProlate
                cmbHydration.SelectedIndex = 4
                CurrentResults.ShapeChoice = CResult.rsltShapeChoice.rsltProlate
                lblDelta1.Text = "Delta1 [g/g]"
                txtHydration.ForeColor = Color.RoyalBlue
                txtAoverB.ForeColor = SystemColors.ControlText
                lblPerrin.Text = "Perrin P"
                lblAoverB.Text = "Exact a/b"
                txtHydration.ReadOnly = True
                txtAoverB.ReadOnly = False
                optProlate.Enabled = True
                optProlate.Checked = True
                optOblate.Enabled = False
                optRod.Enabled = False
                optDisk.Enabled = False
            Case CResult.rsltDelta1State.rsltOblate
                cmbHydration.SelectedIndex = 5
                CurrentResults.ShapeChoice = CResult.rsltShapeChoice.rsltOblate
                lblDelta1.Text = "Delta1 [g/g]"
                txtHydration.ForeColor = Color.RoyalBlue
                txtAoverB.ForeColor = SystemColors.ControlText
                lblPerrin.Text = "Perrin P"
                lblAoverB.Text = "Exact a/b"
                txtHydration.ReadOnly = True
                txtAoverB.ReadOnly = False
                optOblate.Enabled = True
                optOblate.Checked = True
                optProlate.Enabled = False
                optRod.Enabled = False
                optDisk.Enabled = False
            Case CResult.rsltDelta1State.rsltRod
                cmbHydration.SelectedIndex = 6
                CurrentResults.ShapeChoice = CResult.rsltShapeChoice.rsltRod
                lblDelta1.Text = "Delta1 [g/g]"
                txtHydration.ForeColor = Color.RoyalBlue
                txtAoverB.ForeColor = SystemColors.ControlText
                lblPerrin.Text = "Perrin P"
                lblAoverB.Text = "Exact L/d"
                txtHydration.ReadOnly = True
                txtAoverB.ReadOnly = False
                optOblate.Enabled = False
                optProlate.Enabled = False
                optDisk.Enabled = False
                optRod.Enabled = True
                optRod.Checked = True
            Case CResult.rsltDelta1State.rsltDisk
                cmbHydration.SelectedIndex = 7
                CurrentResults.ShapeChoice = CResult.rsltShapeChoice.rsltDisk
                lblDelta1.Text = "Delta1 [g/g]"
                txtHydration.ForeColor = Color.RoyalBlue
                txtAoverB.ForeColor = SystemColors.ControlText
                lblPerrin.Text = "Perrin P"
                lblAoverB.Text = "Exact d/H"
                txtHydration.ReadOnly = True
                txtAoverB.ReadOnly = False
                optOblate.Enabled = False
                optProlate.Enabled = False
                optDisk.Enabled = True
                optRod.Enabled = False
                optDisk.Checked = True
        End Select
        ' Cleared only after every change above, so each Checked assignment in this method is made
        ' with the results handlers muted.
        mblnSettingButtons = False
    End Sub

End Class
