Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

#Region "ToolStrip Code"

    ''' <summary>
    ''' When the box reads checked at this point it is reset to unchecked and nothing is applied.
    ''' Otherwise ApplyBufferToVelExp runs. A change made in code to Checked raises CheckedChanged
    ''' but not Click, so selecting an experiment never reaches this handler.
    ''' </summary>
    Private Sub chkApplyBufToVel_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles chkApplyBufToVel.Click
        'CheckedChanged event may be raised without Click, as in case when user selects 
        '  a different Experiment.  But if user clicks the check on, we want to ensure that 
        '  the Buffer composition is applied.  If user clicks checked off, ignore the button.
        If chkApplyBufToVel.Checked Then chkApplyBufToVel.Checked = False : Exit Sub

        'start the calc
        ApplyBufferToVelExp()
    End Sub

    Private Sub cmbDiffExpSort_SelectedIndexChanged(ByVal sender As System.Object, _
                                                    ByVal e As System.EventArgs) _
            Handles cmbDiffExpSort.SelectedIndexChanged
        ' Changing the sort order while the form is still initialising would refill the list
        ' before its data is ready.
        If Not LoadingComplete Then Exit Sub
        FillDiffExperimentList()
    End Sub

    ''' <summary>
    ''' Copies the Buffer tab values into the diffusion experiment, recomputes the experiment
    ''' viscosity at its own temperature, and shows the buffer as applied.
    ''' </summary>
    Friend Sub ApplyBufferToDiffExp()
        'this makes the buffer specified into the diffusion experiment buffer

        'first make sure Working Buffer and DiffBuffer reference duplicate objects, rather than one and the same
        'This ensures that if user changes something on the Buffer tab, it won't change the Experiment tab data
        '  until the buffer is reapplied.
        CurrentDiffBuffer = CurrentBuffer
        ' The experiment buffer starts clean after an apply. Only later edits on the Buffer tab
        ' should count as changes.
        CurrentDiffBuffer.IsDirty = False

        'set the buffers viscosity at the diffusion temperature
        CurrentDiffExp.Viscosity = CurrentBuffer.CalculateViscAtT(CurrentBuffer.Visc20, _
                                                            CurrentDiffExp.Temperature)

        'show the button is set
        chkApplyBufToDiff.Checked = True

        'mark this experiment as dirty
        SetDiffExptIsDirty()
    End Sub

    ''' <summary>
    ''' Same rule as the velocity box: if it reads checked here it is cleared and the apply is
    ''' skipped. Otherwise ApplyBufferToDiffExp sets it checked again.
    ''' </summary>
    Private Sub chkApplyBufToDiff_Click(ByVal sender As Object, ByVal e As System.EventArgs _
            ) Handles chkApplyBufToDiff.Click
        'CheckedChanged event may be raised without Click, as in case when user selects 
        '  a different Experiment.  But if user clicks the check on, we want to ensure that 
        '  the Buffer composition is applied.  If user clicks checked off, ignore the button.
        If chkApplyBufToDiff.Checked Then chkApplyBufToDiff.Checked = False : Exit Sub

        'start the calc
        ApplyBufferToDiffExp()
    End Sub

    ''' <summary>
    ''' Equilibrium counterpart of ApplyBufferToDiffExp. Only density is carried over, evaluated
    ''' from Rho20 at the equilibrium temperature.
    ''' </summary>
    Friend Sub ApplyBufferToEqExp()
        'this makes the buffer specified into the equilibrium experiment buffer

        'first make sure Working Buffer and EqBuffer reference duplicate objects, rather than one and the same
        'This ensures that if user changes something on the Buffer tab, it won't change the Experiment tab data
        '  until the buffer is reapplied.
        CurrentEqBuffer = CurrentBuffer
        ' The experiment buffer starts clean after an apply, so only later Buffer tab edits count
        ' as changes.
        CurrentEqBuffer.IsDirty = False

        'set the buffers density at the Equilibrium temperature
        CurrentEqExp.Rho = CurrentBuffer.CalculateRhoAtT(CurrentBuffer.Rho20, CurrentEqExp.Temperature)

        'show the button is set
        chkApplyBufToEq.Checked = True

        'mark this experiment as dirty
        SetEqExptIsDirty()
    End Sub

    ''' <summary>
    ''' Same rule as the other apply boxes. A checked box here is cleared and skipped, an unchecked
    ''' one triggers ApplyBufferToEqExp.
    ''' </summary>
    Private Sub chkApplyBufToEq_Click(ByVal sender As Object, ByVal e As System.EventArgs _
            ) Handles chkApplyBufToEq.Click
        'CheckedChanged event may be raised without Click, as in case when user selects 
        '  a different Experiment.  But if user clicks the check on, we want to ensure that 
        '  the Buffer composition is applied.  If user clicks checked off, ignore the button.
        If chkApplyBufToEq.Checked Then chkApplyBufToEq.Checked = False : Exit Sub

        'start the calc
        ApplyBufferToEqExp()
    End Sub

    ''' <summary>
    ''' Selecting fires before the page changes, so e.TabPageIndex is the page being entered. Page 0
    ''' is velocity, 1 equilibrium, 2 diffusion.
    ''' </summary>
    Private Sub tabExperimentTypes_Selecting(ByVal sender As Object, _
                    ByVal e As System.Windows.Forms.TabControlCancelEventArgs _
                    ) Handles tabExperimentTypes.Selecting
        'set button states to show buffer, sample, and result appropriate to the experiment tab
        Select Case e.TabPageIndex
            ' Applying the controls first stores any pending edits in the current experiment
            ' before the buffer list is switched. Switching it changes the apply check boxes.
            Case 0
                'Applying experiment info sets Current exp info, based on controls shown.
                'We do this to force apply before we change the unmatched controls...
                ApplyVelExptInfo()
                'now load the velocity experiment tab with the corresponding buffer
                SetBufferListToID(CurrentVelExp.BufferID)
                HelpProvider1.SetHelpKeyword(tabExperimentTypes, "Sedimentation_Velocity_Minor_Tab.html")
            Case 1
                ApplyEqExptInfo()
                SetBufferListToID(CurrentEqExp.BufferID)
                HelpProvider1.SetHelpKeyword(tabExperimentTypes, "The_Sedimentation_Equilibrium_Minor_Tab.html")
            Case 2
                ApplyDiffExptInfo()
                SetBufferListToID(CurrentDiffExp.BufferID)
                HelpProvider1.SetHelpKeyword(tabExperimentTypes, "Diffusion_minor_tab.html")
        End Select
    End Sub

    ''' <summary>
    ''' Loads the chosen equilibrium experiment along with the diffusion experiment, velocity
    ''' experiment, sample and buffer it links to. Each linked record is reloaded only when its ID
    ''' differs from the one already current.
    ''' </summary>
    Private Sub cmbEquilExpName_SelectedIndexChanged(ByVal sender As System.Object, _
                            ByVal e As System.EventArgs) _
            Handles cmbEquilExpName.SelectedIndexChanged
        'load the Equilibrium experiment selected
        'used on subsequent selection changes
        If mblnSettingButtons Or Not LoadingComplete Then Exit Sub

        'get the selected expt ID
        With CType(sender, ComboBox)
            ' Clearing the combo or reloading its items can leave SelectedIndex at -1.
            Dim index As Integer = .SelectedIndex

            If index = -1 Then Exit Sub 'no item selected
            ' EqExpListIds must be index-aligned with the combo items.
            Dim lngID As Long = EqExpListIds(index)

            'this function could load up the velocity or diffusion with new data, and not load up
            'a diffusion or velocity experiment
            'if a diffusion or velocity is not loaded, we have to initiate the current experiment with a new instance
            'otherwise we'll just save over the old values with the new values
            Dim blnNeedNewVelExp As Boolean, blnNeedNewDiffExp As Boolean, blnNeedNewResult As Boolean
            Dim ee As EqExperimentClass = Nothing
            ' The load reports through the ByRef flags whether no velocity or diffusion experiment
            ' came with it. Those flags are read only on the next two lines, so later loads may
            ' overwrite them.
            LoadEquilibriumExperimentByID(lngID, blnNeedNewVelExp, blnNeedNewDiffExp, ee)
            If blnNeedNewVelExp Then cmbVelExpName.Text = "New Velocity Experiment" : CurrentVelExp = New CVelocityExperiment
            If blnNeedNewDiffExp Then cmbDiffExpName.Text = "New Diffusion Experiment" : CurrentDiffExp = New DiffExperimentClass

            ' A linked ID of 0 or less means no link.
            If CurrentEqExp.DiffusionExptID > 0 Then
                If CurrentEqExp.DiffusionExptID <> CurrentDiffExp.ID Then
                    Dim id As Long = CurrentEqExp.DiffusionExptID
                    Dim d As DiffExperimentClass = Nothing
                    LoadDiffusionExperimentByID(id, blnNeedNewVelExp, blnNeedNewResult, d)
                    ' A freshly loaded record has no user edits, so its tab asterisk is cleared.
                    SetDiffExptIsNotDirty()
                End If
                DiffExptLoadedByLink = True
                ' The diffusion list is pointed at the linked ID even when that experiment was
                ' already current.
                SetDiffExptListToID(CurrentEqExp.DiffusionExptID)
            Else
                'set the flag that a new Diffusion experiment was not loaded
                DiffExptLoadedByLink = False
            End If

            If CurrentEqExp.VelocityExptID > 0 Then
                If CurrentEqExp.VelocityExptID <> CurrentVelExp.ID Then
                    Dim id As Long = CurrentEqExp.VelocityExptID
                    Dim v As CVelocityExperiment = Nothing
                    LoadVelocityExperimentByID(id, blnNeedNewResult, blnNeedNewDiffExp, v)
                    SetVelExptIsNotDirty()
                    ' Unlike the diffusion branch, the velocity list is repositioned only when a
                    ' different experiment was actually loaded.
                    SetVelExptListToID(CurrentEqExp.VelocityExptID)
                End If
                EqExptLoadedByLink = True
            Else
                EqExptLoadedByLink = False
            End If

            ' And is not short-circuited, so both comparisons always run.
            If CurrentEqExp.SampleID > 0 And CurrentEqExp.SampleID <> CurrentSample.ID Then
                Dim id As Long = CurrentEqExp.SampleID
                Dim s As CSample = Nothing
                LoadSampleByID(id, s)
            End If
            ' Runs even when the sample did not change. SetSampleListToID returns at once for ID
            ' 0.
            SetSampleListToID(CurrentEqExp.SampleID)
            SetSampleIsNotDirty()

            'load the Equilibrium experiment buffer, and apply it if it's a different buffer from the last one
            If CurrentEqExp.BufferID > 0 And CurrentEqExp.BufferID <> CurrentEqBuffer.ID Then
                Dim id As Long = CurrentEqExp.BufferID
                ' bufferexists is passed in as 2 and may be changed by LoadBufferByID.
                Dim bufferexists As Integer = 2
                Dim b As CBuffer = Nothing
                LoadBufferByID(id, bufferexists, b)

                ' The buffer has to be applied before the solutes grid and range check run, so
                ' they see the newly loaded composition. Applying also marks the experiment dirty,
                ' which is undone at the end of this handler.
                ApplyBufferToEqExp()
                LoadSolutesAddedGrid()
                CheckForSolutesOutOfRange()
                ApplyBufferInfo()

                SetBufferListToID(CurrentEqExp.BufferID)
                ' Loading a buffer is not a user edit, so the Buffer tab asterisk is removed.
                SetBufferIsNotDirty()
            End If

            'set the vbar button if selected
            CheckVBarTransferToExperiments()
            'the vbar control enables the mw controls, so do not enable the MW
            'just check for whether to enable MW display options
            CheckMWTransferToExperiments()
            ' Set before ShowMWOptionsState so the MW options are evaluated with an experiment
            ' loaded.
            mblnExperimentWasLoaded = True
            ShowMWOptionsState()

            'convert to gridview and show the result
            ApplyEqExptInfo()
            ' and set the buttons to show whether the buffer has been applied 
            SetEqExptIsNotDirty()
        End With
    End Sub

    ''' <summary>
    ''' newID must occur in BufferListIds. If it does not, the loop leaves i at UBound + 1, an index
    ''' the ComboBox rejects. An ID of 0 means no buffer, and the current selection is kept.
    ''' </summary>
    Friend Sub SetBufferListToID(ByVal newID As Integer)
        If newID = 0 Then Exit Sub
        '
        'since I have reloaded the buffer tab and have a dataset, I need to set
        'the current buffer ID to match the one I expect from the experiment
        '
        'scroll through the buffer list IDs and find the index for the ID
        'start with the assumption I will find one.  If not will want error trap.
        Dim i As Integer
        For i = 0 To UBound(BufferListIds)
            If BufferListIds(i) = newID Then Exit For
        Next
        'this should be the right index.  Now set the SelectedIndex to that item.
        mblnSettingButtons = True
        ' mblnSettingButtons stops the selection-change handlers from treating this as a user
        ' choice.
        cmbBufferName.SelectedIndex = If(i < cmbBufferName.Items.Count, i, -1)
        mblnSettingButtons = False
        ' Each apply box is checked exactly when the shown buffer is that experiment's buffer.
        ' Setting Checked here raises CheckedChanged but not Click, so no buffer is reapplied.
        If newID = CurrentVelExp.BufferID Then
            chkApplyBufToVel.Checked = True
        Else
            chkApplyBufToVel.Checked = False
        End If
        If newID = CurrentEqExp.BufferID Then
            chkApplyBufToEq.Checked = True
        Else
            chkApplyBufToEq.Checked = False
        End If
        If newID = CurrentDiffExp.BufferID Then
            chkApplyBufToDiff.Checked = True
        Else
            chkApplyBufToDiff.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Same lookup rules as SetBufferListToID: newID must be in SampleListIds, and 0 leaves the
    ''' selection alone.
    ''' </summary>
    Friend Sub SetSampleListToID(ByVal newID As Integer)
        If newID = 0 Then Exit Sub
        '
        'since I have reloaded the sample tab and have a dataset, I need to set
        'the current sample ID to match the one I expect from the velocity experiment
        '
        'scroll through the sample list IDs and find the index for the ID
        'start with the assumption I will find one.  If not will want error trap.
        Dim i As Integer
        For i = 0 To UBound(SampleListIds)
            If SampleListIds(i) = newID Then Exit For
        Next
        'this should be the right index.  Now set the SelectedIndex to that item.
        mblnSettingButtons = True
        cmbSampleName.SelectedIndex = If(i < cmbSampleName.Items.Count, i, -1)
        mblnSettingButtons = False
    End Sub

    ''' <summary>
    ''' Same lookup rules as SetBufferListToID, against ResultListIds.
    ''' </summary>
    Friend Sub SetResultListToID(ByVal newID As Integer)
        If newID = 0 Then Exit Sub
        '
        'since I have reloaded the result tab and have a dataset, I need to set
        'the current Result ID to match the one I expect from the velocity experiment
        '
        'scroll through the Result list IDs and find the index for the ID
        'start with the assumption I will find one.  If not will want error trap.
        Dim i As Integer
        For i = 0 To UBound(ResultListIds)
            If ResultListIds(i) = newID Then Exit For
        Next
        'this should be the right index.  Now set the SelectedIndex to that item.
        mblnSettingButtons = True
        cmbResultName.SelectedIndex = If(i < cmbResultName.Items.Count, i, -1)
        mblnSettingButtons = False
    End Sub

    ''' <summary>
    ''' Same lookup rules as SetBufferListToID, against DiffExpListIds.
    ''' </summary>
    Friend Sub SetDiffExptListToID(ByVal newID As Integer)
        If newID = 0 Then Exit Sub
        '
        'since I have reloaded the Diff tab and have a dataset, I need to set
        'the current Diff ID to match the one I expect from the Equil experiment
        '
        'scroll through the Diff list IDs and find the index for the ID
        'start with the assumption I will find one.  If not will want error trap.
        Dim i As Integer
        For i = 0 To UBound(DiffExpListIds)
            If DiffExpListIds(i) = newID Then Exit For
        Next
        'this should be the right index.  Now set the SelectedIndex to that item.
        mblnSettingButtons = True
        cmbDiffExpName.SelectedIndex = If(i < cmbDiffExpName.Items.Count, i, -1)
        mblnSettingButtons = False
    End Sub

    ''' <summary>
    ''' Same lookup rules as SetBufferListToID, against EqExpListIds.
    ''' </summary>
    Friend Sub SetEqExptListToID(ByVal newID As Integer)
        If newID = 0 Then Exit Sub
        '
        'since I have reloaded the Equil tab and have a dataset, I need to set
        'the current Equil ID to match the one I expect from the Result experiment
        '
        'scroll through the Result list IDs and find the index for the ID
        'start with the assumption I will find one.  If not will want error trap.
        Dim i As Integer
        For i = 0 To UBound(EqExpListIds)
            If EqExpListIds(i) = newID Then Exit For
        Next
        'this should be the right index.  Now set the SelectedIndex to that item.
        mblnSettingButtons = True
        cmbEquilExpName.SelectedIndex = If(i < cmbEquilExpName.Items.Count, i, -1)
        mblnSettingButtons = False
    End Sub

    ''' <summary>
    ''' Same lookup rules as SetBufferListToID, against VelExpListIds.
    ''' </summary>
    Friend Sub SetVelExptListToID(ByVal newID As Integer)
        If newID = 0 Then Exit Sub
        '
        'since I have reloaded the Velocity tab and have a dataset, I need to set
        'the current Velocity ID to match the one I expect from the Result experiment
        '
        'scroll through the Result list IDs and find the index for the ID
        'start with the assumption I will find one.  If not will want error trap.
        Dim i As Integer
        For i = 0 To UBound(VelExpListIds)
            If VelExpListIds(i) = newID Then Exit For
        Next
        'this should be the right index.  Now set the SelectedIndex to that item.
        mblnSettingButtons = True
        cmbVelExpName.SelectedIndex = If(i < cmbVelExpName.Items.Count, i, -1)
        mblnSettingButtons = False
    End Sub

    Private Sub optEqUnitsBuoyant_CheckedChanged(ByVal sender As Object, _
            ByVal e As System.EventArgs) Handles optEqUnitsBuoyant.CheckedChanged
        ' CheckedChanged fires for the option being cleared as well as the one being set. The
        ' Checked test below keeps only the newly selected unit.
        If mblnSettingButtons Or Not LoadingComplete Then Exit Sub
        If optEqUnitsBuoyant.Checked Then
            CurrentEqExp.EquilibriumUnits = EqExperimentClass.expEquilUnits.expBouyant
            ApplyEqExptInfo()
            SetEqExptIsDirty()
        End If
    End Sub

    Private Sub optEqUnitsSigma_CheckedChanged(ByVal sender As Object, _
            ByVal e As System.EventArgs) Handles optEqUnitsSigma.CheckedChanged
        If mblnSettingButtons Or Not LoadingComplete Then Exit Sub
        If optEqUnitsSigma.Checked Then
            CurrentEqExp.EquilibriumUnits = EqExperimentClass.expEquilUnits.expSigma
            ApplyEqExptInfo()
            SetEqExptIsDirty()
        End If
    End Sub

    Private Sub optEqUnitsTrue_CheckedChanged(ByVal sender As Object, _
            ByVal e As System.EventArgs) Handles optEqUnitsTrue.CheckedChanged
        If mblnSettingButtons Or Not LoadingComplete Then Exit Sub
        If optEqUnitsTrue.Checked Then
            CurrentEqExp.EquilibriumUnits = EqExperimentClass.expEquilUnits.expTrueMass
            ApplyEqExptInfo()
            SetEqExptIsDirty()
        End If
    End Sub

    ''' <summary>
    ''' The Set...IsDirty helpers do nothing until LoadingComplete, so values filled in during
    ''' start-up never mark a tab. The matching Set...IsNotDirty helpers always run.
    ''' </summary>
    Friend Sub SetVelExptIsDirty()
        If Not LoadingComplete Then Exit Sub
        CurrentVelExp.IsDirty = True
        ' The asterisk is added only once, so repeated edits do not stack marks. Velocity is
        ' experiment tab 0.
        If Microsoft.VisualBasic.Right(tabExperimentTypes.TabPages.Item(0).Text, 1) <> "*" Then _
            tabExperimentTypes.TabPages.Item(0).Text &= "*"
    End Sub

    ''' <summary>
    ''' Removes exactly one trailing character, and only when it is the asterisk. For example,
    ''' "Velocity*" becomes "Velocity".
    ''' </summary>
    Friend Sub SetVelExptIsNotDirty()
        CurrentVelExp.IsDirty = False
        If Microsoft.VisualBasic.Right(tabExperimentTypes.TabPages.Item(0).Text, 1) = "*" Then _
            tabExperimentTypes.TabPages.Item(0).Text = Microsoft.VisualBasic.Left(tabExperimentTypes.TabPages.Item(0).Text, Microsoft.VisualBasic.Len(tabExperimentTypes.TabPages.Item(0).Text) - 1)
    End Sub

    ''' <summary>
    ''' Diffusion is experiment tab 2.
    ''' </summary>
    Friend Sub SetDiffExptIsDirty()
        If Not LoadingComplete Then Exit Sub
        CurrentDiffExp.IsDirty = True
        If Microsoft.VisualBasic.Right(tabExperimentTypes.TabPages.Item(2).Text, 1) <> "*" Then _
            tabExperimentTypes.TabPages.Item(2).Text &= "*"
    End Sub

    Friend Sub SetDiffExptIsNotDirty()
        CurrentDiffExp.IsDirty = False
        If Microsoft.VisualBasic.Right(tabExperimentTypes.TabPages.Item(2).Text, 1) = "*" Then _
            tabExperimentTypes.TabPages.Item(2).Text = Microsoft.VisualBasic.Left(tabExperimentTypes.TabPages.Item(2).Text, Microsoft.VisualBasic.Len(tabExperimentTypes.TabPages.Item(2).Text) - 1)
    End Sub

    ''' <summary>
    ''' Equilibrium is experiment tab 1.
    ''' </summary>
    Friend Sub SetEqExptIsDirty()
        If Not LoadingComplete Then Exit Sub
        CurrentEqExp.IsDirty = True
        If Microsoft.VisualBasic.Right(tabExperimentTypes.TabPages.Item(1).Text, 1) <> "*" Then _
            tabExperimentTypes.TabPages.Item(1).Text &= "*"
    End Sub

    Friend Sub SetEqExptIsNotDirty()
        CurrentEqExp.IsDirty = False
        If Microsoft.VisualBasic.Right(tabExperimentTypes.TabPages.Item(1).Text, 1) = "*" Then _
            tabExperimentTypes.TabPages.Item(1).Text = Microsoft.VisualBasic.Left(tabExperimentTypes.TabPages.Item(1).Text, Microsoft.VisualBasic.Len(tabExperimentTypes.TabPages.Item(1).Text) - 1)
    End Sub

    ''' <summary>
    ''' Results are main tab 3. SetResultIsDirty below has the same effect.
    ''' </summary>
    Friend Sub SetResultsIsDirty()
        If Not LoadingComplete Then Exit Sub
        CurrentResults.IsDirty = True
        If Microsoft.VisualBasic.Right(tabMain.TabPages.Item(3).Text, 1) <> "*" Then _
            tabMain.TabPages.Item(3).Text &= "*"
    End Sub

    Friend Sub SetResultsIsNotDirty()
        CurrentResults.IsDirty = False
        If Microsoft.VisualBasic.Right(tabMain.TabPages.Item(3).Text, 1) = "*" Then _
            tabMain.TabPages.Item(3).Text = Microsoft.VisualBasic.Left(tabMain.TabPages.Item(3).Text, Microsoft.VisualBasic.Len(tabMain.TabPages.Item(3).Text) - 1)
    End Sub

    ''' <summary>
    ''' Sample is main tab 0.
    ''' </summary>
    Friend Sub SetSampleIsDirty()
        If Not LoadingComplete Then Exit Sub
        CurrentSample.IsDirty = True
        If Microsoft.VisualBasic.Right(tabMain.TabPages.Item(0).Text, 1) <> "*" Then _
            tabMain.TabPages.Item(0).Text &= "*"
    End Sub

    Friend Sub SetSampleIsNotDirty()
        CurrentSample.IsDirty = False
        If Microsoft.VisualBasic.Right(tabMain.TabPages.Item(0).Text, 1) = "*" Then _
            tabMain.TabPages.Item(0).Text = Microsoft.VisualBasic.Left(tabMain.TabPages.Item(0).Text, Microsoft.VisualBasic.Len(tabMain.TabPages.Item(0).Text) - 1)
    End Sub

    Friend Sub SetResultIsDirty()
        If Not LoadingComplete Then Exit Sub
        CurrentResults.IsDirty = True
        If Microsoft.VisualBasic.Right(tabMain.TabPages.Item(3).Text, 1) <> "*" Then _
            tabMain.TabPages.Item(3).Text &= "*"
    End Sub

    Friend Sub SetResultIsNotDirty()
        CurrentResults.IsDirty = False
        If Microsoft.VisualBasic.Right(tabMain.TabPages.Item(3).Text, 1) = "*" Then _
            tabMain.TabPages.Item(3).Text = Microsoft.VisualBasic.Left(tabMain.TabPages.Item(3).Text, Microsoft.VisualBasic.Len(tabMain.TabPages.Item(3).Text) - 1)
    End Sub

    ''' <summary>
    ''' Buffer is main tab 1.
    ''' </summary>
    Friend Sub SetBufferIsDirty()
        If Not LoadingComplete Then Exit Sub
        CurrentBuffer.IsDirty = True
        If Microsoft.VisualBasic.Right(tabMain.TabPages.Item(1).Text, 1) <> "*" Then _
            tabMain.TabPages.Item(1).Text &= "*"
    End Sub

    Friend Sub SetBufferIsNotDirty()
        CurrentBuffer.IsDirty = False
        If Microsoft.VisualBasic.Right(tabMain.TabPages.Item(1).Text, 1) = "*" Then _
            tabMain.TabPages.Item(1).Text = Microsoft.VisualBasic.Left(tabMain.TabPages.Item(1).Text, Microsoft.VisualBasic.Len(tabMain.TabPages.Item(1).Text) - 1)
    End Sub

#End Region 'toolstrip code

#Region "textbox validated events"

    Private Sub txtRefractiveIndex_Validated(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles txtRefractiveIndex.Validated
        ' A value typed in by the user makes the refractive index exact rather than derived.
        CurrentBuffer.RefrIndexIn = txtRefractiveIndex.Value
        CurrentBuffer.RIState = CBuffer.bufRhoState.bufExact
        SetBufferIsDirty()
        ShowRIState(CBuffer.bufRhoState.bufExact)
    End Sub

    Private Sub chkRIExact_CheckedChanged(ByVal sender As Object, _
            ByVal e As System.EventArgs) Handles chkRIExact.CheckedChanged
        ' Ignores check changes made in code while buttons are being set. Unchecking the box
        ' changes nothing.
        If mblnSettingButtons Then Exit Sub
        If chkRIExact.Checked Then
            CurrentBuffer.RIState = CBuffer.bufRhoState.bufExact
            ShowRIState(CBuffer.bufRhoState.bufExact)
            txtRefractiveIndex.Focus()
            SetBufferIsDirty()
        End If
    End Sub

    Private Sub txtpH_Validated(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles txtpH.Validated
        CurrentBuffer.pH = txtpH.Value

        SetBufferIsDirty()
    End Sub

    Private Sub txtRho_Validated(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles txtRho.Validated
        CurrentBuffer.RhoIn = txtRho.Value
        CurrentBuffer.RhoState = CBuffer.bufRhoState.bufExact
        SetBufferIsDirty()
        ShowDensityState(CBuffer.bufRhoState.bufExact)
    End Sub

    Private Sub txtVisc_Validated(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles txtVisc.Validated
        CurrentBuffer.ViscosityIn = txtVisc.Value
        CurrentBuffer.ViscosityState = CBuffer.bufRhoState.bufExact
        SetBufferIsDirty()
        ShowViscosityState(CBuffer.bufRhoState.bufExact)
    End Sub

    Private Sub txtKD_Validated(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles txtKD.Validated
        CurrentSample.KD = txtKD.Value
        CurrentSample.KdState = CSample.sampKDState.sampKnown
        SetSampleIsDirty()
        ShowKDState(CSample.sampKDState.sampKnown)
    End Sub

    Private Sub txtKs_Validated(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles txtKs.Validated
        CurrentSample.Ks = txtKs.Value
        CurrentSample.KsState = CSample.sampKsState.sampKnown
        SetSampleIsDirty()
        ShowKsState(CSample.sampKsState.sampKnown)
    End Sub

    Private Sub txtHydr_Validated(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles txtHydr.Validated
        CurrentSample.Delta1 = txtHydr.Value
        CurrentSample.Delta1State = CSample.sampDelta1State.sampExact
        ' The hydration value is also copied into the current results.
        CurrentResults.Delta1In = txtHydr.Value
        CurrentResults.Delta1State = CResult.rsltDelta1State.rsltDefault
        SetSampleIsDirty()
        ShowDelta1State(CSample.sampDelta1State.sampExact)

    End Sub

    Private Sub txtVbar_Validated(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles txtVbar.Validated
        CurrentSample.VbarIn = txtVbar.Value
        CurrentSample.VBarState = CSample.sampVbarState.sampLocked
        SetSampleIsDirty()
        ShowVbarState(CSample.sampVbarState.sampLocked)

    End Sub

    Private Sub txtMW_Validated(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles txtMW.Validated
        CurrentSample.MW = txtMW.Value
        CurrentSample.MWState = CSample.sampMWState.sampExact
        SetSampleIsDirty()
        ShowMWState(CSample.sampMWState.sampExact)

    End Sub

    Private Sub txtEqVbar_Validated(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles txtEqVbar.Validated
        ' A typed vbar replaces the temperature-derived one until the temperature is edited again.
        CurrentEqExp.Vbar = txtEqVbar.Value
        ApplyEqExptInfo()
        SetEqExptIsDirty()
    End Sub

    Private Sub txtEqT_Validated(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles txtEqT.Validated
        ' A new temperature recomputes density from Rho20 and vbar from VBar20, overwriting any
        ' density or vbar typed in earlier. CurrentEqBuffer is used, so unapplied Buffer tab edits
        ' do not take part.
        CurrentEqExp.Temperature = txtEqT.Value
        txtEqRho.Value = CurrentEqBuffer.CalculateRhoAtT(CurrentEqBuffer.Rho20, txtEqT.Value)
        CurrentEqExp.Rho = txtEqRho.Value
        txtEqVbar.Value = CurrentSample.CalcVBarAtT(CurrentSample.VBar20, txtEqT.Value)
        CurrentEqExp.Vbar = txtEqVbar.Value
        ApplyEqExptInfo()
        SetEqExptIsDirty()
    End Sub

    Private Sub txtEqRho_Validated(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles txtEqRho.Validated
        CurrentEqExp.Rho = txtEqRho.Value
        ApplyEqExptInfo()
        SetEqExptIsDirty()
    End Sub

    Private Sub txtRPM_Validated(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles txtRPM.Validated
        ' A typed RPM is recorded as known, not derived.
        CurrentEqExp.RPM = txtRPM.Value
        CurrentEqExp.RPMState = EqExperimentClass.expEquilDataState.expKnown
        ApplyEqExptInfo()
        SetEqExptIsDirty()
    End Sub

    Private Sub txtEqResult_Validated(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles txtEqResult.Validated
        ' Marking the data as known changes which MW options are available. The options are
        ' refreshed before the tab is redrawn.
        CurrentEqExp.EquilibriumData = txtEqResult.Value
        CurrentEqExp.EquilibriumDataState = EqExperimentClass.expEquilDataState.expKnown
        SetEqExptIsDirty()
        ShowMWOptionsState()
        ApplyEqExptInfo()
    End Sub

    Private Sub txtS_Validated(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles txtS.Validated
        'signal the velocity exp was set by user to remove this state
        CurrentVelExp.Sstar = txtS.Value
        ' Marking s* as user-set, then recomputing s020w before ApplyVelExptInfo, makes the
        ' redrawn tab show the corrected value.
        CurrentVelExp.SState = CVelocityExperiment.expSState.expUser
        CurrentVelExp.CalcS020w()
        ShowMWOptionsState()
        'no need to set sample isdirty.  Sample was not touched.
        ApplyVelExptInfo()
        SetVelExptIsDirty()
    End Sub

    Private Sub txtD2O_Validated(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles txtD2O.Validated
        ' The box holds a percentage and the buffer stores a fraction. For example, 25 becomes
        ' 0.25. The H2O box shows the remainder as computed by the buffer.
        WorkingBuffer.FractionD2O = txtD2O.Value / 100
        txtH2O.Value = WorkingBuffer.FractionH2O * 100

        UpdateBufferCompositionCalcs()

    End Sub

    Private Sub txtD2O18_Validated(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles txtD2O18.Validated
        WorkingBuffer.FractionD2O18 = txtD2O18.Value / 100
        txtH2O.Value = WorkingBuffer.FractionH2O * 100

        UpdateBufferCompositionCalcs()
        CheckMissingBufferDataStatus()

        ' The test is on the percentage. Any amount above 0.05 %, that is a fraction of 0.0005,
        ' brings up the warning.
        If txtD2O18.Value > 0.05 Then
            MsgBox("Warning --- The experimental viscosity data for this isotope only cover the temperature range from 15 to 35 °C.", MsgBoxStyle.Information, TheProgram)
        End If
    End Sub

    Private Sub txtH2O18_Validated(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles txtH2O18.Validated
        WorkingBuffer.FractionH2O18 = txtH2O18.Value / 100
        txtH2O.Value = WorkingBuffer.FractionH2O * 100

        UpdateBufferCompositionCalcs()
        CheckMissingBufferDataStatus()
        ' Same 0.05 % threshold as for D2O18.
        If txtH2O18.Value > 0.05 Then
            MsgBox("Warning --- The experimental viscosity data for this isotope only cover the temperature range from 15 to 35 °C.", MsgBoxStyle.Information, TheProgram)
        End If

    End Sub

    Private Sub txtChargepH_Validated(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles txtChargepH.Validated

        txtCharge.Value = WorkingSample.CalcCharge(txtChargepH.Value)
        'don't set Sample is Dirty here.  Charge is not stored, it is temporary...
    End Sub

    Private Sub txtCTermPK_Validated(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles txtCTermPK.Validated
        WorkingSample.Polypeptide.pKaCarboxy = txtCTermPK.Value
        UpdateSampleChargeCalcs()
        'don't set Sample is Dirty here.  Charge is not stored, it is temporary...
    End Sub

    Private Sub txtNTermPK_Validated(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles txtNTermPK.Validated
        WorkingSample.Polypeptide.pKaAmino = txtNTermPK.Value
        UpdateSampleChargeCalcs()
        'don't set Sample is Dirty here.  pKa is not stored, it is temporary...
    End Sub

    Private Sub txtDndcLambda_Validated(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles txtDndcLambda.Validated

        UpdateSampleDnDcCalcs()
    End Sub

    Private Sub txtDnDcTemp_Validated(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles txtDnDcTemp.Validated

        UpdateSampleDnDcCalcs()
    End Sub

    Private Sub txtBufferRI_Validated(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles txtBufferRI.Validated

        UpdateSampleDnDcCalcs()
    End Sub

    Private Sub txtVelKD_Validated(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles txtVelKD.Validated
        ' A KD of 0 is the no-concentration-dependence default. It is recorded as known, and any
        ' stored D020w is discarded.
        CurrentVelExp.KD = txtVelKD.Value
        'if user sets KD to zero, remove any other info from results about D20w
        If txtVelKD.Value = 0 Then
            CurrentVelExp.KDState = CSample.sampKDState.sampKnown 'default for no kd which is 0.
            CurrentVelExp.D020wState = CVelocityExperiment.expD020wState.expUnknown
        End If

        ApplyVelExptInfo()
        SetVelExptIsDirty()
    End Sub

    Private Sub txtVelEta_Validated(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles txtVelEta.Validated
        CurrentVelExp.Viscosity = txtVelEta.Value
        ApplyVelExptInfo()
        SetVelExptIsDirty()
    End Sub

    Private Sub txtVelRho_Validated(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles txtVelRho.Validated
        CurrentVelExp.Rho = txtVelRho.Value
        ApplyVelExptInfo()
        SetVelExptIsDirty()
    End Sub

    Private Sub txtVelT_Validated(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles txtVelT.Validated
        CurrentVelExp.Temperature = txtVelT.Value
        ' A new temperature recomputes viscosity, density and vbar from their 20 °C values,
        ' overwriting any typed in earlier. CurrentVelBuffer is used, so unapplied Buffer tab
        ' edits do not take part.
        txtVelEta.Value = CurrentVelBuffer.CalculateViscAtT(CurrentVelBuffer.Visc20, txtVelT.Value)
        CurrentVelExp.Viscosity = txtVelEta.Value
        txtVelRho.Value = CurrentVelBuffer.CalculateRhoAtT(CurrentVelBuffer.Rho20, txtVelT.Value)
        CurrentVelExp.Rho = txtVelRho.Value
        'the vbar has to change as well...
        txtVelVbar.Value = CurrentSample.CalcVBarAtT(CurrentSample.VBar20, txtVelT.Value)
        CurrentVelExp.Vbar = txtVelVbar.Value
        ApplyVelExptInfo()
        SetVelExptIsDirty()

    End Sub

    Private Sub txtVelVbar_Validated(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles txtVelVbar.Validated
        'update the Current experiment information
        CurrentVelExp.Vbar = txtVelVbar.Value
        'update changes in the Velocity tab
        ApplyVelExptInfo()
        SetVelExptIsDirty()
    End Sub

    Private Sub txtVelKs_Validated(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles txtVelKs.Validated
        ' A new Ks invalidates the stored S020w so that it is recomputed.
        CurrentVelExp.Ks = txtVelKs.Value
        CurrentVelExp.KsState = CSample.sampKsState.sampKnown
        CurrentVelExp.S020wState = CVelocityExperiment.expS020wState.expUnknown
        ApplyVelExptInfo()
        SetVelExptIsDirty()
    End Sub

    Private Sub txtVelC_Validated(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles txtVelC.Validated
        CurrentVelExp.Concentration = txtVelC.Value
        'set state to unknown
        CurrentVelExp.S020wState = CVelocityExperiment.expS020wState.expUnknown
        CurrentVelExp.D020wState = CVelocityExperiment.expD020wState.expUnknown
        ApplyVelExptInfo()
        SetVelExptIsDirty()
    End Sub

    Private Sub txtDiffD_Validated(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles txtDiffD.Validated
        ' 0 is the cleared state of the box and changes neither D* nor Rstokes. The tab is still
        ' redrawn and marked dirty.
        If txtDiffD.Value <> 0 Then
            ' that is, if control has been changed from its clear...
            If optMeasuredD.Checked Then
                ' optMeasuredD decides whether the box holds D* or Rstokes. The value entered
                ' becomes user-set and the other is marked calculated, so the two stay consistent.
                CurrentDiffExp.Dstar = txtDiffD.Value
                CurrentDiffExp.DstarState = CVelocityExperiment.expSState.expUser
                'this changes Rs such that Dstar*, Rs* consistent
                CurrentDiffExp.RstokesState = CVelocityExperiment.expSState.expCalculated
                'so set Rs to Calculated
            Else
                'if you can't find the measured option, then you want to change Rstokes
                ' and calculate the measured D from Rstokes
                CurrentDiffExp.Rstokes = txtDiffD.Value
                CurrentDiffExp.RstokesState = CVelocityExperiment.expSState.expUser
                'this changes Dstar* such that Dstar*, Rs* are consistent
                CurrentDiffExp.DstarState = CVelocityExperiment.expSState.expCalculated
            End If
            ShowMWOptionsState()
        End If

        ApplyDiffExptInfo()
        SetDiffExptIsDirty()
    End Sub

    Private Sub txtDifKd_Validated(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles txtDifKd.Validated
        CurrentDiffExp.kD = txtDifKd.Value
        ' A typed kD is recorded as known, and the stored D020w is invalidated so that it is
        ' recomputed.
        CurrentDiffExp.kDstate = CSample.sampKDState.sampKnown
        'set state to unknown
        CurrentDiffExp.D020wState = CVelocityExperiment.expD020wState.expUnknown
        ApplyDiffExptInfo()
        SetDiffExptIsDirty()
    End Sub

    Private Sub txtDiffEta_Validated(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles txtDiffEta.Validated
        CurrentDiffExp.Viscosity = txtDiffEta.Value
        ApplyDiffExptInfo()
        SetDiffExptIsDirty()
    End Sub

    Private Sub txtDiffC_Validated(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles txtDiffC.Validated
        CurrentDiffExp.Concentration = txtDiffC.Value
        'set state to unknown
        CurrentDiffExp.D020wState = CVelocityExperiment.expD020wState.expUnknown
        ApplyDiffExptInfo()
        SetDiffExptIsDirty()
    End Sub

    Private Sub txtSolventTemperature_Validated(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles txtSolventTemperature.Validated
        ' Only the displayed density, viscosity and refractive index are recomputed from their 20
        ' °C values. Nothing is written back to CurrentBuffer and no dirty flag is set. Values
        ' assigned in code do not raise Validated on those boxes.
        txtRho.Value = CurrentBuffer.CalculateRhoAtT(CurrentBuffer.Rho20, txtSolventTemperature.Value)
        txtVisc.Value = CurrentBuffer.CalculateViscAtT(CurrentBuffer.Visc20, txtSolventTemperature.Value)
        txtRefractiveIndex.Value = CurrentBuffer.CalculateRIAtT(CurrentBuffer.RI20, _
                                                                txtSolventTemperature.Value, txtLambda.Value)
        ' The dn/dc temperature box follows the solvent temperature, but the dn/dc values are not
        ' recomputed here.
        txtDnDcTemp.Value = txtSolventTemperature.Value
    End Sub

#End Region 'textbox validated events (in buffer tab)

End Class
