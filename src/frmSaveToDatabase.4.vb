' Handles the save, rename, re-date and delete buttons of a tabbed form where the selected tab
' picks the record kind: 0 sample, 1 buffer, 2 velocity experiment, 3 equilibrium experiment, 4
' diffusion experiment, 5 result set, and 6 and 7 the two dilution series. Each action works on
' the form-level object for that kind (BufferToSave, VelExpToSave and so on) and writes it through
' an update or save routine. It then refills this form's saved-record lists, calls the matching
' Fill routine and points frmMain's list at the record's ID. Experiment saves turn the link check
' boxes and combos into foreign-key IDs by indexing ID lists that must stay in the same order as
' the combo items, and they refuse links to experiments recorded against a different sample.
' Deletes are soft: the row's active field is set to 0 and written back, dependent rows are then
' deactivated or unlinked, and the lists and combos are reset.
Partial Public Class frmSaveToDatabase
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Gives FillList both the sample tab's name combo and the sample link combo, with SampleTable
    ''' and the parallel SampleIDList and SampleDates; the save handlers later index SampleIDList by
    ''' cmbLinkSample.SelectedIndex.
    ''' </summary>
    Public Sub FillSavedSampleList()

        FillList(cmbSampleName, cmbLinkSample, SampleTable, SampleIDList, SampleDates)

    End Sub

    ''' <summary>
    ''' Same pattern for buffers; BufferIDList is what cmbLinkBuffer.SelectedIndex is translated
    ''' through when an experiment links a buffer.
    ''' </summary>
    Public Sub FillSavedBufferList()

        FillList(cmbBufferName, cmbLinkBuffer, BufferTable, BufferIDList, BufferDates)

    End Sub

    ''' <summary>
    ''' Experiments go through FillExpList rather than FillList, with the velocity link combo and
    ''' VelExpIDList that the diffusion save indexes.
    ''' </summary>
    Public Sub FillSavedVelExpList()

        FillExpList (cmbVelExpName, cmbLinkVel, VelExptTable, VelExpIDList, VelExpDates)

    End Sub

    Public Sub FillSavedEqExpList()

        FillExpList (cmbEqExpName, cmbLinkEq, EqExptTable, EqExpIDList, EqExpDates)

    End Sub

    Public Sub FillSavedDiffExpList()

        FillExpList (cmbDiffExpName, cmbLinkDiff, DiffExpTable, DiffExpIDList, DiffExpDates)

    End Sub

    ''' <summary>
    ''' Result sets have no link combo, so a throwaway ComboBox fills that argument and the Using
    ''' block disposes it as soon as FillList returns.
    ''' </summary>
    Public Sub FillSavedResultsList()
        Using cmbtempresult As New ComboBox
            FillList(cmbResultName,cmbtempresult,ResultTable,ResultIDList,ResultDates)

        End Using

    End Sub

    ''' <summary>
    ''' Overwrites the stored buffer only when it already has an ID and the name box still shows its
    ''' stored name; any other case goes through SaveBufferRecord as a new record. Typing a new name
    ''' therefore saves a copy rather than renaming. Example: buffer ID 12 named "Tris" with the box
    ''' reading "Tris" is updated in place, but with "Tris 2" a new record is written and its
    ''' returned ID is selected.
    ''' </summary>
    Private Sub cmdSaveBuffer_Click(sender As Object, e As EventArgs) Handles cmdSaveBuffer.Click

        ' Starts as the current ID so the update branch reselects the same record; only the save
        ' branch replaces it with the newly returned ID.
        Dim NewBufferID As Long = BufferToSave.ID
        'Test to see if this exists, and ask if replacement is wanted
        If BufferToSave.ID > 0 And cmbBufferName.Text = BufferToSave.BufferName Then
            ' Answering No leaves before anything is written, refreshed or marked clean.
            If MsgBox("Are you sure you want to over-write the stored record for this buffer?", vbQuestion + vbYesNo) <> vbYes Then Exit Sub
            UpdateBufferRecord(BufferToSave)
        Else
            BufferToSave.BufferName = cmbBufferName.Text
            NewBufferID = SaveBufferRecord(BufferToSave)
        End If

        ' The lists are refreshed before frmMain is pointed at NewBufferID, so a just-created
        ' record is already in the list being searched.
        FillSavedBufferList()
        FillBufferList()
        frmMain.SetBufferListToID (NewBufferID)
        SetBufferIsNotDirty()

        BufferWasSaved = True
        ' The modified-date label is set from the local clock rather than read back from the
        ' stored record.
        lblBufferModifiedDate.Text = FormatDateTime(Now, DateFormat.ShortDate)
    End Sub

    ''' <summary>
    ''' Runs in a fixed order: require a date for new experiments, build link IDs from the check
    ''' boxes, reject links to experiments on another sample, apply a rename as a new record, warn
    ''' about unsaved linked experiments, then update or insert and refresh the lists. Any abort
    ''' before the final write leaves the stored record unchanged.
    ''' </summary>
    Private Sub cmdSaveDiff_Click(sender As Object, e As EventArgs)  Handles cmdSaveDiff.Click

        ' Only a new experiment (ID 0) whose date was never picked is stopped. OK sends the user
        ' to the date picker and ends the save; Cancel accepts the current time as the experiment
        ' date.
        If DiffExpToSave.ID = 0 And DiffExpDateWasSet = False Then
            If MsgBox("You must set an experiment date. Push Ok to set a different date, or Cancel to confirm that it was today)", vbInformation + vbOKCancel, TheProgram) =
            vbOK Then
                DiffExpDatePicker.Focus
                Exit Sub
            Else
                DiffExpDateWasSet = True
                DiffExpToSave.ExpDate = Now
            End If
        End If

        ' Keeps the existing ID for the update path; only the insert branch replaces it with the
        ' new record's ID.
        Dim NewLinkID As Long = DiffExpToSave.ID
        ' Must be computed before ExperimentName is overwritten further down, when the names would
        ' match again. Example: stored ID 40 named "run A" saved with the box reading "run A2"
        ' gives True, the ID is later cleared, and a new record is inserted while 40 stays as it
        ' was.
        Dim IsRename As Boolean = DiffExpToSave.ID > 0 And cmbDiffExpName.Text <> DiffExpToSave.ExperimentName
        ' An unchecked link, or a checked one with nothing selected, is stored as 0. A checked link
        ' takes the ID at the link combo's SelectedIndex, which relies on the ID list being in the
        ' same order as the combo items.
        If chkLinkSample.Checked And cmbLinkSample.SelectedIndex > -1 Then
            DiffExpToSave.SampleID = SampleIDList(cmbLinkSample.SelectedIndex)
        Else
            DiffExpToSave.SampleID = 0
        End If
        If chkLinkBuffer.Checked And cmbLinkBuffer.SelectedIndex > -1 Then
            DiffExpToSave.BufferID = BufferIDList(cmbLinkBuffer.SelectedIndex)
        Else
            DiffExpToSave.BufferID = 0
        End If
        If chkLinkEqExpt.Checked And cmbLinkEq.SelectedIndex > -1 Then
            DiffExpToSave.EquilibriumExptID = EqExpIDList(cmbLinkEq.SelectedIndex)
        Else
            DiffExpToSave.EquilibriumExptID = 0
        End If
        If chkLinkVelExpt.Checked And cmbLinkVel.SelectedIndex > -1 Then
            DiffExpToSave.VelocityExptID = VelExpIDList(cmbLinkVel.SelectedIndex)
        Else
            DiffExpToSave.VelocityExptID = 0
        End If

        ' Diffusion experiments link only the D dilution series; an unchecked box or no selection
        ' stores 0.
        If chkLinkDDilution.Checked And cmbLinkDDil.SelectedIndex > -1 Then DiffExpToSave.D_DilutionSeriesID = DDilutionIDList(cmbLinkDDil.SelectedIndex) Else DiffExpToSave.D_DilutionSeriesID = 0

        ' The linked experiment is loaded into its own object, so the sample comparison never
        ' touches VelExpToSave.
        Dim OtherVelExp As CVelocityExperiment

        If DiffExpToSave.VelocityExptID > 0 Then
            OtherVelExp = New cVelocityExperiment
            LoadVelocityExperimentByID (DiffExpToSave.VelocityExptID, False, False, OtherVelExp)
            ' SampleID here is whatever the link code above chose, so an unchecked sample link (0)
            ' against a velocity experiment with sample 7 also fails. Linked sample 7 against a
            ' velocity experiment on sample 9 aborts the same way.
            If OtherVelExp.SampleID <> DiffExpToSave.SampleID Then
                MsgBox("You are trying to link a velocity experiment that uses a different sample than this diffusion experiment," _
                         & " which is not allowed. Writing/updating the diffusion experiment record will be aborted.", MsgBoxStyle.Exclamation, TheProgram)
                Exit Sub
            End If
        End If

        ' Same sample-consistency rule for a linked equilibrium experiment, checked only when its
        ' ID is above 0.
        If DiffExpToSave.EquilibriumExptID > 0 Then   'with ID
            Dim OtherEqExp As New EqExperimentClass
            LoadEquilibriumExperimentByID (DiffExpToSave.EquilibriumExptID, False, False, OtherEqExp)
            If OtherEqExp.SampleID <> DiffExpToSave.SampleID Then
                MsgBox("You are trying to link an equilibrium experiment that uses a different sample than this diffusion experiment," _
                         & " which is not allowed. Writing/updating the diffusion experiment record will be aborted.", MsgBoxStyle.Exclamation, TheProgram)
                Exit Sub
            End If
        End If
        ' The ID and name change only once the checks pass, so a save they abort leaves a renamed
        ' stored experiment as it was.
        If IsRename Then DiffExpToSave.ID = 0
        DiffExpToSave.ExperimentName = cmbDiffExpName.Text

        ' Warns about an unsaved linked velocity experiment only when it is the very one being
        ' linked. It switches to the velocity tab but does not stop the save, which still goes
        ' ahead with the stored version's ID.
        If chkLinkVelExpt.Checked And VelExpToSave.IsDirty And VelExpToSave.ID = DiffExpToSave.VelocityExptID Then
            MsgBox("The velocity experiment you are linking to has changes that were not saved to the database. You should probably save those before saving your diffusion experiment.", MsgBoxStyle.Information, TheProgram)
            tabMain.SelectedIndex = 2
        End If

        ' Same advisory check for the equilibrium experiment being edited on tab 3; the save still
        ' proceeds.
        If chkLinkEqExpt.Checked And EqExpToSave.IsDirty And EqExpToSave.ID = DiffExpToSave.EquilibriumExptID Then
            MsgBox("The equilibrium experiment you are linking to has changes that were not saved to the database. You should probably save those before saving your diffusion experiment.", MsgBoxStyle.Information, TheProgram)
            tabMain.SelectedIndex = 3
        End If

        ' A renamed experiment arrives here with ID 0 and goes to the insert branch without the
        ' overwrite prompt.
        If DiffExpToSave.ID > 0 Then
            If MsgBox("Are you sure you want to over-write the stored record for this Diffusion Experiment?", vbQuestion + vbYesNo) <> vbYes Then Exit Sub
            ' Each overwrite moves the stored experiment date one minute later, so three
            ' overwrites shift it by three minutes.
            DiffExpToSave.ExpDate = DiffExpToSave.ExpDate.AddMinutes(1) 'This tweak forces database to update the date modified
            UpdateDiffExptRecord (DiffExpToSave)
        Else
            ' SaveDiffExptRecord returns the new record's ID, which is selected in frmMain after
            ' the lists are refilled.
            NewLinkID = SaveDiffExptRecord(DiffExpToSave)
        End If

        ' The saved list is rebuilt first, so the link combos and DiffExpIDList include the new or
        ' renamed experiment.
        FillSavedDiffExpList
        FillDiffExperimentList()
        frmMain.SetDiffExptListToID(NewLinkID)
        SetDiffExptIsNotDirty()
        ' Marks that a diffusion save happened; the dirty flag is cleared only on this successful
        ' path.
        DiffExpWasSaved = True

    End Sub

    ''' <summary>
    ''' Mirrors the diffusion save with the roles swapped: it links a sample, buffer, equilibrium
    ''' and diffusion experiment plus both dilution series. It checks that the linked equilibrium
    ''' and diffusion experiments use the same sample, turns a rename into a new record and then
    ''' updates or inserts.
    ''' </summary>
    Private Sub cmdSaveVel_Click(sender As Object, e As EventArgs)  Handles cmdSaveVel.Click

        If VelExpToSave.ID = 0 And VelExpDateWasSet = False Then
            If MsgBox("You must set an experiment date. Push Ok to set a different date, or Cancel to confirm that it was today)", vbInformation + vbOKCancel, TheProgram) =
            vbOK Then
                VelExpDatePicker.Focus
                Exit Sub
            Else
                VelExpDateWasSet = True
                VelExpToSave.ExpDate = Now
            End If
        End If

        ' Stays the current ID unless the insert branch returns a new one.
        Dim NewLinkID As Long = VelExpToSave.ID
        ' Taken before VelExpToSave.ExperimentName is overwritten, so it compares against the
        ' stored name.
        Dim IsRename As Boolean = VelExpToSave.ID > 0 And cmbVelExpName.Text <> VelExpToSave.ExperimentName
        If chkLinkSample.Checked And cmbLinkSample.SelectedIndex > -1 Then
            VelExpToSave.SampleID = SampleIDList(cmbLinkSample.SelectedIndex)
        Else
            VelExpToSave.SampleID = 0
        End If
        If chkLinkBuffer.Checked And cmbLinkBuffer.SelectedIndex > -1 Then
            VelExpToSave.BufferID = BufferIDList(cmbLinkBuffer.SelectedIndex)
        Else
            VelExpToSave.BufferID = 0
        End If
        If chkLinkEqExpt.Checked And cmbLinkEq.SelectedIndex > -1 Then
            VelExpToSave.EquilibriumExptID = EqExpIDList(cmbLinkEq.SelectedIndex)
        Else
            VelExpToSave.EquilibriumExptID = 0
        End If
        If chkLinkDiffExpt.Checked And cmbLinkDiff.SelectedIndex > -1 Then
            VelExpToSave.DiffusionExptID = DiffExpIDList(cmbLinkDiff.SelectedIndex)
        Else
            VelExpToSave.DiffusionExptID = 0
        End If

        ' Velocity experiments carry both an s and a D dilution series link; each falls back to 0
        ' when unchecked or unselected.
        If chkLinkSDilution.Checked And cmbLinkSDil.SelectedIndex > -1 Then VelExpToSave.s_DilutionSeriesID = SDilutionIDList(cmbLinkSDil.SelectedIndex) Else VelExpToSave.s_DilutionSeriesID = 0
        If chkLinkDDilution.Checked And cmbLinkDDil.SelectedIndex > -1 Then VelExpToSave.D_DilutionSeriesID = DDilutionIDList(cmbLinkDDil.SelectedIndex) Else VelExpToSave.D_DilutionSeriesID = 0

        ' Loads the linked equilibrium experiment separately and aborts if its SampleID differs
        ' from the one chosen above, including 0 when no sample is linked.
        If VelExpToSave.EquilibriumExptID > 0  Then   'with ID
            Dim OtherEqExp As New EqExperimentClass
            LoadEquilibriumExperimentByID(VelExpToSave.EquilibriumExptID, False, False, OtherEqExp)
            If OtherEqExp.SampleID <> VelExpToSave.SampleID Then
                MsgBox("You are trying to link an equilibrium experiment that uses a different sample than this velocity experiment," _
                         & " which is not allowed. Writing/updating the velocity experiment record will be aborted.", MsgBoxStyle.Exclamation, TheProgram)
                Exit Sub
            End If
        End If

        ' Same check against the linked diffusion experiment; either failure leaves the stored
        ' velocity record unchanged.
        If VelExpToSave.DiffusionExptID > 0  Then   'with ID
            Dim OtherDiffExp As New DiffExperimentClass
            LoadDiffusionExperimentByID(VelExpToSave.DiffusionExptID, False, False, OtherDiffExp)
            If OtherDiffExp.SampleID <> VelExpToSave.SampleID Then
                MsgBox("You are trying to link a diffusion experiment that uses a different sample than this velocity experiment," _
                         & " which is not allowed. Writing/updating the velocity experiment record will be aborted.", MsgBoxStyle.Exclamation, TheProgram)
                Exit Sub
            End If
        End If
        ' Cleared only after both checks pass, so an aborted save leaves the ID of the renamed
        ' experiment intact.
        If IsRename Then VelExpToSave.ID = 0
        VelExpToSave.ExperimentName = cmbVelExpName.Text

        ' Advisory only: switches to the equilibrium tab when the linked experiment has unsaved
        ' edits, but the save continues.
        If chkLinkEqExpt.Checked And EqExpToSave.IsDirty And EqExpToSave.ID = VelExpToSave.EquilibriumExptID Then
            MsgBox("The equilibrium experiment you are linking to has changes that were not saved to the database. You should probably save those before saving your velocity experiment.", MsgBoxStyle.Information, TheProgram)
            tabMain.SelectedIndex = 3
        End If
        If chkLinkDiffExpt.Checked And DiffExpToSave.IsDirty And DiffExpToSave.ID = VelExpToSave.DiffusionExptID Then
            MsgBox("The diffusion experiment you are linking to has changes that were not saved to the database. You should probably save those before saving your velocity experiment.", MsgBoxStyle.Information, TheProgram)
            tabMain.SelectedIndex = 4
        End If

        ' Existing records need confirmation; a No here leaves the new link IDs and name on
        ' VelExpToSave but writes nothing.
        If VelExpToSave.ID > 0 Then
            If MsgBox("Are you sure you want to over-write the stored record for this Velocity Experiment?", vbQuestion + vbYesNo) <> vbYes Then Exit Sub
            ' Every confirmed overwrite adds another minute to the stored experiment date.
            VelExpToSave.ExpDate = VelExpToSave.ExpDate.AddMinutes(1) 'This tweak forces database to update the date modified
            UpdateVelExptRecord (VelExpToSave)
        Else
            NewLinkID = SaveVelExptRecord(VelExpToSave)
        End If

        FillSavedVelExpList
        FillVelExperimentList()
        frmMain.SetVelExptListToID(NewLinkID)
        SetVelExptIsNotDirty()
        VelExpWasSaved = True

    End Sub

    ''' <summary>
    ''' Picking a date marks the velocity experiment dirty and sets VelExpDateWasSet, which
    ''' satisfies the date check in cmdSaveVel.
    ''' </summary>
    Private Sub VelExpDatePicker_ValueChanged(sender As Object, e As EventArgs)  Handles VelExpDatePicker.ValueChanged

        ' Value changes made while blnSettingButtons is set, meaning the form is loading values
        ' itself, do not count as user edits.
        If blnSettingButtons Then Exit Sub
        VelExpToSave.ExpDate = VelExpDatePicker.Value
        VelExpDateWasSet = True
        SetVelExptIsDirty()

    End Sub

    ''' <summary>
    ''' Renames the current record of the selected tab in place: the existing ID is updated through
    ''' the Update routine, unlike the save buttons, where a changed name inserts a copy.
    ''' </summary>
    Private Sub cmdRename_Click(sender As Object, e As EventArgs) Handles cmdRename.Click
        Select Case tabMain.SelectedIndex

            Case 0
                SampleToSave.SampleName = txtNewRecordName.Text
                UpdateSampleRecord(SampleToSave)
                ' Both list sets are refilled before reselecting by ID, so the combos show the new
                ' name for the same record.
                FillSampleList()
                FillSavedSampleList()
                SetSampleToID(SampleToSave.ID, False)
                frmMain.SetSampleListToID(SampleToSave.ID)

            Case 1
                BufferToSave.BufferName = txtNewRecordName.Text
                UpdateBufferRecord(BufferToSave)
                FillBufferList()
                FillSavedBufferList()
                SetBufferToID(BufferToSave.ID, False)
                frmMain.SetBufferListToID(BufferToSave.ID)

            Case 2
                VelExpToSave.ExperimentName = txtNewRecordName.Text
                UpdateVelExptRecord(VelExpToSave)
                FillVelExperimentList()
                FillSavedVelExpList()
                SetVelExptToID(VelExpToSave.ID, False)
                frmMain.SetVelExptListToID(VelExpToSave.ID)

            Case 3
                EqExpToSave.ExperimentName = txtNewRecordName.Text
                UpdateEqExptRecord(EqExpToSave)
                FillEqExperimentList()
                FillSavedEqExpList()
                SetEqExptToID(EqExpToSave.ID, False)
                frmMain.SetEqExptListToID(EqExpToSave.ID)

            Case 4
                DiffExpToSave.ExperimentName = txtNewRecordName.Text
                UpdateDiffExptRecord(DiffExpToSave)
                FillDiffExperimentList()
                FillSavedDiffExpList()
                SetDiffExptToID(DiffExpToSave.ID, False)
                frmMain.SetDiffExptListToID(DiffExpToSave.ID)

            Case 5
                ResultToSave.ResultsName = txtNewRecordName.Text
                UpdateResultRecord(ResultToSave)
                FillResultList()
                FillSavedResultsList()
                SetResultsToID(ResultToSave.ID, False)
                frmMain.SetResultListToID(ResultToSave.ID)

            ' Dilution series are shown only on this form, so the two series tabs refresh their
            ' own list and skip frmMain.
            Case 6
                SDilutionToSave.Name = txtNewRecordName.Text
                UpdateDilutionRecord(SDilutionToSave)
                FillSavedSDilutionList()
                SetSDilutionToID(SDilutionToSave.ID, False)


            Case 7
                DDilutionToSave.Name = txtNewRecordName.Text
                UpdateDilutionRecord(DDilutionToSave)
                FillSavedDDilutionList()
                SetDDilutionToID(DDilutionToSave.ID, False)

        End Select

    End Sub

    ''' <summary>
    ''' Only the three experiment tabs have a date to change; on any other tab the button does
    ''' nothing.
    ''' </summary>
    Private Sub cmdChangeDate_Click(sender As Object, e As EventArgs) Handles cmdChangeDate.Click
        Select Case tabMain.SelectedIndex

            Case 2
                ' The picker value is written as-is, without the one-minute shift the save
                ' handlers add.
                VelExpToSave.ExpDate = RevisedDatePicker.Value
                UpdateVelExptRecord(VelExpToSave)
                FillVelExperimentList()
                FillSavedVelExpList()
                SetVelExptToID(VelExpToSave.ID, False)
                frmMain.SetVelExptListToID(VelExpToSave.ID)

            Case 3
                EqExpToSave.ExpDate = RevisedDatePicker.Value
                UpdateEqExptRecord(EqExpToSave)
                FillEqExperimentList()
                FillSavedEqExpList()
                SetEqExptToID(EqExpToSave.ID, False)
                frmMain.SetEqExptListToID(EqExpToSave.ID)

            Case 4
                DiffExpToSave.ExpDate = RevisedDatePicker.Value
                UpdateDiffExptRecord(DiffExpToSave)
                FillDiffExperimentList()
                FillSavedDiffExpList()
                SetDiffExptToID(DiffExpToSave.ID, False)
                frmMain.SetDiffExptListToID(DiffExpToSave.ID)

        End Select
    End Sub

    ''' <summary>
    ''' Works in three passes over the selected tab: find and deactivate the record, then deactivate
    ''' or unlink dependent rows, then reset the combos on both forms.
    ''' </summary>
    Private Sub cmdDelete_Click(sender As Object, e As EventArgs) Handles cmdDelete.Click
        Dim dt As DataTable
        Dim recId As Long
        Dim expType As String = ""


        ' vbDefaultButton2 makes No the default, so pressing Enter does not delete.
        If MsgBox("Are you sure you wish to permanently remove this record?", vbQuestion + vbYesNo +
            vbCritical + vbDefaultButton2, TheProgram) = vbNo Then Exit Sub
        ' Picks the in-memory table, the current record's ID and the name passed to
        ' WriteTableUpdates; both dilution tabs share DilutionSeriesTable.
        Select Case tabMain.SelectedIndex

            Case 0 'sample record
                dt = SampleTable
                recId = SampleToSave.ID
                expType = "Samples"


            Case 1 'Buffer Record
                dt = BufferTable
                recId = BufferToSave.ID
                expType = "Buffers"


            Case 2 'velocity experiment
                dt = VelExptTable
                recId = VelExpToSave.ID
                expType = "VelocExperiment"


            Case 3 'equilibrium experiment
                dt = EqExptTable
                recId = EqExpToSave.ID
                expType = "EquilExperiment"


            Case 4 'diffusion experiment
                dt = DiffExpTable
                recId = DiffExpToSave.ID
                expType = "DiffExperiment"


            Case 5 'Result Set
                dt = ResultTable
                recId = ResultToSave.ID
                expType = "Results"


            Case 6  'SDilution
                dt = DilutionSeriesTable
                recId = SDilutionToSave.ID
                expType = "DilutionSeries"


            Case 7 'DDilution
                dt = DilutionSeriesTable
                recId = DDilutionToSave.ID
                expType = "DilutionSeries"

        End Select


        ' Rows.Find looks up by the table's primary key; an ID not in the table ends the delete
        ' silently, with nothing changed.
        Dim dr As DataRow = dt.Rows.Find(recId)
        If dr Is Nothing Then Exit Sub
        Dim rownum As Integer = dt.Rows.IndexOf(dr)

        'set record to inactive and remove from datatable
        '*************************************************************
        dt.Rows.Item(rownum).Item("active") = 0
        Dim bln As Boolean = WriteTableUpdates(dt, expType)
        ' If the main write reports failure, dependent records and the UI are left alone.
        If bln = False Then Exit Sub

        Select Case tabMain.SelectedIndex

            Case 0 'SampleTable - need to remove associated peptide composition info
                '******************************************
                Dim dre() As DataRow = PeptideCompositionTable.Select("SampleId = " + recId.ToString(), "AminoID ASC")
                ' UBound of an empty result is -1, so the write is skipped when nothing matches.
                If UBound(dre) > -1 Then
                    Dim temprow As DataRow = PeptideCompositionTable.NewRow
                    For Each temprow In dre
                        temprow("active") = 0
                    Next
                    Dim bln1 As Boolean = WriteTableUpdates(PeptideCompositionTable, "PeptideComposition")
                End If
                Dim lcRows As DataRow() = ConjugateCompositionTable.Select("SampleId = " + recId.ToString(), "ConjugateID ASC")
                If UBound(lcRows) > -1 Then
                    Dim lcRow As DataRow = ConjugateCompositionTable.NewRow
                    For Each lcRow In lcRows
                        lcRow("active") = 0
                    Next
                    Dim bln1 As Boolean = WriteTableUpdates(ConjugateCompositionTable, "ConjugateComposition")
                End If

            ' Buffer compositions are handled like the sample's dependent rows, matched by
            ' BufferId.
            Case 1 'BufferTable - need to remove associated buffer composition records
                '**********************************************************
                Dim dre() As DataRow = BufferCompositionTable.Select("BufferId = " + recId.ToString(), "SoluteID ASC")
                If UBound(dre) > -1 Then
                    Dim temprow As DataRow = BufferCompositionTable.NewRow
                    For Each temprow In dre
                        temprow("active") = 0
                    Next
                    Dim bln1 As Boolean = WriteTableUpdates(BufferCompositionTable, "BufferComposition")
                End If

            ' Experiments that pointed at the deleted one are kept; only their link column is set
            ' to DBNull rather than 0.
            Case 2 'VelocExperiment - need to unlink from linked tables
                '**********************************************************************
                Dim dre() As DataRow = EqExptTable.Select("Veloc_expt_id = " + recId.ToString(), "ID ASC")
                If UBound(dre) > -1 Then
                    Dim temprow As DataRow = EqExptTable.NewRow
                    For Each temprow In dre
                        temprow.Item("Veloc_expt_id") = DBNull.Value
                    Next
                    Dim bln1 As Boolean = WriteTableUpdates(EqExptTable, "EquilExperiment")
                End If
                dre = DiffExpTable.Select("Veloc_expt_id = " + recId.ToString(), "ID ASC")
                If UBound(dre) > -1 Then
                    Dim temprow As DataRow = EqExptTable.NewRow
                    For Each temprow In dre
                        temprow.Item("Veloc_expt_id") = DBNull.Value
                    Next
                    Dim bln1 As Boolean = WriteTableUpdates(DiffExpTable, "DiffExperiment")
                End If

            ' Deleting an equilibrium experiment clears Equil_expt_id on linked velocity and
            ' diffusion experiments.
            Case 3 'EquilExperiment - need to unlink from linked tables
                '**********************************************************************
                Dim dre() As DataRow = VelExptTable.Select("Equil_expt_id = " + recId.ToString(), "ID ASC")
                If UBound(dre) > -1 Then
                    Dim temprow As DataRow = EqExptTable.NewRow
                    For Each temprow In dre
                        temprow.Item("Equil_expt_id") = DBNull.Value
                    Next
                    Dim bln1 As Boolean = WriteTableUpdates(VelExptTable, "VelocExperiment")
                End If
                dre = DiffExpTable.Select("Equil_expt_id = " + recId.ToString(), "ID ASC")
                If UBound(dre) > -1 Then
                    Dim temprow As DataRow = EqExptTable.NewRow
                    For Each temprow In dre
                        temprow.Item("Equil_expt_id") = DBNull.Value
                    Next
                    Dim bln1 As Boolean = WriteTableUpdates(DiffExpTable, "DiffExperiment")
                End If

            ' Deleting a diffusion experiment clears Diff_expt_id on linked velocity and
            ' equilibrium experiments.
            Case 4 'DiffExperiment - need to unlink from linked tables
                '**********************************************************************************
                Dim dre() As DataRow = VelExptTable.Select("Diff_expt_id = " + recId.ToString(), "ID ASC")
                If UBound(dre) > -1 Then
                    Dim temprow As DataRow = EqExptTable.NewRow
                    For Each temprow In dre
                        temprow.Item("Diff_expt_id") = DBNull.Value
                    Next
                    Dim bln1 As Boolean = WriteTableUpdates(VelExptTable, "VelocExperiment")
                End If
                dre = EqExptTable.Select("Diff_expt_id = " + recId.ToString(), "ID ASC")
                If UBound(dre) > -1 Then
                    Dim temprow As DataRow = EqExptTable.NewRow
                    For Each temprow In dre
                        temprow.Item("Diff_expt_id") = DBNull.Value
                    Next
                    Dim bln1 As Boolean = WriteTableUpdates(EqExptTable, "EquilExperiment")
                End If

            ' Result sets have no dependent rows to touch.
            Case 5 'ResultSet'
                '***************************
            Case 6, 7 'series cases: dilution value records need to be removed.
                Dim dre() As DataRow = DilutionValuesTable.Select("SeriesId = " + recId.ToString(), "Concentration ASC")

                If UBound(dre) > -1 Then
                    Dim temprow As DataRow = DilutionValuesTable.NewRow
                    For Each temprow In dre
                        temprow("active") = 0
                    Next
                    Dim bln1 As Boolean = WriteTableUpdates(DilutionValuesTable, "DilutionValues")
                End If
        End Select

        ' The lists are refilled before the combos are cleared, so the deleted record no longer
        ' appears and nothing stays selected.
        Select Case tabMain.SelectedIndex

            Case 0 'After removing sample and associated peptide composition records, reset button/comboboxes to make row disappear

                FillSampleList()
                FillSavedSampleList()
                cmbSampleName.SelectedIndex = -1
                cmbSampleName.Text = ""
                frmMain.cmbSampleName.SelectedIndex = -1
                frmMain.cmbSampleName.Text = ""


            Case 1 'After removing buffer and associated buffer composition records, reset comboboxes

                FillBufferList()
                FillSavedBufferList()
                cmbBufferName.SelectedIndex = -1
                ' The buffer name box is reset to "New Buffer" rather than left blank.
                cmbBufferName.Text = "New Buffer"

                frmMain.cmbBufferName.SelectedIndex = -1
                frmMain.cmbBufferName.Text = ""

            Case 2 'Afterremoving velocity experiment records - all we really need to do is clean out button contents
                FillVelExperimentList()
                FillSavedVelExpList()
                cmbVelExpName.SelectedIndex = -1
                cmbVelExpName.Text = ""

                frmMain.cmbVelExpName.SelectedIndex = -1
                frmMain.cmbVelExpName.Text = ""
                ' The link check boxes are cleared so the next save on another tab does not carry
                ' links taken from the deleted record.
                chkLinkSample.Checked = False
                chkLinkBuffer.Checked = False
                chkLinkEqExpt.Checked = False
                chkLinkDiffExpt.Checked = False

            Case 3 'After removing equilibrium experiment record - all we really need to do is clean out button contents
                FillEqExperimentList()
                FillSavedEqExpList()
                cmbEqExpName.SelectedIndex = -1
                cmbEqExpName.Text = ""

                frmMain.cmbEquilExpName.SelectedIndex = -1
                frmMain.cmbEquilExpName.Text = ""
                chkLinkSample.Checked = False
                chkLinkBuffer.Checked = False
                chkLinkVelExpt.Checked = False
                chkLinkDiffExpt.Checked = False
            Case 4
                FillDiffExperimentList()
                FillSavedDiffExpList()
                cmbDiffExpName.SelectedIndex = -1
                cmbDiffExpName.Text = ""
                frmMain.cmbDiffExpName.SelectedIndex = -1
                frmMain.cmbDiffExpName.Text = ""
                chkLinkSample.Checked = False
                chkLinkBuffer.Checked = False
                chkLinkEqExpt.Checked = False
                chkLinkVelExpt.Checked = False
            Case 5 'ResultSet'
                FillResultList()
                FillSavedResultsList()
                cmbResultName.SelectedIndex = -1
                cmbResultName.Text = ""
                frmMain.cmbResultName.SelectedIndex = -1
                frmMain.cmbResultName.Text = ""
                chkLinkSample.Checked = False
                chkLinkBuffer.Checked = False
                chkLinkEqExpt.Checked = False
                chkLinkVelExpt.Checked = False
                chkLinkDiffExpt.Checked = False
            ' Dilution deletes reset only this form's series combo and the sample link.
            Case 6 'SDilution'
                FillSavedSDilutionList()
                cmbSDilutionName.SelectedIndex = -1
                cmbSDilutionName.Text = ""
                chkLinkSample.Checked = False

            Case 7 'DDilution'
                FillSavedDDilutionList()
                cmbDDilutionName.SelectedIndex = -1
                cmbDDilutionName.Text = ""
                chkLinkSample.Checked = False

        End Select
        ' Cleared on every path that reaches the end, so a later rename cannot reuse the old text.
        txtNewRecordName.Text = ""

    End Sub

End Class
