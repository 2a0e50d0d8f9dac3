Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic

Partial Public Class frmSaveToDatabase
    Inherits System.Windows.Forms.Form
    '**************************************************************************************
    'these form-level variables are used to store database identities of items
    '  corresponding to the values in various combo boxes

    'these form-level variables are used to transfer results
    '   between this form and the mainform

    'these are set by pseudo property-setting functions to communicate with the mainform

    '****************************************************************************************

    Private Sub cmdSaveResult_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveResult.Click

        Dim RepopulateID As Long
        ' Captured before the ID may be reset to 0 below. On an overwrite, the list is reselected
        ' by this original ID. On a new save, it is replaced by the ID the database returns.
        RepopulateID = ResultToSave.ID

        'this routine does not check the object for completeness; it stores the
        '  info in the object to the db, either as a new result, or as an update
        'It does not perform the consistency checks on the assocaitions of this
        '   result which are being saves

        Dim IsRename As Boolean = False
        If ResultToSave.ID > 0 And cmbResultName.Text <> ResultToSave.ResultsName Then
            'this is a case in which the user is saving a result with the name of an existing record
            'in this circumstance, a new record should be made
            IsRename = True
        End If

        If chkLinkSample.Checked And cmbLinkSample.SelectedIndex > -1 Then
            ResultToSave.SampleID = SampleIDList(cmbLinkSample.SelectedIndex)
        Else
            ResultToSave.SampleID = 0
        End If

        If chkLinkVelExpt.Checked And cmbLinkVel.SelectedIndex > -1 Then
            ResultToSave.VelocityExptID = VelExpIDList(cmbLinkVel.SelectedIndex)
        Else
            ResultToSave.VelocityExptID = 0
        End If
        If chkLinkEqExpt.Checked And cmbLinkEq.SelectedIndex > -1 Then
            ResultToSave.EquilibriumExptID = EqExpIDList(cmbLinkEq.SelectedIndex)
        Else
            ResultToSave.EquilibriumExptID = 0
        End If

        If chkLinkDiffExpt.Checked And cmbLinkDiff.SelectedIndex > -1 Then
            ResultToSave.DiffusionExptID = DiffExpIDList(cmbLinkDiff.SelectedIndex)
        Else
            ResultToSave.DiffusionExptID = 0
        End If

        'for consistency and integrity, must check the sample identity of the velocity expt.
        'if a result is linked to a velocity experiment, it must use the same sample.
        If ResultToSave.VelocityExptID > 0 Then
            ' The sample checks all run before anything is written, so an abort leaves the
            ' database unchanged. An unlinked sample counts as ID 0, so linking an experiment that
            ' has a sample to a result without one also aborts.
            Dim VelExpt As New CVelocityExperiment
            Database_module.LoadVelocityExperimentByID(ResultToSave.VelocityExptID, False, False, VelExpt)
            If VelExpt.SampleID <> ResultToSave.SampleID Then
                MsgBox("You are trying to link a velocity experiment that uses a different sample than this result, which is not allowed. Writing/updating the result record will be aborted.", MsgBoxStyle.Exclamation, TheProgram)
                Exit Sub
            End If
        End If

        'for consistency and integrity,m must check that the assoc. equilibrium experiment uses the same sample
        If ResultToSave.EquilibriumExptID > 0 Then
            Dim EqExpt As New EqExperimentClass
            Database_module.LoadEquilibriumExperimentByID(ResultToSave.EquilibriumExptID, False, False, EqExpt)
            If EqExpt.SampleID <> ResultToSave.SampleID Then
                MsgBox("You are trying to link an equilibrium experiment that uses a different sample than this result, which is not allowed. Writing/updating the result record will be aborted.", MsgBoxStyle.Exclamation, TheProgram)
                Exit Sub

            End If
        End If

        'for consistency and integrity,m must check that the assoc. diffusion experiment uses the same sample
        If ResultToSave.DiffusionExptID > 0 Then
            Dim DiffExpt As New DiffExperimentClass
            Database_module.LoadDiffusionExperimentByID(ResultToSave.DiffusionExptID, False, False, DiffExpt)
            If DiffExpt.SampleID <> ResultToSave.SampleID Then
                MsgBox("You are trying to link a diffusion experiment that uses a different sample than this result, which is not allowed. Writing/updating the result record will be aborted.", MsgBoxStyle.Exclamation, TheProgram)
                Exit Sub

            End If
        End If
        If IsRename Then
            ResultToSave.ID = 0
        End If
        ' The name is copied only after the rename test above. Assigning it first would make the
        ' name always match and hide a rename.
        ResultToSave.ResultsName = cmbResultName.Text
        'simply warn the user if the linked experiments are dirty: cannot force them to save these.
        If chkLinkVelExpt.Checked And VelExpToSave.IsDirty And VelExpToSave.ID = ResultToSave.VelocityExptID Then
            ' These warnings never stop the save. If several linked experiments are dirty, each
            ' moves the tab in turn and the last one wins.
            MsgBox("The velocity experiment you are linking to has changes that were not saved to the database. You should probably save those before saving your Result.", MsgBoxStyle.Information, TheProgram)
            tabMain.SelectedIndex = 2 'switch to the tabpage with the vel. experiments
        End If
        If chkLinkEqExpt.Checked And EqExpToSave.IsDirty And EqExpToSave.ID = ResultToSave.EquilibriumExptID Then
            MsgBox("The equilibrium experiment you are linking to has changes that were not saved to the database. You should probably save those before saving your Result.", MsgBoxStyle.Information, TheProgram)
            tabMain.SelectedIndex = 3 'switch to the tabpage with the Eq experiments
        End If
        If chkLinkDiffExpt.Checked And DiffExpToSave.IsDirty And DiffExpToSave.ID = ResultToSave.DiffusionExptID Then
            MsgBox("The diffusion experiment you are linking to has changes that were not saved to the database. You should probably save those before saving your Result.", MsgBoxStyle.Information, TheProgram)
            tabMain.SelectedIndex = 4 'switch to the tabpage with the Diff experiments
        End If

        'this combined test catches the condition in which a new result is being entered with the name of an existing result.
        'in this case, ID is not greater than 0, but the name of the record has bee changed to equal that of the selected, existing record.
        'only if the name of an existing recored is saved without any change should the user be asked if the record should be
        '  over-written.
        If ResultToSave.ID > 0 Then 'this is an existing record, and it is not being renamed
            If MsgBox("Are you sure you want to over-write the stored record for this Result?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Exit Sub
            Database_module.UpdateResultRecord(ResultToSave) 'ID is > 0 so sample is replaced
        Else  'new sample- need to write to database first
            ' Only this path changes RepopulateID. A renamed existing result reaches it with ID 0,
            ' so it becomes a new record and the old one is left as stored.
            RepopulateID = Database_module.SaveResultRecord(ResultToSave)
        End If
        'need to repopulate the list of samples in the mainform, and select the current sample
        FillSavedResultsList()
        ' The list must be refilled before the main form reselects the ID, or a newly created
        ' record could not be found.
        FillResultList()
        frmMain.SetResultListToID(RepopulateID)

        SetResultIsNotDirty()
        ResultWasSaved = True

    End Sub

    Private Sub cmdSaveEq_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveEq.Click

        ' Only new experiments are forced to have a date. Existing records keep the date already
        ' stored.
        If EqExpToSave.ID = 0 And Not EqExpDateWasSet Then
            ' Ok returns to the picker without saving. Cancel takes the current time as the
            ' experiment date.
            If MsgBox("You must set an experiment date. Push Ok to set a different date, or Cancel to confirm that it was today)", MsgBoxStyle.OkCancel + MsgBoxStyle.Information, TheProgram) = MsgBoxResult.Ok Then
                EqExpDatePicker.Focus()
                Exit Sub
            Else
                ' Setting the flag avoids asking again if this dialog saves another new
                ' experiment.
                EqExpDateWasSet = True
                EqExpToSave.ExpDate = Now
            End If
        End If

        Dim RepopulateID As Long
        RepopulateID = EqExpToSave.ID

        'this routine does not check the object for completeness; it stores the
        '  info in the object to the db, either as a new eq. experiment, or as an update
        '  and does repopulate the Eq Expt list in frmsavetodtatabase (unlike the sample)

        'this is a case in which the user is saving an eq. expt with the name of an existing record
        'in this circumstance, a new record should be made
        Dim IsRename As Boolean = EqExpToSave.ID > 0 And cmbEqExpName.Text <> EqExpToSave.ExperimentName
        'simply warn the user if the linked experiments are dirty: cannot force them to save these.
        If chkLinkVelExpt.Checked AndAlso cmbLinkVel.SelectedIndex > -1 AndAlso VelExpToSave.IsDirty AndAlso VelExpToSave.ID = VelExpIDList(cmbLinkVel.SelectedIndex) Then
            MsgBox("The velocity experiment you are linking to has changes that were not saved to the database. You should probably save those before saving your equilibrium experiment.", MsgBoxStyle.Information, TheProgram)
            tabMain.SelectedIndex = 2 'switch to the tabpage with the vel. experiments
        End If
        If chkLinkDiffExpt.Checked AndAlso cmbLinkDiff.SelectedIndex > -1 AndAlso DiffExpToSave.IsDirty AndAlso DiffExpToSave.ID = DiffExpIDList(cmbLinkDiff.SelectedIndex) Then
            MsgBox("The diffusion experiment you are linking to has changes that were not saved to the database. You should probably save those before saving your equilibrium experiment.", MsgBoxStyle.Information, TheProgram)
            tabMain.SelectedIndex = 4 'switch to the tabpage with the Diff experiments
        End If

        If chkLinkSample.Checked And cmbLinkSample.SelectedIndex > -1 Then
            EqExpToSave.SampleID = SampleIDList(cmbLinkSample.SelectedIndex)
        Else
            EqExpToSave.SampleID = 0
        End If

        If chkLinkVelExpt.Checked And cmbLinkVel.SelectedIndex > -1 Then
            EqExpToSave.VelocityExptID = VelExpIDList(cmbLinkVel.SelectedIndex)
        Else
            EqExpToSave.VelocityExptID = 0
        End If


        If chkLinkDiffExpt.Checked And cmbLinkDiff.SelectedIndex > -1 Then
            EqExpToSave.DiffusionExptID = DiffExpIDList(cmbLinkDiff.SelectedIndex)
        Else
            EqExpToSave.DiffusionExptID = 0
        End If

        'for consistency and integrity,m must check that the assoc. velocity experiment uses the same sample
        If EqExpToSave.VelocityExptID > 0 Then
            Dim VelExpt As New CVelocityExperiment
            Database_module.LoadVelocityExperimentByID(EqExpToSave.VelocityExptID, False, False, VelExpt)
            If VelExpt.SampleID <> EqExpToSave.SampleID Then
                MsgBox("You are trying to link a velocity experiment that uses a different sample than this equilibrium experiment, which is not allowed. Writing/updating the equilibrium experiment record will be aborted.", MsgBoxStyle.Exclamation, TheProgram)
                Exit Sub

            End If
        End If

        'for consistency and integrity,m must check that the assoc. diffusion experiment uses the same sample
        If EqExpToSave.DiffusionExptID > 0 Then
            Dim DiffExpt As New DiffExperimentClass
            Database_module.LoadDiffusionExperimentByID(EqExpToSave.DiffusionExptID, False, False, DiffExpt)
            If DiffExpt.SampleID <> EqExpToSave.SampleID Then
                MsgBox("You are trying to link a diffusion experiment that uses a different sample than this equilibrium experiment, which is not allowed. Writing/updating the equilibrium experiment record will be aborted.", MsgBoxStyle.Exclamation, TheProgram)
                Exit Sub

            End If
        End If
        ' As in the result save, the ID and name change only once the checks pass.
        If IsRename Then EqExpToSave.ID = 0
        EqExpToSave.ExperimentName = cmbEqExpName.Text

        'this combined test catches the condition in which a new record is being entered with the name of an existing record.
        'in this case, ID is not greater than 0, but the name of the record has bee changed to equal that of the selected, existing record.
        'only if the name of an existing recored is saved without any change should the user be asked if the record should be
        '  over-written.
        If EqExpToSave.ID > 0 Then 'this is an existing sample, and it is not being renamed
            If MsgBox("Are you sure you want to over-write the stored record for this Equilibrium Experiment?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Exit Sub
            'adding one minute is a fudge to ensure that a just-saved expertinebt gets a date that is later than that of the averaged velocity
            '   expt that is contributing to it.
            EqExpToSave.ExpDate = EqExpToSave.ExpDate.AddMinutes(1)
            Database_module.UpdateEqExptRecord(EqExpToSave)
        Else  'new sample- need to write to database first
            ' A renamed existing experiment arrives here with ID 0 and is stored as a new record.
            RepopulateID = Database_module.SaveEqExptRecord(EqExpToSave)
        End If
        'need to repopulate the list of experiments in the mainform, and select the current experiment
        FillSavedEqExpList()
        FillEqExperimentList()
        frmMain.SetEqExptListToID(RepopulateID)

        SetEqExptIsNotDirty()
        EqExpWasSaved = True

    End Sub

    Private Sub DiffExpDatePicker_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DiffExpDatePicker.ValueChanged
        ' Programmatic updates to the picker must not mark the experiment dirty or count as a
        ' user-set date.
        If blnSettingButtons Then Exit Sub
        DiffExpToSave.ExpDate = DiffExpDatePicker.Value
        ' This flag is never cleared here, so once set it stays set for the rest of the dialog.
        DiffExpDateWasSet = True
        SetDiffExptIsDirty()

    End Sub

    Private Sub EqExpDatePicker_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles EqExpDatePicker.ValueChanged
        If blnSettingButtons Then Exit Sub
        EqExpToSave.ExpDate = EqExpDatePicker.Value
        EqExpDateWasSet = True
        SetEqExptIsDirty()

    End Sub

    ''' <summary>
    ''' An ID of 0 means no link and leaves the combo unchanged.
    ''' </summary>
    Private Sub SetLinkedSDilutionToID(ByVal newID As Integer)
        If newID = 0 Then
            Exit Sub
        End If
        ' If newID is not in the list, newIndex stays 0 and the first entry is selected.
        Dim newIndex As Integer
        For I = 0 To UBound(SDilutionIDList)
            If SDilutionIDList(I) = newID Then
                newIndex = I
                Exit For
            End If
        Next
        ' This guard stops cmbLinkSDil_SelectedIndexChanged from marking the velocity experiment
        ' dirty during a programmatic selection.
        blnSettingButtons = True
        cmbLinkSDil.SelectedIndex = newIndex
        lblSDilDate.Text = FormatDateTime(SDilutionDates(newIndex), DateFormat.ShortDate)
        blnSettingButtons = False
    End Sub
    Private Sub SetLinkedDDilutionToID(ByVal newID As Integer)
        If newID = 0 Then
            Exit Sub
        End If
        Dim newIndex As Integer
        For I = 0 To UBound(DDilutionIDList)
            If DDilutionIDList(I) = newID Then
                newIndex = I
                Exit For
            End If
        Next

        blnSettingButtons = True
        cmbLinkDDil.SelectedIndex = newIndex
        lblDDilDate.Text = FormatDateTime(DDilutionDates(newIndex), DateFormat.ShortDate)
        blnSettingButtons = False
    End Sub

    Private Sub SetSDilutionToID(ByVal newID As Integer, ByVal LoadRecord As Boolean)
        If newID = 0 Then
            Exit Sub
        End If
        Dim newIndex As Integer
        For I = 0 To UBound(SDilutionIDList)
            If SDilutionIDList(I) = newID Then
                newIndex = I
                Exit For
            End If
        Next
        ' With LoadRecord True the guard stays off, so the SelectedIndexChanged handler loads the
        ' chosen dilution into the object to save.
        If Not LoadRecord Then
            blnSettingButtons = True
        End If

        cmbSDilutionName.SelectedIndex = newIndex
        lblSDilutionModifiedDate.Text = FormatDateTime(SDilutionDates(newIndex), DateFormat.ShortDate)
        ' This always clears the flag, even when a caller had set it before calling.
        blnSettingButtons = False
    End Sub
    Private Sub SetDDilutionToID(ByVal newID As Integer, ByVal LoadRecord As Boolean)
        If newID = 0 Then
            Exit Sub
        End If
        Dim newIndex As Integer
        For I = 0 To UBound(DDilutionIDList)
            If DDilutionIDList(I) = newID Then
                newIndex = I
                Exit For
            End If
        Next
        If Not LoadRecord Then
            blnSettingButtons = True
        End If

        cmbDDilutionName.SelectedIndex = newIndex
        lblDDilutionModifiedDate.Text = FormatDateTime(DDilutionDates(newIndex), DateFormat.ShortDate)
        blnSettingButtons = False
    End Sub


    Private Sub chkLinkSDilution_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkLinkSDilution.CheckedChanged
        'this is a little tricky, requiring a bit of consideration to see all the cases
        'when the sample is set to evaluate (KsState) (or kD is set)
        'then the link to a Sed Dilution should automatically be turned on (If there is a defined Sed Dilution)
        'Otherwise, the link to a sed dilution should be turned off by default.

        'if the user manually sets the link button "off", but another record is
        '  loaded for which it should be "on"
        'if kS is set to zero, then the link is turned off and disabled

        'this should not set the Sed Dilution name combo box to unknown; its value should persist
        If chkLinkSDilution.Checked Then
            lblSDilDate.Enabled = True
            cmbLinkSDil.Enabled = True
        Else
            lblSDilDate.Enabled = False
            cmbLinkSDil.Enabled = False
        End If

    End Sub

    Private Sub chkLinkDDilution_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkLinkDDilution.CheckedChanged
        'this is a little tricky, requiring a bit of consideration to see all the cases
        'when the sample is set to evaluate (KsState) (or kD is set)
        'then the link to a Sed Dilution should automatically be turned on (If there is a defined Sed Dilution)
        'Otherwise, the link to a sed dilution should be turned off by default.

        'if the user manually sets the link button "off", but another record is
        '  loaded for which it should be "on"
        'if kD is set to zero, then the link is turned off and disabled

        'this should not set the Sed Dilution name combo box to unknown; its value should persist
        If chkLinkDDilution.Checked Then
            lblDDilDate.Enabled = True
            cmbLinkDDil.Enabled = True
        Else
            lblDDilDate.Enabled = False
            cmbLinkDDil.Enabled = False
        End If

    End Sub

    Private Sub cmbLinkSDil_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbLinkSDil.SelectedIndexChanged
        If cmbLinkSDil.SelectedIndex > -1 Then
            ' The label is refreshed before the guard, so it tracks programmatic selections too.
            lblSDilDate.Text = FormatDateTime(SDilutionDates(cmbLinkSDil.SelectedIndex), DateFormat.ShortDate)
        End If
        If blnSettingButtons Then Exit Sub
        ' A sedimentation dilution link always marks the velocity experiment dirty, whichever tab
        ' is showing.
        SetVelExptIsDirty()
    End Sub

    Private Sub cmbLinkDDil_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbLinkDDil.SelectedIndexChanged
        If cmbLinkDDil.SelectedIndex > -1 Then
            lblDDilDate.Text = FormatDateTime(DDilutionDates(cmbLinkDDil.SelectedIndex), DateFormat.ShortDate)
        End If
        If blnSettingButtons Then Exit Sub
        ' A diffusion dilution link belongs to whichever experiment's tab is open. Tab 2 is
        ' velocity and tab 4 is diffusion. On any other tab, nothing is marked dirty.
        Select Case tabMain.SelectedIndex
            Case 2
                SetVelExptIsDirty()
            Case 4
                SetDiffExptIsDirty()
        End Select

    End Sub

    Private Sub cmbSDilutionName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSDilutionName.SelectedIndexChanged
        Dim box1 As ComboBox
        box1 = sender
        ' The date label and the new-record name update even for programmatic selections. Only the
        ' record load below is skipped.
        lblSDilutionModifiedDate.Text = FormatDateTime(SDilutionDates(box1.SelectedIndex), DateFormat.ShortDate)
        txtNewRecordName.Text = box1.Text
        If blnSettingButtons Then Exit Sub
        ' Loading replaces the contents of the object to save. It then matches the stored record,
        ' which is why it is marked not dirty.
        LoadDilutionByID(SDilutionIDList(box1.SelectedIndex), SDilutionToSave)
        SDilutionWasChanged = True
        SDilutionWasSaved = False
        ' The previous save flag is cleared because the object now holds a different series than
        ' the one saved.
        SetSDilutionIsNotDirty()
    End Sub

    Private Sub cmbDDilutionName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDDilutionName.SelectedIndexChanged
        Dim box1 As ComboBox
        box1 = sender
        lblDDilutionModifiedDate.Text = FormatDateTime(DDilutionDates(box1.SelectedIndex), DateFormat.ShortDate)
        txtNewRecordName.Text = box1.Text
        If blnSettingButtons Then Exit Sub
        LoadDilutionByID(DDilutionIDList(box1.SelectedIndex), DDilutionToSave)
        DDilutionWasChanged = True
        DDilutionWasSaved = False
        SetDDilutionIsNotDirty()

    End Sub

    Private Sub cmdSaveDDilution_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveDDilution.Click
        'this subroutine does not impose the check for whether at least one stock solution is specified
        Dim RepopulateID As Long
        RepopulateID = DDilutionToSave.ID

        ' An overwrite happens only for an existing record whose name is unchanged. A changed name
        ' goes to the else branch and is saved as a new record under that name.
        If DDilutionToSave.ID > 0 And cmbDDilutionName.Text = DDilutionToSave.Name Then 'this is an existing record, and it name is not changed
            If MsgBox("Are you sure you want to over-write the stored record for this Diffusion Dilution Series?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Exit Sub
            Database_module.UpdateDilutionRecord(DDilutionToSave) 'ID is > 0 so sample is replaced
            SavedDDilutionID = DDilutionToSave.ID
        Else  'new sample- need to write to database first, or existing sample but a different name
            ' The name is taken from the combo only on this path. An overwrite keeps the name
            ' already held by the object.
            DDilutionToSave.Name = cmbDDilutionName.Text
            RepopulateID = Database_module.SaveDilutionRecord(DDilutionToSave)
            SavedDDilutionID = RepopulateID
        End If

        FillSavedDDilutionList()
        SetDDilutionIsNotDirty()
        DDilutionWasSaved = True
        ' This shows today's date rather than re-reading the stored date, which assumes the save
        ' just succeeded.
        lblDDilutionModifiedDate.Text = FormatDateTime(Now, DateFormat.ShortDate)
    End Sub

    Private Sub cmdSaveSDilution_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveSDilution.Click
        'this subroutine does not impose the check for whether at least one stock solution is specified

        'If it is a new dilution series, the list must be repopulated and the 
        '  ID of the record saved in a variable
        'if it is an old dilution series that is edited, then there is no need to repopulate, because the ID remains valid.
        'however the ID still needs to be passed to the caller (mainform), and it should be the same.

        If SDilutionToSave.ID > 0 And cmbSDilutionName.Text = SDilutionToSave.Name Then 'this is an existing record, and it name is not changed
            If MsgBox("Are you sure you want to over-write the stored record for this Sedimentation Dilution Series?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Exit Sub
            Database_module.UpdateDilutionRecord(SDilutionToSave) 'ID is > 0 so sample is replaced
            ' Both paths set SavedSDilutionID, so the caller always gets the ID of the record just
            ' written. On an overwrite, that is the unchanged existing ID.
            SavedSDilutionID = SDilutionToSave.ID
        Else  'new sample- need to write to database first, or existing sample but a different name
            SDilutionToSave.Name = cmbSDilutionName.Text
            ' A renamed existing series gets a new record and ID. The original record stays in the
            ' database.
            SavedSDilutionID = Database_module.SaveDilutionRecord(SDilutionToSave)
        End If

        FillSavedSDilutionList()
        SetSDilutionIsNotDirty()
        SDilutionWasSaved = True
        lblSDilutionModifiedDate.Text = FormatDateTime(Now, DateFormat.ShortDate)
    End Sub
    Private Sub ApplySampleInfo()
        'transfers sample info from the sample to save object to the form components
        ClearLinkInfo()
        ' Held True so the resets below do not trigger dirty marking or record loads.
        blnSettingButtons = True
        chkLinkSample.Checked = False
        ' The sample record itself is never linked from here, so its link controls stay disabled.
        chkLinkSample.Enabled = False
        cmbLinkSample.Enabled = False
        chkLinkBuffer.Checked = False
        chkLinkBuffer.Enabled = False
        cmbLinkBuffer.Enabled = False
        chkLinkVelExpt.Checked = False
        chkLinkVelExpt.Enabled = False
        cmbLinkVel.Enabled = False
        chkLinkEqExpt.Checked = False
        chkLinkEqExpt.Enabled = False
        cmbLinkEq.Enabled = False
        chkLinkDiffExpt.Checked = False
        chkLinkDiffExpt.Enabled = False
        cmbLinkDiff.Enabled = False

        If SampleToSave.ID > 0 Then 'if the sample is in the db, then just load it rather than allowing the structure to be edited
            'now that the sample is already in the database, any linking is done automatically and toggles unnaecssary
            SetSampleToID(SampleToSave.ID, False)

            ' Raised again after SetSampleToID, so the dilution links set below count as
            ' programmatic. The CheckedChanged handlers still run, because they have no guard, so
            ' the dilution controls are enabled or disabled to match.
            blnSettingButtons = True
            'this is a confirmation and reselection of the sed dil ID (if defined for this sample record)
            If SampleToSave.s_DilutionSeriesID > 0 Then
                ' Checking the box enables the date label and combo through
                ' chkLinkSDilution_CheckedChanged.
                chkLinkSDilution.Checked = True
                SetLinkedSDilutionToID(SampleToSave.s_DilutionSeriesID)
            Else
                chkLinkSDilution.Checked = False
            End If
            If SampleToSave.D_DilutionSeriesID > 0 Then
                chkLinkDDilution.Checked = True
                SetLinkedDDilutionToID(SampleToSave.D_DilutionSeriesID)
            Else
                chkLinkDDilution.Checked = False
            End If

        Else 'the sample is not in the db; any dilutions must be confirmed to be new and not yet in the db
            If CurrentSample.IsDirty Then 'CurrentSample is global to dbase module; it is the tmporary sample (A) in EvaluateSample.frmmain
                ' VB's And evaluates both sides, so SDilutionToSave is read even when the state
                ' test is False. It must therefore exist at this point. The link is preset only
                ' for a series already in the database (ID > 0).
                If SampleToSave.KsState = CSample.sampKsState.sampEvaluate _
                    And SDilutionToSave.ID > 0 Then
                    chkLinkSDilution.Checked = True
                    SetLinkedSDilutionToID(SDilutionToSave.ID)
                End If
                If SampleToSave.KdState = CSample.sampKDState.sampEvaluate _
                    And DDilutionToSave.ID > 0 Then
                    chkLinkDDilution.Checked = True
                    SetLinkedDDilutionToID(DDilutionToSave.ID)
                End If

            End If


        End If

        'self-reference is important! 
        If cmbSampleName.SelectedIndex > -1 Then txtNewRecordName.Text = cmbSampleName.Text
        ' Every path through this routine ends here, so the flag is always cleared on exit.
        blnSettingButtons = False
    End Sub

End Class
