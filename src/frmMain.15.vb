' Main-form event handlers that connect the window's controls to the current sample, buffer,
' experiment and result objects and to the SQLite database. Save commands open frmSaveToDatabase
' on a chosen tab, clear the dirty flags of whatever it saved through CheckDirtyStatus, then
' refill the lists. The dilution-series handlers run frmExtrapolate, which works on the shared
' WorkingDilution, and then copy its slope/intercept results back into the sample or experiment.
' Most handlers exit early while mblnSettingButtons is set or LoadingComplete is false, so that
' filling controls from code does not write back into the objects.
Option Strict Off
Option Explicit On

Imports System.Data.SQLite
Imports System.Math
Imports VB = Microsoft.VisualBasic

Partial Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Redraws the sample-shape sketch when the chart is resized, unless the chart is resizing
    ''' itself through IsSettingChartSize.
    ''' </summary>
    Private Sub chrtShape_SizeChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chrtShape.SizeChanged

        If mblnSettingButtons Or Not LoadingComplete Or chrtShape.IsSettingChartSize Then Exit Sub
        Dim Shape As Double

        ' With the Delta1 state unknown, the hydration factor is fixed at 1 and the text box is
        ' ignored.
        If CurrentResults.Delta1State = CResult.rsltDelta1State.rsltUnknown Then
            Shape = 1
        Else
            Shape = txtFhydOverFo.Value
        End If
        ' Prolate and oblate ellipsoids get half the entered 2a and 2b values, so 2a = 10 and 2b =
        ' 2 are drawn as 5 and 1. Rods and disks get the full lengths. Any other shape choice
        ' draws nothing.
        Select Case CurrentResults.ShapeChoice
            Case CResult.rsltShapeChoice.rsltProlate, CResult.rsltShapeChoice.rsltOblate
                GraphSampleShape(txt2a.Value / 2, txt2b.Value / 2, Shape)
            Case CResult.rsltShapeChoice.rsltRod, CResult.rsltShapeChoice.rsltDisk
                GraphSampleShape(txt2a.Value, txt2b.Value, Shape)
            Case Else
        End Select

    End Sub

    ''' <summary>
    ''' Redraws the axial-ratio versus hydration graph on resize, with the vbar at 20 °C chosen to
    ''' match where the frictional ratio came from.
    ''' </summary>
    Private Sub chrtAxialRatio_SizeChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chrtAxialRatio.SizeChanged

        If mblnSettingButtons Or Not LoadingComplete Or chrtAxialRatio.IsSettingChartSize Then Exit Sub
        Dim aVBar20 As Double

        ' The s-based and D-from-velocity states both convert the velocity experiment's vbar from
        ' its temperature to 20 °C. The diffusion state uses the sample's stored VBar20. Any other
        ' state leaves aVBar20 at 0 unless the Teller line below replaces it.
        Select Case CurrentResults.fState
            Case CResult.rsltfState.rsltFrom_S
                aVBar20 = CurrentSample.CalcVBar20FromT(CurrentVelExp.Vbar, CurrentVelExp.Temperature)
            Case CResult.rsltfState.rsltFrom_Diffusion
                aVBar20 = CurrentSample.VBar20
            Case CResult.rsltfState.rsltFrom_D_from_Vel
                aVBar20 = CurrentSample.CalcVBar20FromT(CurrentVelExp.Vbar, CurrentVelExp.Temperature)
        End Select
        ' As in ApplyResultsInfo, the Teller method replaces it with its fixed value.
        If CurrentResults.RState = CResult.rsltRState.rsltTeller Then aVBar20 = 0.7654

        GraphAxialRatioVsHydration(txtFoverF0.Value, aVBar20)

    End Sub

    ''' <summary>
    ''' Every save command follows one pattern: set the tab, show the dialog modally, clear the
    ''' dirty flags of whatever was saved, then refill the combo lists so new names show up.
    ''' </summary>
    Private Sub mnuSaveVelExperiment_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSaveVelExperiment.Click

        Using frmSave As New frmSaveToDatabase
            ' Page 2 of the save dialog is the one this velocity-experiment command opens on.
            frmSave.TabToLoad = 2
            frmSave.ShowDialog()
            CheckDirtyStatus(frmSave)
        End Using
        ' Lists are refilled even when the dialog saved nothing.
        FillAllLists()

    End Sub
    ''' <summary>
    ''' The button only forwards to the menu item, so the save logic stays in a single handler.
    ''' </summary>
    Private Sub cmdSaveVelExp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSaveVelExp.Click
        mnuSaveVelExperiment.PerformClick()
    End Sub

    Private Sub mnuSaveEqExperiment_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSaveEqExperiment.Click

        Using frmSave As New frmSaveToDatabase
            frmSave.TabToLoad = 3
            frmSave.ShowDialog()
            CheckDirtyStatus(frmSave)
        End Using
        FillAllLists()

    End Sub

    Private Sub mnuSaveDiffExperiment_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSaveDiffExperiment.Click

        Using frmSave As New frmSaveToDatabase
            frmSave.TabToLoad = 4
            frmSave.ShowDialog()
            CheckDirtyStatus(frmSave)
        End Using
        FillAllLists()

    End Sub

    Private Sub mnuSaveResults_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSaveResults.Click

        Using frmSave As New frmSaveToDatabase
            frmSave.TabToLoad = 5
            frmSave.ShowDialog()
            CheckDirtyStatus(frmSave)
        End Using
        FillAllLists()

    End Sub

    ''' <summary>
    ''' Each flag that the save dialog reports as saved clears the matching dirty state. Records
    ''' that were not saved keep their dirty status.
    ''' </summary>
    Public Sub CheckDirtyStatus(ByVal frmSave As frmSaveToDatabase)

        If frmSave.BufferWasSaved Then SetBufferIsNotDirty()
        If frmSave.SampleWasSaved Then SetSampleIsNotDirty()
        If frmSave.VelExpWasSaved Then SetVelExptIsNotDirty()
        If frmSave.EqExpWasSaved Then SetEqExptIsNotDirty()
        If frmSave.DiffExpWasSaved Then SetDiffExptIsNotDirty()
        If frmSave.ResultWasSaved Then SetResultIsNotDirty()

    End Sub

    ''' <summary>
    ''' Loads a stored result and pulls in every sample and experiment it links to, so that the
    ''' whole window matches that result.
    ''' </summary>
    Private Sub cmbResultName_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbResultName.SelectedIndexChanged

        Dim intSelected As Integer
        Dim lngResultID As Long

        If mblnSettingButtons Or Not LoadingComplete Then Exit Sub
        Dim cmbBox As ComboBox = CType(eventSender, ComboBox)
        intSelected = cmbBox.SelectedIndex
        ' A SelectedIndex of -1 means the selection was cleared, and there is nothing to load.
        If intSelected = -1 Then Exit Sub

        ' ResultListIds is parallel to the combo items, so the selected index maps directly to a
        ' database ID.
        lngResultID = ResultListIds(intSelected)

        ' Scratch flags passed to the loaders. Their values are not read again here.
        Dim blnOption1 As Boolean, blnOption2 As Boolean, blnOption3 As Boolean

        'when this fires, we'll load all of the other information:
        LoadResultsByID(lngResultID, Nothing)
        ' An ID of 0 or less means the result has no linked velocity experiment. The experiment is
        ' then reset to a blank one and named in the combo as a new experiment.
        If CurrentResults.VelocityExptID > 0 Then
            ' Reloads only when a different experiment is linked. This keeps the one already in
            ' memory, and any edits to it, when the IDs match.
            If CurrentResults.VelocityExptID <> CurrentVelExp.ID Then
                LoadVelocityExperimentByID(CurrentResults.VelocityExptID, blnOption1, blnOption2, Nothing)
                SetVelExptIsNotDirty()
                SetVelExptListToID(CurrentResults.VelocityExptID)
                mblnExperimentWasLoaded = True
            End If
            ' Marks the experiment as coming from the result's link, including when it was already
            ' loaded.
            VelExptLoadedByLink = True
        Else
            VelExptLoadedByLink = False
            cmbVelExpName.Text = "New Velocity Experiment"
            CurrentVelExp = New CVelocityExperiment()
        End If


        ' Same link handling for the diffusion experiment: reload only on a different ID, or reset
        ' to a blank one when there is no link.
        If CurrentResults.DiffusionExptID > 0 Then
            If CurrentResults.DiffusionExptID <> CurrentDiffExp.ID Then
                LoadDiffusionExperimentByID(CurrentResults.DiffusionExptID, blnOption3, blnOption1, Nothing)
                SetDiffExptIsNotDirty()
                SetDiffExptListToID(CurrentResults.DiffusionExptID)
                mblnExperimentWasLoaded = True
            End If
            DiffExptLoadedByLink = True
        Else
            DiffExptLoadedByLink = False
            cmbDiffExpName.Text = "New Diffusion Experiment"
            CurrentDiffExp = New DiffExperimentClass()
        End If

        ' Same link handling for the equilibrium experiment.
        If CurrentResults.EquilibriumExptID > 0 Then

            If CurrentResults.EquilibriumExptID <> CurrentEqExp.ID Then
                LoadEquilibriumExperimentByID(CurrentResults.EquilibriumExptID, blnOption3, blnOption2, Nothing)
                'set list box
                SetEqExptIsNotDirty()
                SetEqExptListToID(CurrentResults.EquilibriumExptID)
                mblnExperimentWasLoaded = True
            End If
            EqExptLoadedByLink = True
        Else
            EqExptLoadedByLink = False
            cmbEquilExpName.Text = "New Equilibrium Experiment"
            CurrentEqExp = New EqExperimentClass()
        End If

        ' The sample is reloaded only for a positive ID that differs from the current one. The
        ' list selection below is still set from the result's SampleID in every case.
        If CurrentResults.SampleID > 0 And CurrentResults.SampleID <> CurrentSample.ID Then
            LoadSampleByID(CurrentResults.SampleID, Nothing)
        End If

        SetSampleListToID(CurrentResults.SampleID)
        SetSampleIsNotDirty()

        SetBufferIsNotDirty()

        'since we are loading results and starting from scratch, there should be no questions of transfering values from experiment to experiment
        'but we should check:
        CheckVBarTransferToExperiments()
        ' These transfer checks run after all the linked objects are in place, because they
        ' compare values across the sample and the experiments.
        CheckMWTransferToExperiments()
        CheckKsKdTransferToExperiments()


        ' Dirty flags are cleared before ApplyResultsInfo, so the loaded result starts out
        ' unmodified, and the display is refreshed last.
        SetResultIsNotDirty()
        ApplyResultsInfo()
    End Sub

    ''' <summary>
    ''' Switches to another database file, keeping the current one when the chosen file fails
    ''' CheckDB.
    ''' </summary>
    Private Sub mnuOpenDatabase_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOpenDatabase.Click

        OpenFileDialog1.Filter = "SQLite database (*.db)|*.db"
        OpenFileDialog1.DefaultExt = ".db"
        OpenFileDialog1.CheckFileExists = True
        OpenFileDialog1.CheckPathExists = True
        OpenFileDialog1.Multiselect = False
        OpenFileDialog1.ValidateNames = True
        ' The dialog starts in the program's folder and accepts one existing .db file.
        OpenFileDialog1.InitialDirectory = Application.StartupPath

' Target of the retry loop when the user asks to pick another file after a rejected one.
RetryOpen:
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then

            Try
                ' The open connection is closed first, so OpenDB can point DBCon at the new file.
                If DBCon.State = ConnectionState.Open Then DBCon.Close()
                OpenDB(OpenFileDialog1.FileName)
                ' When CheckDB rejects the file, the previous DBPath is reopened before the
                ' prompt. Answering No ends the whole program through End rather than returning.
                If Not CheckDB() Then
                    ' The connection goes back to the database in use.
                    OpenDB(DBPath)
                    If MsgBox("The file you specified is either not a SEDNTERP3 database, or a version that is too old to work with this version of SEDNTERP, or alternatively this version of SEDNTERP is not new enough to work with this database. Do you want to try again to open a database file (Yes) or just exit the program (Cancel)", vbQuestion + vbCritical + vbYesNo, TheProgram) = vbYes Then GoTo RetryOpen
                    End
                Else
                    ' On success DBPath is updated before the datasets, defaults, lists, component
                    ' arrays and grids are rebuilt from the new file. These reloads run in order,
                    ' since the lists and grids are filled from the datasets.
                    DBPath = OpenFileDialog1.FileName
                    Me.Text = "SEDNTERP - " & OpenFileDialog1.FileName
                    FillSampleDataSet()
                    FillBufferDataSet()
                    FillExperimentDataSet()
                    LoadDefaults()
                    FillAllLists()
                    InitComponentArrays()
                    LoadAminoGrid()
                    LoadConjugateGrid()
                    LoadSolutesGrid()
                    ' The connection is closed after loading, so later code has to open it again
                    ' when needed.
                    DBCon.Close()
                End If
            Catch ex As Exception
                ' On any exception the connection is closed if open, and Exit Sub skips the
                ' default-database prompt and the reset.
                If DBCon IsNot Nothing AndAlso DBCon.State = ConnectionState.Open Then DBCon.Close()
                MsgBox("Error: " & ex.Message & " during database open attempt", vbExclamation, TheProgram)
                Exit Sub
            End Try
        Else 'end of dialog is DialogResult.OK case
            ' A cancelled file dialog jumps past the default prompt and the reset.
            GoTo NoOpen
        End If 'end of dialog is DialogResult.OK case

        'if we get here, ask if want to change default database path to the new one
        If MsgBox("Do you want this database to be the new default (the one opened automatically when the program starts)?", vbQuestion + vbYesNo, TheProgram) = vbYes Then
            ' Saving the path in My.Settings makes this file the one opened at startup.
            My.Settings.DatabasePath = OpenFileDialog1.FileName
            My.Settings.Save()
        End If
        ' Simulates File > New so that no objects from the old database stay loaded.
        mnuFileNew.PerformClick()
NoOpen: 'If open is cancelled, go here

    End Sub

    ''' <summary>
    ''' Sets the working sample's denaturant to the selected entry's database ID, or to 0 (none)
    ''' when the box is unchecked or nothing is selected, then recomputes the composition.
    ''' </summary>
    Private Sub chkDenature_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkDenature.CheckedChanged

        'fire some code to set the sample object (and maybe input?) queue to recalculate GdmCl concentration based on density:
        If mblnSettingButtons Or Not LoadingComplete Then Exit Sub
        If chkDenature.Checked Then
            If cmbDenaturants.SelectedIndex > -1 Then
                ' DenaturantListIds is parallel to the combo items. The denaturant record is
                ' loaded as well as referenced by ID.
                WorkingSample.UseDenaturant = DenaturantListIds(cmbDenaturants.SelectedIndex)
                LoadDenaturantByID(DenaturantListIds(cmbDenaturants.SelectedIndex), Nothing)
            Else
                WorkingSample.UseDenaturant = 0
            End If
        Else
            WorkingSample.UseDenaturant = 0
        End If

        UpdateSampleCompositionCalcs()

    End Sub

    ''' <summary>
    ''' Same logic as chkDenature_CheckedChanged, so a change to either control leaves UseDenaturant
    ''' in the same state.
    ''' </summary>
    Private Sub cmbDenaturants_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbDenaturants.SelectedIndexChanged

        'fire some code to set the sample object (and maybe input?) queue to recalculate GdmCl concentration based on density:
        If mblnSettingButtons Or Not LoadingComplete Then Exit Sub
        If chkDenature.Checked Then
            If cmbDenaturants.SelectedIndex > -1 Then
                WorkingSample.UseDenaturant = DenaturantListIds(cmbDenaturants.SelectedIndex)
                LoadDenaturantByID(DenaturantListIds(cmbDenaturants.SelectedIndex), Nothing)
            Else
                WorkingSample.UseDenaturant = 0
            End If
        Else
            WorkingSample.UseDenaturant = 0
        End If

        UpdateSampleCompositionCalcs()

    End Sub

    ''' <summary>
    ''' The OK action runs first, so the composition is committed to the working sample before the
    ''' sample save dialog opens.
    ''' </summary>
    Private Sub cmdSaveComposition_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSaveComposition.Click
        'do ok button
        cmdCompositionOk.PerformClick()

        'do save button
        mnuSaveSample.PerformClick()
    End Sub

    ''' <summary>
    ''' Val reads the leading number of the text, so "12abc" gives 12 and non-numeric text gives 0.
    ''' </summary>
    Private Sub txtPeptideNMer_Validated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPeptideNMer.Validated

        'Version 3: Peptide and Polypeptide are being stored together in the sample database, and their information
        'is being taken directly from the sample data input form.  Anyway, the peptide MW info wouldn't be needed until the 
        'sample polymer MW is computed, which is always based on the polypeptide composition, so this is just instructing that
        'computation to be repeated
        'first set the number of mers in the peptide:
        WorkingSample.NMer = Val(txtPeptideNMer.Text)

        ' The composition is recomputed only while the peptide mer count is in use.
        If chkPeptideNMer.Checked Then UpdateSampleCompositionCalcs()

    End Sub

    ''' <summary>
    ''' The chain count is parsed with Val, so non-numeric text sets 0 chains before the
    ''' recalculation.
    ''' </summary>
    Private Sub txtChainNumber_Validated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtChainNumber.Validated

        WorkingSample.Polypeptide.NChains = Val(txtChainNumber.Text) 'this is the textbox control in the main window, even tho it has the same name as the one in the sample input window

        UpdateSampleCompositionCalcs()

    End Sub

    ''' <summary>
    ''' Changing the sort order rebuilds the equilibrium experiment list, but only after startup
    ''' loading has finished.
    ''' </summary>
    Private Sub cmbEquilExpSort_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbEquilExpSort.SelectedIndexChanged

        If Not LoadingComplete Then Exit Sub

        FillEqExperimentList()

    End Sub

    ''' <summary>
    ''' Empties the amino acid and conjugate lists of the working sample and then recomputes.
    ''' </summary>
    Private Sub cmdClear_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClear.Click

        WorkingSample.Polypeptide.AminoAcids.Clear()
        WorkingSample.Conjugates.Clear()
        ' ReDim without Preserve clears the mole arrays and sizes them to one entry per amino code
        ' and per conjugate row, so array indexes line up with the grid rows that are reloaded
        ' next.
        ReDim AminoMoles(Amino3LetterCodeView.Count - 1)
        ReDim ConjugateMoles(SampleDataSet.Tables("conjugates").Rows.Count - 1)
        LoadAminoGrid()
        LoadConjugateGrid()
        ' Compute is triggered so the derived values reflect the now-empty composition.
        cmdCompute.PerformClick()

    End Sub

    ''' <summary>
    ''' Handling DataError replaces the grid's default error dialog for bad cell values. This
    ''' handler takes no other action.
    ''' </summary>
    Private Sub grdSolutesAdded_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles grdSolutesAdded.DataError
        Dim foo As Integer = 1
    End Sub

    ''' <summary>
    ''' The buffer is committed through its OK action before the buffer save dialog opens.
    ''' </summary>
    Private Sub cmdSaveBufferComp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSaveBufferComp.Click

        'do ok button
        cmdBufferOk.PerformClick()

        'do save button
        mnuSaveBuffer.PerformClick()

    End Sub

    ''' <summary>
    ''' A single text box holds D when the s-and-D option is selected and M when the s-and-M option
    ''' is selected. With neither option checked, nothing is stored, but the display is still
    ''' refreshed and the experiment marked dirty.
    ''' </summary>
    Private Sub txtVelD_Validated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtVelD.Validated

        If optSandD.Checked Then
            CurrentVelExp.Dstar = txtVelD.Value
            CurrentVelExp.DState = CVelocityExperiment.expSState.expUser
        ElseIf optSandM.Checked Then
            CurrentVelExp.MW = txtVelD.Value
            CurrentVelExp.MWState = CSample.sampMWState.sampSoverDVel
        End If
        ApplyVelExptInfo()

        ShowMWOptionsState()
        SetVelExptIsDirty()

    End Sub

    ''' <summary>
    ''' Makes the mass come from sedimentation equilibrium, taking the MW currently shown in
    ''' txtMWCalc.
    ''' </summary>
    Private Sub chkMassFromEq_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkMassFromEq.Click

        ' The sample is flagged dirty only when the MW source actually changes.
        If CurrentSample.MWState <> CSample.sampMWState.sampSedEq Then

            'Need to set sample flat as dirty
            SetSampleIsDirty()

        End If

        CurrentSample.MWState = CSample.sampMWState.sampSedEq
        CurrentSample.MW = txtMWCalc.Value
        ShowMWOptionsState()

    End Sub

    ''' <summary>
    ''' Makes the sample mass come from s and D in the diffusion experiment.
    ''' </summary>
    Private Sub chkMassFromSandD_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkMassFromSandD.Click

        If CurrentSample.MWState <> CSample.sampMWState.sampSoverD Then
            'Need to set sample flat as dirty
            SetSampleIsDirty()
        End If

        CurrentSample.MWState = CSample.sampMWState.sampSoverD

        ' ApplyDiffExptInfo runs before txtMWfromSD is read, so the text box holds the value
        ' recomputed for the new state.
        ApplyDiffExptInfo()
        CurrentSample.MW = txtMWfromSD.Value
        ShowMWOptionsState()

    End Sub

    ''' <summary>
    ''' Makes the sample mass come from the velocity experiment's s and D, marking the sample dirty
    ''' only on a change of source.
    ''' </summary>
    Private Sub chkMassFromVel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkMassFromVel.Click

        If CurrentSample.MWState <> CSample.sampMWState.sampSoverDVel Then
            'Need to set sample flat as dirty
            SetSampleIsDirty()
        End If

        CurrentSample.MWState = CSample.sampMWState.sampSoverDVel


        ' The velocity experiment's M, which "Both s and M" mode keeps out of txtMfromVel.
        CurrentSample.MW = CurrentVelExp.MW
        ShowMWOptionsState()

    End Sub

    ''' <summary>
    ''' Forwards to the Save Results menu item.
    ''' </summary>
    Private Sub cmdSaveResult_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSaveResult.Click

        mnuSaveResults.PerformClick()

    End Sub

    Private Sub cmdSaveDiffExp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSaveDiffExp.Click
        mnuSaveDiffExperiment.PerformClick()
    End Sub

    Private Sub cmdSaveEqExp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSaveEqExp.Click
        mnuSaveEqExperiment.PerformClick()
    End Sub

    'Begin the enss that are used to change database values that are needed for new values provided:
    Private Sub mnuUpdateAmino_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUpdateAmino.Click

        ' IndexToLoad picks the editing page of the database-edit dialog: 0 for amino acids here.
        Using frmUpdateDatabase As New frmDatabaseEdit
            frmUpdateDatabase.IndexToLoad = 0
            frmUpdateDatabase.ShowDialog()
        End Using

    End Sub

    Private Sub mnuUpdateConjugates_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUpdateConjugates.Click
        'Load the conjugates form so that the calculated database values may be updated 
        Using frmUpdateDatabase As New frmDatabaseEdit
            frmUpdateDatabase.IndexToLoad = 1
            frmUpdateDatabase.ShowDialog()
        End Using

    End Sub

    ''' <summary>
    ''' Each database-table editor below differs only in the page index it passes to the dialog.
    ''' </summary>
    Private Sub mnuUpdateDensity_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUpdateDensity.Click
        Using frmUpdateDatabase As New frmDatabaseEdit
            frmUpdateDatabase.IndexToLoad = 3
            frmUpdateDatabase.ShowDialog()
        End Using

    End Sub

    Private Sub mnuUpdateViscosity_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUpdateViscosity.Click
        Using frmUpdateDatabase As New frmDatabaseEdit
            frmUpdateDatabase.IndexToLoad = 4
            frmUpdateDatabase.ShowDialog()
        End Using

    End Sub

    Private Sub mnuUpdateRefraction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUpdateRefraction.Click
        Using frmUpdateDatabase As New frmDatabaseEdit
            frmUpdateDatabase.IndexToLoad = 5
            frmUpdateDatabase.ShowDialog()
        End Using

    End Sub

    Private Sub mnuUpdateDenaturants_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUpdateDenaturants.Click

        Using frmUpdateDatabase As New frmDatabaseEdit
            frmUpdateDatabase.IndexToLoad = 6
            frmUpdateDatabase.ShowDialog()
        End Using

    End Sub

    Private Sub mnuUpdateExtinction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUpdateExtinction.Click

        Using frmUpdateDatabase As New frmDatabaseEdit
            frmUpdateDatabase.IndexToLoad = 7
            frmUpdateDatabase.ShowDialog()
        End Using

    End Sub

    ''' <summary>
    ''' Page 8 is the defaults editor, and the dialog title is changed to match.
    ''' </summary>
    Private Sub mnuSaveDefaults_Click(sender As Object, e As EventArgs) Handles mnuSaveDefaults.Click
        'Load the defaults form so that the user can change some of the defaults:
        Using frmUpdateDatabase As New frmDatabaseEdit
            frmUpdateDatabase.Text = "Change Program Default Values"
            frmUpdateDatabase.IndexToLoad = 8
            frmUpdateDatabase.ShowDialog()
        End Using

    End Sub

    ''' <summary>
    ''' Moves the conjugate grid's current cell to the first row whose column-0 text is not
    ''' alphabetically before the typed text, comparing upper-cased prefixes of the same length.
    ''' </summary>
    Private Sub txtConjugateSearch_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtConjugateSearch.TextChanged

        Dim lngCount As Integer

        'Searches the grid (by column 0 - note sure if column 1 would work any better!) for the entry in question
        'and makes the selection the one in the cell.  scroll to that cell
        lngCount = 0
        ' For "gl" with rows "Acetyl", "Glucose": "GL" > "AC" moves on, "GL" > "GL" is false, so
        ' the search stops on Glucose. Empty text stops on row 0. The loop stops at the last row
        ' if nothing matches, and the search relies on the grid being in ascending order.
        Do While VB.UCase(txtConjugateSearch.Text) > VB.UCase(VB.Mid(CStr(grdConjugate.Rows(lngCount).Cells(0).Value), 1, VB.Len(txtConjugateSearch.Text))) And lngCount < (grdConjugate.Rows.Count - 1)
            lngCount = lngCount + 1
        Loop

        'with grdConjugate
        grdConjugate.CurrentCell = grdConjugate.Rows(lngCount).Cells(0)

    End Sub

    ''' <summary>
    ''' Fits the D concentration dependence for the sample and can store the derived kD on the
    ''' sample.
    ''' </summary>
    Private Sub chkEvaluateKD_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkEvaluateKD.Click

        Using frmExtrapolateInput As New frmExtrapolate
            frmExtrapolateInput.IsKd = True
            ' The dilution series is switched to diffusion mode before it becomes WorkingDilution,
            ' which is what the dialog operates on.
            CurrentDDilution.SetForDiffusion()
            WorkingDilution = CurrentDDilution
            ' The intercept and experiment-level options are disabled, because this entry point
            ' only updates the sample.
            frmExtrapolateInput.chkReturnIntercept.Enabled = False
            frmExtrapolateInput.chkReturnExpKs.Enabled = False
            frmExtrapolateInput.Temperature = CurrentDiffExp.Temperature
            'NOTE: For Kd determination, viscosity is always taken from the buffer since it is assumed that the sample loading changes only
            'the DENSITY of the solution, not the viscosity
            frmExtrapolateInput.Viscosity = CurrentBuffer.GetViscosityAtT(CurrentDiffExp.Temperature)
            frmExtrapolateInput.ShowDialog()
            ' On cancel, Exit Sub still disposes the dialog through Using, but the screen is not
            ' refreshed and no results are copied back.
            If frmExtrapolateInput.DoCancel Then Exit Sub
            ' Reads back WorkingDilution, which carries the dialog's fitted series.
            CurrentDDilution = WorkingDilution
            If frmExtrapolateInput.DoSave Then
                Using frmSave As New frmSaveToDatabase
                    frmSave.TabToLoad = 7
                    frmSave.ShowDialog()
                    CheckDirtyStatus(frmSave)
                    ' The sample keeps the ID the save dialog reports for the dilution series. The
                    ' series loses its dirty flag only if it was actually saved.
                    CurrentSample.D_DilutionSeriesID = frmSave.SavedDDilutionID
                    If frmSave.DDilutionWasSaved Then CurrentDDilution.IsDirty = False
                End Using
            End If

            If frmExtrapolateInput.chkReturnSampleKs.Checked Then
                ' kD is the slope divided by the intercept of the fitted line. For example, slope
                ' 0.5 and intercept 5 give kD = 0.1.
                CurrentSample.KD = WorkingDilution.Slope / WorkingDilution.Intercept
                CurrentSample.KdState = CSample.sampKDState.sampEvaluate
                SetSampleIsDirty()
            End If


        End Using

        'update the screen to show it
        ApplySampleInfo()

    End Sub

    ''' <summary>
    ''' Fits the D dilution series for the diffusion experiment, with results that can go to the
    ''' sample, to the experiment, or back into D20w.
    ''' </summary>
    Private Sub chkEvaluateKD1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkEvaluateKD1.Click

        Using frmExtrapolateInput As New frmExtrapolate
            frmExtrapolateInput.IsKd = True
            CurrentDDilution.SetForDiffusion()
            WorkingDilution = CurrentDDilution
            frmExtrapolateInput.Temperature = CurrentDiffExp.Temperature
            ' Unlike the sample-level version, viscosity comes from the diffusion experiment
            ' rather than the buffer.
            frmExtrapolateInput.Viscosity = CurrentDiffExp.Viscosity
            frmExtrapolateInput.chkReturnExpKs.Checked = True

            ' The sample option starts checked only if the sample's kD already comes from such an
            ' evaluation.
            If CurrentSample.KdState <> CSample.sampKDState.sampEvaluate Then
                frmExtrapolateInput.chkReturnSampleKs.Checked = False
            End If

            'In cases where D020w came from fit, we want to fix it here so that it can't be changed by user input
            If CurrentDiffExp.D020wState = CVelocityExperiment.expD020wState.expFromFit Then
                frmExtrapolateInput.chkReturnIntercept.Checked = True
            Else
                frmExtrapolateInput.chkReturnIntercept.Checked = False
            End If

            frmExtrapolateInput.ShowDialog()
            If frmExtrapolateInput.DoCancel Then Exit Sub
            CurrentDDilution = WorkingDilution
            If frmExtrapolateInput.DoSave Then
                Using frmSave As New frmSaveToDatabase
                    frmSave.TabToLoad = 7
                    frmSave.ShowDialog()
                    CheckDirtyStatus(frmSave)
                    ' The series ID is stored on the diffusion experiment here, not on the sample.
                    CurrentDiffExp.D_DilutionSeriesID = frmSave.SavedDDilutionID
                    If frmSave.DDilutionWasSaved Then CurrentDDilution.IsDirty = False
                End Using
            End If

            If frmExtrapolateInput.chkReturnSampleKs.Checked Then
                CurrentSample.KD = WorkingDilution.Slope / WorkingDilution.Intercept
                CurrentSample.KdState = CSample.sampKDState.sampEvaluate
                SetSampleIsDirty()
            End If

            If frmExtrapolateInput.chkReturnExpKs.Checked Then
                ' The experiment's kD uses the same slope-over-intercept rule as the sample's.
                CurrentDiffExp.kD = WorkingDilution.Slope / WorkingDilution.Intercept
                CurrentDiffExp.kDstate = CSample.sampKDState.sampEvaluate
                SetDiffExptIsDirty()
            End If

            If frmExtrapolateInput.chkReturnIntercept.Checked Then
                'Convert Dstar back to D20w:
                CurrentDiffExp.D20w = 10 ^ -7 * WorkingDilution.Intercept
                ' When the series was not already in 20,w form, the intercept is corrected by the
                ' viscosity ratio and the absolute temperature ratio. At 20 °C the temperature
                ' ratio is 1, leaving Viscosity / Vis20Water.
                If Not WorkingDilution.ValuesAre20w Then CurrentDiffExp.D20w *= CurrentDiffExp.Viscosity * (DegKelvin + 20) / (Vis20Water * (CurrentDiffExp.Temperature + DegKelvin))
                ' The states record that D020w came from the fit and D20w from D*, so the next run
                ' of this dialog starts with the intercept option checked.
                CurrentDiffExp.D020wState = CVelocityExperiment.expD020wState.expFromFit
                CurrentDiffExp.D20wState = DiffExperimentClass.expD20wState.expFromDstar
                SetDiffExptIsDirty()
            End If


        End Using
        'update the screen to show it
        ApplyDiffExptInfo()

    End Sub

    ''' <summary>
    ''' Fits the s concentration dependence for the sample and can store the derived Ks on the
    ''' sample.
    ''' </summary>
    Private Sub chkEvaluateKs_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkEvaluateKs.Click

        Using frmExtrapolateInput As New frmExtrapolate
            ' The series is set to sedimentation mode before WorkingDilution refers to it, so the
            ' dialog sees the right type from the start.
            CurrentSDilution.SetForSedimentation() 'make sure that the dilution is set to the sedimentation type right BEFORE any activity
            WorkingDilution = CurrentSDilution
            frmExtrapolateInput.VBar20 = CurrentSample.VBar20
            frmExtrapolateInput.Temperature = CurrentVelExp.Temperature
            ' Density and viscosity are the buffer's values converted to the velocity experiment's
            ' temperature.
            frmExtrapolateInput.Rho = CurrentBuffer.CalculateRhoAtT(CurrentBuffer.Rho20, CurrentVelExp.Temperature)
            frmExtrapolateInput.Viscosity = CurrentBuffer.CalculateViscAtT(CurrentBuffer.Visc20, CurrentVelExp.Temperature)
            ' Only the sample Ks can be returned from this entry point.
            frmExtrapolateInput.chkReturnIntercept.Enabled = False
            frmExtrapolateInput.chkReturnExpKs.Enabled = False
            frmExtrapolateInput.ShowDialog()
            If frmExtrapolateInput.DoCancel Then Exit Sub
            CurrentSDilution = WorkingDilution
            If frmExtrapolateInput.DoSave Then
                Using frmSave As New frmSaveToDatabase
                    frmSave.TabToLoad = 6
                    frmSave.ShowDialog()
                    CheckDirtyStatus(frmSave)
                    ' The sample stores the dilution series ID, so it is flagged dirty after any
                    ' save.
                    CurrentSample.s_DilutionSeriesID = frmSave.SavedSDilutionID
                    If frmSave.SDilutionWasSaved Then CurrentSDilution.IsDirty = False
                End Using
                SetSampleIsDirty()
            End If

            If frmExtrapolateInput.chkReturnSampleKs.Checked Then
                ' Ks is the slope divided by the intercept of the fitted line, which for 1/s
                ' against concentration is the Ks of 1/s = (1/s0)(1 + Ks·c).
                CurrentSample.Ks = WorkingDilution.Slope / WorkingDilution.Intercept
                CurrentSample.KsState = CSample.sampKsState.sampEvaluate
                SetSampleIsDirty()
            End If
        End Using

        'update the screen to show it
        ApplySampleInfo()

    End Sub

    ''' <summary>
    ''' Fits the velocity experiment's s dilution series, with results that can go to the sample, to
    ''' the experiment, or back into S20w.
    ''' </summary>
    Private Sub chkEvalKs_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkEvalKs.Click

        Using frmExtrapolateInput As New frmExtrapolate
            CurrentSDilution.SetForSedimentation() 'make sure that the dilution is set to the sedimentation type right BEFORE any activity
            WorkingDilution = CurrentSDilution
            ' Uses the experiment's own density, viscosity and vbar, with vbar converted to 20 °C.
            frmExtrapolateInput.VBar20 = CurrentSample.CalcVBar20FromT(CurrentVelExp.Vbar, CurrentVelExp.Temperature)
            frmExtrapolateInput.Temperature = CurrentVelExp.Temperature
            frmExtrapolateInput.Rho = CurrentVelExp.Rho
            frmExtrapolateInput.Viscosity = CurrentVelExp.Viscosity
            frmExtrapolateInput.chkReturnExpKs.Checked = True

            If CurrentSample.KsState <> CSample.sampKsState.sampEvaluate Then
                frmExtrapolateInput.chkReturnSampleKs.Checked = False
            End If

            'In cases where S020w came from fit, we want to fix it here so that it can't be changed by user input
            If CurrentVelExp.S020wState = CVelocityExperiment.expS020wState.expFromFit Then
                frmExtrapolateInput.chkReturnIntercept.Checked = True
            End If

            frmExtrapolateInput.ShowDialog()
            If frmExtrapolateInput.DoCancel Then Exit Sub
            CurrentSDilution = WorkingDilution
            If frmExtrapolateInput.DoSave Then
                Using frmSave As New frmSaveToDatabase
                    frmSave.TabToLoad = 6
                    frmSave.ShowDialog()
                    CheckDirtyStatus(frmSave)
                    ' The dilution series ID is stored on the velocity experiment, not the sample.
                    CurrentVelExp.s_DilutionSeriesID = frmSave.SavedSDilutionID
                    If frmSave.SDilutionWasSaved Then CurrentSDilution.IsDirty = False
                End Using
            End If

            If frmExtrapolateInput.chkReturnSampleKs.Checked Then
                CurrentSample.Ks = WorkingDilution.Slope / WorkingDilution.Intercept
                CurrentSample.KsState = CSample.sampKsState.sampEvaluate
                SetSampleIsDirty()
            End If

            If frmExtrapolateInput.chkReturnExpKs.Checked Then
                CurrentVelExp.Ks = WorkingDilution.Slope / WorkingDilution.Intercept
                CurrentVelExp.KsState = CSample.sampKsState.sampEvaluate
                SetVelExptIsDirty()
            End If

            If frmExtrapolateInput.chkReturnIntercept.Checked Then
                'Convert back to S20w:
                CurrentVelExp.S20w = 10 ^ -13 / WorkingDilution.Intercept
                ' Corrects from experimental to 20,w conditions using the viscosity ratio and the
                ' buoyancy ratio. The vbar is shifted by 0.000425 per degree away from 20 °C, so
                ' at 20 °C only Vbar itself is used.
                If Not WorkingDilution.ValuesAre20w Then CurrentVelExp.S20w *= ((1 - (CurrentVelExp.Vbar + 0.000425 * (20 - CurrentVelExp.Temperature)) * Rho20Water) * CurrentVelExp.Viscosity) / ((1 - CurrentVelExp.Vbar * CurrentVelExp.Rho) * Vis20Water)
                ' The states record that S020w came from the fit and S20w from s*, which makes the
                ' intercept option checked on the next run.
                CurrentVelExp.S020wState = CVelocityExperiment.expS020wState.expFromFit
                CurrentVelExp.S20wState = CVelocityExperiment.expS20wState.expFromSstar
                SetVelExptIsDirty()
            End If

        End Using
        'update the screen to show it
        ApplyVelExptInfo()

    End Sub

    ''' <summary>
    ''' Fits the D dilution series for the velocity experiment. It mirrors chkEvaluateKD1_Click but
    ''' reads and writes CurrentVelExp instead of the diffusion experiment.
    ''' </summary>
    Private Sub chkEvalKD_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkEvalKD.Click

        Using frmExtrapolateInput As New frmExtrapolate
            frmExtrapolateInput.IsKd = True
            CurrentDDilution.SetForDiffusion()
            WorkingDilution = CurrentDDilution
            frmExtrapolateInput.Temperature = CurrentVelExp.Temperature
            ' Temperature and viscosity come from the velocity experiment.
            frmExtrapolateInput.Viscosity = CurrentVelExp.Viscosity
            frmExtrapolateInput.chkReturnExpKs.Checked = True

            If CurrentSample.KdState <> CSample.sampKDState.sampEvaluate Then
                frmExtrapolateInput.chkReturnSampleKs.Checked = False
            End If

            'In cases where D020w came from fit, we want to fix it here so that it can't be changed by user input
            If CurrentVelExp.D020wState = CVelocityExperiment.expD020wState.expFromFit Then
                frmExtrapolateInput.chkReturnIntercept.Checked = True
            Else
                frmExtrapolateInput.chkReturnIntercept.Checked = False
            End If

            frmExtrapolateInput.ShowDialog()
            If frmExtrapolateInput.DoCancel Then Exit Sub
            CurrentDDilution = WorkingDilution
            If frmExtrapolateInput.DoSave Then
                Using frmSave As New frmSaveToDatabase
                    frmSave.TabToLoad = 7
                    frmSave.ShowDialog()
                    CheckDirtyStatus(frmSave)
                    ' The D series ID is stored on the velocity experiment.
                    CurrentVelExp.D_DilutionSeriesID = frmSave.SavedDDilutionID
                    If frmSave.DDilutionWasSaved Then CurrentDDilution.IsDirty = False
                End Using
            End If

            If frmExtrapolateInput.chkReturnSampleKs.Checked Then
                CurrentSample.KD = WorkingDilution.Slope / WorkingDilution.Intercept
                CurrentSample.KdState = CSample.sampKDState.sampEvaluate
                SetSampleIsDirty()
            End If

            If frmExtrapolateInput.chkReturnExpKs.Checked Then
                ' Experiment kD is the same slope-over-intercept ratio that is used for the
                ' sample.
                CurrentVelExp.KD = WorkingDilution.Slope / WorkingDilution.Intercept
                CurrentVelExp.KDState = CSample.sampKDState.sampEvaluate
                SetVelExptIsDirty()
            End If

            If frmExtrapolateInput.chkReturnIntercept.Checked Then
                'Convert Dstar back to D20w:
                CurrentVelExp.D20w = 10 ^ -7 * WorkingDilution.Intercept
                If Not WorkingDilution.ValuesAre20w Then CurrentVelExp.D20w *= CurrentVelExp.Viscosity * (DegKelvin + 20) / (Vis20Water * (CurrentVelExp.Temperature + DegKelvin))
                CurrentVelExp.D020wState = CVelocityExperiment.expD020wState.expFromFit
                CurrentVelExp.D20wState = CVelocityExperiment.expD20wState.expFromDstar
                SetVelExptIsDirty()
            End If

        End Using

        'update the screen to show it
        ApplyVelExptInfo()

    End Sub

    ''' <summary>
    ''' Handles both the s-dilution and the general dilution menu items, each opening save page 6.
    ''' </summary>
    Private Sub mnuSaveSDilution_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSaveSDilution.Click, mnuSaveDilution.Click

        Using frmSave As New frmSaveToDatabase
            frmSave.TabToLoad = 6
            frmSave.ShowDialog()
            CheckDirtyStatus(frmSave)
        End Using
        FillAllLists()

    End Sub

    ''' <summary>
    ''' Page 7 of the save dialog holds the D dilution series. The lists are refilled afterwards, as
    ''' for the other save commands.
    ''' </summary>
    Private Sub mnuSaveDDilution_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSaveDDilution.Click

        Using frmSave As New frmSaveToDatabase
            frmSave.TabToLoad = 7
            frmSave.ShowDialog()
            CheckDirtyStatus(frmSave)

        End Using
        FillAllLists()

    End Sub
End Class
