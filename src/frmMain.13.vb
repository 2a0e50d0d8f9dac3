' Computes and displays hydrodynamic shape results on the main form, and redraws them whenever the
' user changes an input. ApplyResultsInfo reads the current sample, the velocity or diffusion
' experiment and CurrentResults, then works through a chain of values and writes each to its text
' box: R0 and f0, then f and f/f0, then hydration, Fhyd/Fo, the Perrin factor, the axial ratio and
' the dimensions. The event handlers store the user's choice in CurrentResults, call
' ApplyResultsInfo and mark the results dirty. mblnSettingButtons is true while ApplyResultsInfo
' runs, and the combo and option-button handlers return at once when it is set or when
' LoadingComplete is False. GraphAxialRatioVsHydration repeats the Perrin-to-axial-ratio step
' across a range of hydrations to draw the chart.
Option Strict Off

Imports System.Math

Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds every result field from scratch on each call. f0 comes first because f/f0 needs it,
    ''' and f/f0 feeds every hydration branch below. The Vbar20 chosen for the f source is then used
    ''' for all hydration and dimension math and for the chart.
    ''' </summary>
    Friend Sub ApplyResultsInfo()
        'print results to window

        Static blnShowResultsState As Boolean = True
        If blnShowResultsState Then
            If CurrentSample.Delta1State = CSample.sampDelta1State.sampComposition Then
                CurrentResults.Delta1State = CResult.rsltDelta1State.rsltComposition
            Else
                CurrentResults.Delta1State = CResult.rsltDelta1State.rsltDefault
            End If
            SetResultIsDirty()
            blnShowResultsState = False
        End If
        ShowResultsState()

        ' While this is True, the combo and option-button handlers ignore the change events that
        ' fire during this method, so they cannot call this method again. The Validated handlers
        ' do not check it.
        mblnSettingButtons = True

        ' Stays 0 if fState matches none of the three cases below and the R state is not Teller.
        Dim Vbar20 As Double
        ' Ro and Rp are recomputed from the sample's MW (and VBar20 for Ro) before the Return
        ' values below are read.
        CurrentResults.CalcRo(CurrentSample.MW, CurrentSample.VBar20)
        CurrentResults.CalcRp(CurrentSample.MW)
        txtR0.Value = CurrentResults.ReturnR
        txtF0.Value = CurrentResults.ReturnFo
        txtSmax.Value = CurrentResults.ReturnSmax(CurrentSample.MW, CurrentSample.VBar20)
        txtDmax.Value = CurrentResults.ReturnDmax
        ' Chooses where f comes from. S20w needs MW and a vbar that is first corrected to 20 °C
        ' from the velocity experiment's vbar and temperature, so Vbar20 is set before the call in
        ' that case. The diffusion case uses the sample's stored VBar20 instead.
        Select Case CurrentResults.fState
            Case CResult.rsltfState.rsltFrom_S
                Vbar20 = CurrentSample.CalcVBar20FromT(CurrentVelExp.Vbar, CurrentVelExp.Temperature)
                txtF.Value = CurrentResults.CalcFfromS20w(CurrentVelExp.S20w, CurrentSample.MW, Vbar20)
            Case CResult.rsltfState.rsltFrom_Diffusion
                txtF.Value = CurrentResults.CalcFfromD20w(CurrentDiffExp.D20w)
                Vbar20 = CurrentSample.VBar20
            Case CResult.rsltfState.rsltFrom_D_from_Vel
                txtF.Value = CurrentResults.CalcFfromD20w(CurrentVelExp.D20w)
                Vbar20 = CurrentSample.CalcVBar20FromT(CurrentVelExp.Vbar, CurrentVelExp.Temperature)
        End Select
        ' In the Teller R state this fixed vbar replaces the value chosen above for everything
        ' that follows. f has already been computed with the earlier value.
        If CurrentResults.RState = CResult.rsltRState.rsltTeller Then Vbar20 = 0.7654

        ' Prevents a division by zero: f/f0 is shown as 0 when f0 is 0.
        If CurrentResults.ReturnFo = 0 Then
            txtFoverF0.Value = 0
        Else
            txtFoverF0.Value = txtF.Value / CurrentResults.ReturnFo
        End If
        ' The Stokes radius depends only on f, divided by a fixed factor, so it is shown even when
        ' f0 is 0.
        txtRstokesFromF.Value = txtF.Value / 0.18879098163316885

        ' a and b receive the dimensions filled by the Compute…Dimensions calls. c and d are
        ' filled by the ellipsoid calls but not displayed here.
        Dim a As Double, b As Double
        Dim c As Double, d As Double

        ' Selects the source of hydration. Composition, default and exact modes all follow the
        ' same steps: hydration gives Fhyd/Fo, Perrin = (f/f0)/(Fhyd/Fo), and the axial ratio for
        ' ShapeChoice follows from Perrin. For example, f/f0 = 1.5 and Fhyd/Fo = 1.2 give Perrin =
        ' 1.25. The ratio modes work the other way, from a user axial ratio to hydration. Unknown
        ' mode uses the maximum hydration.
        Select Case CurrentResults.Delta1State
            Case CResult.rsltDelta1State.rsltComposition
                txtHydration.Value = CurrentSample.CalcHydration(False)
                ' Stores the hydration actually used back on the result object, whichever mode
                ' supplied it.
                CurrentResults.Delta1 = txtHydration.Value
                txtFhydOverFo.Value = CurrentResults.CalcFhydOverFo(txtHydration.Value, Vbar20)
                txtPerrin.Value = txtFoverF0.Value / txtFhydOverFo.Value
                Select Case CurrentResults.ShapeChoice
                    Case CResult.rsltShapeChoice.rsltProlate
                        txtAoverB.Value = CurrentResults.CalcAoverBProlate(txtPerrin.Value)
                        CurrentResults.ComputeProlateDimensions(a, b, d, c, txtAoverB.Value, txtHydration.Value, CurrentSample.MW, Vbar20)
                        ' The ellipsoid routines' a and b are doubled for display as full lengths
                        ' 2a and 2b. The cylinder results further down are shown as returned.
                        txt2a.Value = 2 * a
                        txt2b.Value = 2 * b
                        GraphSampleShape(a, b, txtFhydOverFo.Value)
                    Case CResult.rsltShapeChoice.rsltOblate
                        txtAoverB.Value = CurrentResults.CalcAoverBOblate(txtPerrin.Value)
                        CurrentResults.ComputeOblateDimensions(a, b, d, c, txtAoverB.Value, txtHydration.Value, CurrentSample.MW, Vbar20)
                        txt2a.Value = 2 * a
                        txt2b.Value = 2 * b
                        GraphSampleShape(a, b, txtFhydOverFo.Value)
                    Case CResult.rsltShapeChoice.rsltRod
                        txtAoverB.Value = CurrentResults.CalcRodLoverD(txtPerrin.Value)
                        ' Both volume arguments are per molecule (divided by NA) and carry the
                        ' same 1.0E+21 factor. The first is the bound-water volume from hydration
                        ' and DefaultRhoBound; the second is the dry volume from Vbar20.
                        CurrentResults.ComputeCylinderDimensions(a, b, 1.0E+21 * CurrentSample.MW * txtHydration.Value / (NA * DefaultRhoBound), 1.0E+21 * CurrentSample.MW * Vbar20 / NA, txtAoverB.Value)
                        txt2a.Value = a
                        txt2b.Value = b
                        GraphSampleShape(a, b, txtFhydOverFo.Value)
                    Case CResult.rsltShapeChoice.rsltDisk
                        txtAoverB.Value = CurrentResults.CalcDiskDoverH(txtPerrin.Value)
                        ' Disks pass the reciprocal of D/H to the same cylinder routine that takes
                        ' L/D for rods; D/H = 4 passes 0.25. The outputs are therefore swapped: 2a
                        ' shows b, 2b shows a, and the graph receives (b, a).
                        CurrentResults.ComputeCylinderDimensions(a, b, 1.0E+21 * CurrentSample.MW * txtHydration.Value / (NA * DefaultRhoBound), 1.0E+21 * CurrentSample.MW * Vbar20 / NA, 1 / txtAoverB.Value)
                        txt2a.Value = b
                        txt2b.Value = a
                        GraphSampleShape(b, a, txtFhydOverFo.Value)
                End Select
            ' Same as the composition branch, but hydration is the fixed DefaultDelta1.
            Case CResult.rsltDelta1State.rsltDefault
                txtHydration.Value = DefaultDelta1
                CurrentResults.Delta1 = txtHydration.Value
                txtFhydOverFo.Value = CurrentResults.CalcFhydOverFo(txtHydration.Value, Vbar20)
                txtPerrin.Value = txtFoverF0.Value / txtFhydOverFo.Value
                Select Case CurrentResults.ShapeChoice
                    Case CResult.rsltShapeChoice.rsltProlate
                        txtAoverB.Value = CurrentResults.CalcAoverBProlate(txtPerrin.Value)
                        CurrentResults.ComputeProlateDimensions(a, b, d, c, txtAoverB.Value, txtHydration.Value, CurrentSample.MW, Vbar20)
                        txt2a.Value = 2 * a
                        txt2b.Value = 2 * b
                        GraphSampleShape(a, b, txtFhydOverFo.Value)
                    Case CResult.rsltShapeChoice.rsltOblate
                        txtAoverB.Value = CurrentResults.CalcAoverBOblate(txtPerrin.Value)
                        CurrentResults.ComputeOblateDimensions(a, b, d, c, txtAoverB.Value, txtHydration.Value, CurrentSample.MW, Vbar20)
                        txt2a.Value = 2 * a
                        txt2b.Value = 2 * b
                        GraphSampleShape(a, b, txtFhydOverFo.Value)
                    Case CResult.rsltShapeChoice.rsltRod
                        txtAoverB.Value = CurrentResults.CalcRodLoverD(txtPerrin.Value)
                        CurrentResults.ComputeCylinderDimensions(a, b, 1.0E+21 * CurrentSample.MW * txtHydration.Value / (NA * DefaultRhoBound), 1.0E+21 * CurrentSample.MW * Vbar20 / NA, txtAoverB.Value)
                        txt2a.Value = a
                        txt2b.Value = b
                        GraphSampleShape(a, b, txtFhydOverFo.Value)
                    Case CResult.rsltShapeChoice.rsltDisk
                        txtAoverB.Value = CurrentResults.CalcDiskDoverH(txtPerrin.Value)
                        CurrentResults.ComputeCylinderDimensions(a, b, 1.0E+21 * CurrentSample.MW * txtHydration.Value / (NA * DefaultRhoBound), 1.0E+21 * CurrentSample.MW * Vbar20 / NA, 1 / txtAoverB.Value)
                        txt2a.Value = b
                        txt2b.Value = a
                        GraphSampleShape(b, a, txtFhydOverFo.Value)
                End Select
            ' Uses the hydration the user typed, stored in Delta1In by txtHydration_Validated.
            Case CResult.rsltDelta1State.rsltExact
                txtHydration.Value = CurrentResults.Delta1In
                CurrentResults.Delta1 = txtHydration.Value
                txtFhydOverFo.Value = CurrentResults.CalcFhydOverFo(txtHydration.Value, Vbar20)
                txtPerrin.Value = txtFoverF0.Value / txtFhydOverFo.Value
                Select Case CurrentResults.ShapeChoice
                    Case CResult.rsltShapeChoice.rsltProlate
                        txtAoverB.Value = CurrentResults.CalcAoverBProlate(txtPerrin.Value)
                        CurrentResults.ComputeProlateDimensions(a, b, d, c, txtAoverB.Value, txtHydration.Value, CurrentSample.MW, Vbar20)
                        txt2a.Value = 2 * a
                        txt2b.Value = 2 * b
                        GraphSampleShape(a, b, txtFhydOverFo.Value)
                    Case CResult.rsltShapeChoice.rsltOblate
                        txtAoverB.Value = CurrentResults.CalcAoverBOblate(txtPerrin.Value)
                        CurrentResults.ComputeOblateDimensions(a, b, d, c, txtAoverB.Value, txtHydration.Value, CurrentSample.MW, Vbar20)
                        txt2a.Value = 2 * a
                        txt2b.Value = 2 * b
                        GraphSampleShape(a, b, txtFhydOverFo.Value)
                    Case CResult.rsltShapeChoice.rsltRod
                        txtAoverB.Value = CurrentResults.CalcRodLoverD(txtPerrin.Value)
                        CurrentResults.ComputeCylinderDimensions(a, b, 1.0E+21 * CurrentSample.MW * txtHydration.Value / (NA * DefaultRhoBound), 1.0E+21 * CurrentSample.MW * Vbar20 / NA, txtAoverB.Value)
                        txt2a.Value = a
                        txt2b.Value = b
                        GraphSampleShape(a, b, txtFhydOverFo.Value)
                    Case CResult.rsltShapeChoice.rsltDisk
                        txtAoverB.Value = CurrentResults.CalcDiskDoverH(txtPerrin.Value)
                        CurrentResults.ComputeCylinderDimensions(a, b, 1.0E+21 * CurrentSample.MW * txtHydration.Value / (NA * DefaultRhoBound), 1.0E+21 * CurrentSample.MW * Vbar20 / NA, 1 / txtAoverB.Value)
                        txt2a.Value = b
                        txt2b.Value = a
                        GraphSampleShape(b, a, txtFhydOverFo.Value)
                End Select
            ' Reverse direction: hydration is solved from the user's oblate ratio AoverBIn and
            ' f/f0. Perrin is still recomputed for display, and the ratio box shows AoverBIn
            ' rather than a computed ratio.
            Case CResult.rsltDelta1State.rsltOblate
                txtHydration.Value = CurrentResults.CalcDelta1FromOblateRatio(CurrentResults.AoverBIn, txtFoverF0.Value, Vbar20)
                CurrentResults.Delta1 = txtHydration.Value
                txtFhydOverFo.Value = CurrentResults.CalcFhydOverFo(txtHydration.Value, Vbar20)
                txtPerrin.Value = txtFoverF0.Value / txtFhydOverFo.Value
                ' Ratios below 1 are raised to 1, for example 0.5 becomes 1, so the box and the
                ' dimensions use at least 1. The hydration solve above has already read the value
                ' before this check.
                If CurrentResults.AoverBIn < 1 Then
                    CurrentResults.AoverBIn = 1
                End If
                txtAoverB.Value = CurrentResults.AoverBIn
                CurrentResults.ComputeOblateDimensions(a, b, d, c, txtAoverB.Value, txtHydration.Value, CurrentSample.MW, Vbar20)
                txt2a.Value = 2 * a
                txt2b.Value = 2 * b
                GraphSampleShape(a, b, txtFhydOverFo.Value)
                ' When the solved hydration is 0, focus moves to the axial ratio box so the user
                ' can enter another ratio.
                If txtHydration.Value = 0 Then
                    txtAoverB.Focus()
                End If
            Case CResult.rsltDelta1State.rsltProlate
                ' Prolate counterpart of the oblate branch, with the same clamp after the solve
                ' and the same focus rule.
                txtHydration.Value = CurrentResults.CalcDelta1FromProlateRatio(CurrentResults.AoverBIn, txtFoverF0.Value, Vbar20)
                CurrentResults.Delta1 = txtHydration.Value
                txtFhydOverFo.Value = CurrentResults.CalcFhydOverFo(txtHydration.Value, Vbar20)
                txtPerrin.Value = txtFoverF0.Value / txtFhydOverFo.Value
                If CurrentResults.AoverBIn < 1 Then
                    CurrentResults.AoverBIn = 1
                End If
                txtAoverB.Value = CurrentResults.AoverBIn
                CurrentResults.ComputeProlateDimensions(a, b, d, c, txtAoverB.Value, txtHydration.Value, CurrentSample.MW, Vbar20)
                txt2a.Value = 2 * a
                txt2b.Value = 2 * b
                GraphSampleShape(a, b, txtFhydOverFo.Value)
                If txtHydration.Value = 0 Then
                    txtAoverB.Focus()
                End If
            Case CResult.rsltDelta1State.rsltRod
                ' In the cylinder modes the clamp to 1 happens before the hydration solve, so
                ' CalcDelta1FromRodRatio always receives at least 1.
                If CurrentResults.AoverBIn < 1 Then
                    CurrentResults.AoverBIn = 1
                End If
                txtAoverB.Value = CurrentResults.AoverBIn
                txtHydration.Value = CurrentResults.CalcDelta1FromRodRatio(CurrentResults.AoverBIn, txtFoverF0.Value, Vbar20)
                CurrentResults.Delta1 = txtHydration.Value
                txtFhydOverFo.Value = CurrentResults.CalcFhydOverFo(txtHydration.Value, Vbar20)
                txtPerrin.Value = txtFoverF0.Value / txtFhydOverFo.Value
                CurrentResults.ComputeCylinderDimensions(a, b, 1.0E+21 * CurrentSample.MW * txtHydration.Value / (NA * DefaultRhoBound), 1.0E+21 * CurrentSample.MW * Vbar20 / NA, txtAoverB.Value)
                txt2a.Value = a
                txt2b.Value = b
                GraphSampleShape(a, b, txtFhydOverFo.Value)
                If txtHydration.Value = 0 Then
                    txtAoverB.Focus()
                End If
            ' Disk counterpart of the rod branch. D/H is inverted for the cylinder routine, and a
            ' and b are swapped for display as in the other disk cases.
            Case CResult.rsltDelta1State.rsltDisk
                If CurrentResults.AoverBIn < 1 Then
                    CurrentResults.AoverBIn = 1
                End If
                txtAoverB.Value = CurrentResults.AoverBIn
                txtHydration.Value = CurrentResults.CalcDelta1FromDiskRatio(CurrentResults.AoverBIn, txtFoverF0.Value, Vbar20)
                CurrentResults.Delta1 = txtHydration.Value
                txtFhydOverFo.Value = CurrentResults.CalcFhydOverFo(txtHydration.Value, Vbar20)
                txtPerrin.Value = txtFoverF0.Value / txtFhydOverFo.Value
                CurrentResults.ComputeCylinderDimensions(a, b, 1.0E+21 * CurrentSample.MW * txtHydration.Value / (NA * DefaultRhoBound), 1.0E+21 * CurrentSample.MW * Vbar20 / NA, 1 / txtAoverB.Value)
                txt2a.Value = b
                txt2b.Value = a
                GraphSampleShape(b, a, txtFhydOverFo.Value)
                If txtHydration.Value = 0 Then
                    txtAoverB.Focus()
                End If
            ' Hydration is set to the value CalcDelta1Max returns for this f/f0. Perrin is shown
            ' as f/f0 itself, and the axial ratio is computed straight from f/f0.
            Case CResult.rsltDelta1State.rsltUnknown
                txtHydration.Value = CurrentResults.CalcDelta1Max(txtFoverF0.Value, Vbar20)
                CurrentResults.Delta1 = txtHydration.Value
                txtFhydOverFo.Value = CurrentResults.CalcFhydOverFo(txtHydration.Value, Vbar20)
                txtPerrin.Value = txtFoverF0.Value
                Select Case CurrentResults.ShapeChoice
                    Case CResult.rsltShapeChoice.rsltProlate
                        txtAoverB.Value = CurrentResults.CalcAoverBProlate(txtFoverF0.Value)
                        CurrentResults.ComputeProlateDimensions(a, b, d, c, txtAoverB.Value, txtHydration.Value, CurrentSample.MW, Vbar20)
                        txt2a.Value = 2 * a
                        txt2b.Value = 2 * b
                        ' Passes 1 to the graph instead of Fhyd/Fo in this mode.
                        GraphSampleShape(a, b, 1#)
                    Case CResult.rsltShapeChoice.rsltOblate
                        txtAoverB.Value = CurrentResults.CalcAoverBOblate(txtFoverF0.Value)
                        CurrentResults.ComputeOblateDimensions(a, b, d, c, txtAoverB.Value, txtHydration.Value, CurrentSample.MW, Vbar20)
                        txt2a.Value = 2 * a
                        txt2b.Value = 2 * b
                        GraphSampleShape(a, b, 1#)
                    Case CResult.rsltShapeChoice.rsltRod
                        txtAoverB.Value = CurrentResults.CalcRodLoverD(txtFoverF0.Value)
                        CurrentResults.ComputeCylinderDimensions(a, b, 1.0E+21 * CurrentSample.MW * txtHydration.Value / (NA * DefaultRhoBound), 1.0E+21 * CurrentSample.MW * Vbar20 / NA, txtAoverB.Value)
                        txt2a.Value = a
                        txt2b.Value = b
                        GraphSampleShape(a, b, 1#)
                    Case CResult.rsltShapeChoice.rsltDisk
                        txtAoverB.Value = CurrentResults.CalcDiskDoverH(txtFoverF0.Value)
                        CurrentResults.ComputeCylinderDimensions(a, b, 1.0E+21 * CurrentSample.MW * txtHydration.Value / (NA * DefaultRhoBound), 1.0E+21 * CurrentSample.MW * Vbar20 / NA, 1 / txtAoverB.Value)
                        txt2a.Value = b
                        txt2b.Value = a
                        GraphSampleShape(b, a, 1#)
                End Select
        End Select
        ' Cleared before the chart is drawn. The handlers react normally again from this point.
        mblnSettingButtons = False

        ' Charts with the same f/f0 and Vbar20 as above, including the Teller override.
        GraphAxialRatioVsHydration(txtFoverF0.Value, Vbar20)

    End Sub

    ''' <summary>
    ''' Zero or negative entries are ignored. Any positive value switches R to the user value and
    ''' recomputes.
    ''' </summary>
    Private Sub txtR0_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtR0.Validated
        If txtR0.Value <= 0 Then Return
        CurrentResults.RState = CResult.rsltRState.rsltUser
        CurrentResults.Rin = txtR0.Value
        ApplyResultsInfo()
        SetResultsIsDirty()
    End Sub

    ''' <summary>
    ''' SelectedIndex is assigned straight to Delta1State, so the combo's item order must match the
    ''' enum order. After recomputing, index 2 moves focus to the hydration box and indexes above 3
    ''' move it to the axial ratio box.
    ''' </summary>
    Private Sub cmbHydration_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbHydration.SelectedIndexChanged
        If mblnSettingButtons = True Or LoadingComplete = False Then Exit Sub
        CurrentResults.Delta1State = cmbHydration.SelectedIndex
        ApplyResultsInfo()
        SetResultsIsDirty()
        If cmbHydration.SelectedIndex = 2 Then txtHydration.Focus()
        If cmbHydration.SelectedIndex > 3 Then txtAoverB.Focus()
    End Sub

    ''' <summary>
    ''' Any validated hydration entry switches the mode to exact, so the typed value wins over
    ''' composition or default.
    ''' </summary>
    Private Sub txtHydration_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHydration.Validated
        CurrentResults.Delta1In = txtHydration.Value
        CurrentResults.Delta1State = CResult.rsltDelta1State.rsltExact
        ApplyResultsInfo()
        SetResultsIsDirty()
    End Sub

    ''' <summary>
    ''' AoverBIn only drives results in the ratio modes. In every other mode ApplyResultsInfo
    ''' overwrites this box with the computed ratio.
    ''' </summary>
    Private Sub txtAoverB_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAoverB.Validated
        CurrentResults.AoverBIn = txtAoverB.Value
        ApplyResultsInfo()
        SetResultsIsDirty()
    End Sub

    ''' <summary>
    ''' CheckedChanged fires for the button being cleared as well as the one being set. The Checked
    ''' = False guard makes each shape switch recompute only once, and the same holds for the next
    ''' three handlers.
    ''' </summary>
    Private Sub optCylinder_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optRod.CheckedChanged
        If mblnSettingButtons = True Or LoadingComplete = False Then Exit Sub
        If optRod.Checked = False Then Exit Sub
        CurrentResults.ShapeChoice = CResult.rsltShapeChoice.rsltRod
        ApplyResultsInfo()
        SetResultsIsDirty()
    End Sub

    Private Sub optOblate_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optOblate.CheckedChanged
        If mblnSettingButtons = True Or LoadingComplete = False Then Exit Sub
        If optOblate.Checked = False Then Exit Sub
        CurrentResults.ShapeChoice = CResult.rsltShapeChoice.rsltOblate
        ApplyResultsInfo()
        SetResultsIsDirty()
    End Sub

    Private Sub optProlate_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optProlate.CheckedChanged
        If mblnSettingButtons = True Or LoadingComplete = False Then Exit Sub
        If optProlate.Checked = False Then Exit Sub
        CurrentResults.ShapeChoice = CResult.rsltShapeChoice.rsltProlate
        ApplyResultsInfo()
        SetResultsIsDirty()
    End Sub

    Private Sub optDisk_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optDisk.CheckedChanged
        If mblnSettingButtons = True Or LoadingComplete = False Then Exit Sub
        If optDisk.Checked = False Then Exit Sub
        CurrentResults.ShapeChoice = CResult.rsltShapeChoice.rsltDisk
        ApplyResultsInfo()
        SetResultsIsDirty()
    End Sub

    ''' <summary>
    ''' Samples hydration from 0 to 0.7 in 141 steps of 0.005; k = 60 gives 0.3. Each step turns the
    ''' Perrin value d into the chosen shape's axial ratio and plots it. The loop stops at the first
    ''' hydration where d reaches that shape's lower limit: 1 for ellipsoids, 1.0304 for rods,
    ''' 1.028888 for disks.
    ''' </summary>
    Friend Sub GraphAxialRatioVsHydration(ByVal foverf0 As Double, ByVal vbar As Double)
        ' Draws plot of hydration and axial ratio, using current results.
        ' inputs: foverf0, f/f0
        '         vbar, partial specific volume

        Dim a As Double
        Dim d As Double
        Dim hydration As Double
        Dim j As Integer
        Dim k As Integer

        ' Does nothing if the chart has no series to fill.
        If chrtAxialRatio.Series.Count = 0 Then Exit Sub

        Select Case CurrentResults.ShapeChoice
            Case CResult.rsltShapeChoice.rsltProlate
                chrtAxialRatio.ChartAreas(0).AxisY.Title = "Prolate axial ratio"
            Case CResult.rsltShapeChoice.rsltOblate
                chrtAxialRatio.ChartAreas(0).AxisY.Title = "Oblate axial ratio"
            Case CResult.rsltShapeChoice.rsltRod
                chrtAxialRatio.ChartAreas(0).AxisY.Title = "Rod length/diameter ratio"
            Case CResult.rsltShapeChoice.rsltDisk
                chrtAxialRatio.ChartAreas(0).AxisY.Title = "Disk diameter/height ratio"
        End Select

        ' The method suffixes record which checkboxes were on when the chart was drawn.
        If chkTellerMethod.Checked Then chrtAxialRatio.ChartAreas(0).AxisY.Title += ", Teller method"
        If chkVbarMethod.Checked Then chrtAxialRatio.ChartAreas(0).AxisY.Title += ", vbar method"

        chrtAxialRatio.Titles("MainTitle").Text = CurrentSample.SampleName
        chrtAxialRatio.Series(0).Points.Clear()
        ' The default X range matches the loop's last hydration, 140 × 0.005 = 0.7.
        chrtAxialRatio.ChartAreas(0).AxisX.Maximum = 0.7

        For k = 0 To 140
            hydration = k * 0.005
            ' Same Perrin formula as ApplyResultsInfo, evaluated at the sampled hydration instead
            ' of the chosen one.
            d = foverf0 / CurrentResults.CalcFhydOverFo(hydration, vbar)
            Select Case CurrentResults.ShapeChoice
                Case CResult.rsltShapeChoice.rsltProlate
                    If d <= 1 Then Exit For
                    a = CurrentResults.CalcAoverBProlate(d)
                Case CResult.rsltShapeChoice.rsltOblate
                    If d <= 1 Then Exit For
                    a = CurrentResults.CalcAoverBOblate(d)
                Case CResult.rsltShapeChoice.rsltRod
                    If d <= 1.0304 Then Exit For
                    a = CurrentResults.CalcRodLoverD(d)
                Case CResult.rsltShapeChoice.rsltDisk
                    If d < 1.028888 Then Exit For
                    a = CurrentResults.CalcDiskDoverH(d)
            End Select
            ' Only hydrations that passed the threshold check get a point, so the curve ends where
            ' the loop exits.
            j = chrtAxialRatio.Series(0).Points.AddXY(hydration, a)
        Next k

        chrtAxialRatio.ChartAreas(0).RecalculateAxesScale()

        ' After a full loop k is 141. After Exit For it is the failing index, and hydration is
        ' that point's value. The X maximum is then rounded up to the next 0.1 above it: an exit
        ' at k = 47 gives hydration 0.235, Floor(2.35) = 2, so the maximum is 0.3. An exit at k =
        ' 0 gives 0.1. An exit at k = 140 keeps 0.7.
        If k < 140 Then
            chrtAxialRatio.ChartAreas(0).AxisX.Maximum = (Floor(hydration / 0.1) + 1) * 0.1
            ' Keeps the secondary X axis the same length as the primary one.
            chrtAxialRatio.ChartAreas(0).AxisX2.Maximum = chrtAxialRatio.ChartAreas(0).AxisX.Maximum
        End If
    End Sub

End Class
