Imports System.Data.SQLite
Partial Public Class frmSaveToDatabase
    Inherits System.Windows.Forms.Form


    'note for saving experiments: the state (and the date for equib. experiment) should
    'always be set to the highest, most complete state, regardless of what the original
    'experiment is set to
    'e.g. when PI experiment is saved, original state for linked velocity experiment 
    'is raw, limit or best but is set to PI)

    'The PI state should never be saved to the database, use 'Best' to indicate 
    'this state

    Public Sub ClearLinkInfo()
        'clears out all the link check boxes and combo-boxes

        blnSettingButtons = True

        chkLinkSample.Checked = False
        chkLinkSample.Enabled = True

        chkLinkBuffer.Checked = False
        chkLinkBuffer.Enabled = True

        chkLinkVelExpt.Checked = False
        chkLinkVelExpt.Enabled = True

        chkLinkEqExpt.Checked = False
        chkLinkEqExpt.Enabled = True

        chkLinkDiffExpt.Checked = False
        chkLinkDiffExpt.Enabled = True

        chkLinkSDilution.Checked = False
        chkLinkSDilution.Enabled = True

        chkLinkDDilution.Checked = False
        chkLinkDDilution.Enabled = True

        cmdClose.Focus()

        ' With blnSettingButtons raised, the SelectedIndexChanged handlers fired by these resets
        ' skip the dirty marking, so clearing the links never puts a "*" on a tab. Their date
        ' labels are only written when the index is above -1, so they are cleared separately
        ' below.
        cmbLinkSample.SelectedIndex = -1
        cmbLinkBuffer.SelectedIndex = -1
        cmbLinkEq.SelectedIndex = -1
        cmbLinkVel.SelectedIndex = -1
        cmbLinkDiff.SelectedIndex = -1
        cmbLinkSDil.SelectedIndex = -1
        cmbLinkDDil.SelectedIndex = -1

        ' The flag is lowered before the callers continue, so each Apply routine that needs quiet
        ' control changes has to raise it again itself.
        blnSettingButtons = False

        lblSampleDate.Text = ""
        lblBufferDate.Text = ""
        lblVelDate.Text = ""
        lblEqDate.Text = ""
        lblDiffDate.Text = ""
        lblSDilDate.Text = ""
        lblDDilDate.Text = ""

        txtNewRecordName.Text = ""

    End Sub
    Public Sub ApplyVelExptInfo()
        'applies info from already-loaded record

        ClearLinkInfo()
        ' A record never links to itself, so its own link checkbox and combo stay disabled while
        ' this tab is shown.
        chkLinkVelExpt.Checked = False
        chkLinkVelExpt.Enabled = False
        cmbLinkVel.Enabled = False

        ' An ID above 0 means the record came from the database. Zero means it exists only in
        ' memory, and the links are then taken from the current unsaved data instead.
        If VelExpToSave.ID > 0 Then
            'if velocity experiment record was loaded from the database, then its ID and
            'its name will be displayed in the combo boxes
            'based on the stored value for each link, select the appropriate option 
            'for the checkbox and the appropriate record in the combo box

            SetVelExptToID(VelExpToSave.ID, False)
            VelExpDateWasSet = True

            ' Raised only in the stored-record branch. Loading a stored record's links is not an
            ' edit, so the checkbox and combo changes below must not reach the handlers as user
            ' changes.
            blnSettingButtons = True 'temporarily prevents setting "is dirty" flags

            'if an ID is stored in the database for the record, then the value 
            'linked should be true; if an appropriate record is visible in the associated combo box, 
            'then the link should be selected in the combo box

            If VelExpToSave.SampleID > 0 Then
                chkLinkSample.Checked = True
                SetLinkedSampleToID(VelExpToSave.SampleID)
            Else
                chkLinkSample.Checked = False
            End If

            If VelExpToSave.BufferID > 0 Then
                chkLinkBuffer.Checked = True
                SetLinkedBufferToID(VelExpToSave.BufferID)
            Else
                chkLinkBuffer.Checked = False
            End If

            If VelExpToSave.EquilibriumExptID > 0 Then
                chkLinkEqExpt.Checked = True
                SetLinkedEqExptToID(VelExpToSave.EquilibriumExptID)
            Else
                chkLinkVelExpt.Checked = False
            End If

            If VelExpToSave.DiffusionExptID > 0 Then
                chkLinkDiffExpt.Checked = True
                SetLinkedDiffExptToID(VelExpToSave.DiffusionExptID)
            Else
                chkLinkDiffExpt.Checked = False
            End If

            ' There is no Else here because ClearLinkInfo has already unchecked the dilution
            ' links, so an ID of 0 leaves them off.
            If VelExpToSave.s_DilutionSeriesID > 0 Then
                chkLinkSDilution.Checked = True
                SetLinkedSDilutionToID(VelExpToSave.s_DilutionSeriesID)
            End If

            If VelExpToSave.D_DilutionSeriesID > 0 Then
                chkLinkDDilution.Checked = True
                SetLinkedDDilutionToID(VelExpToSave.D_DilutionSeriesID)
            End If


        Else
            'record has not been saved to the database. In this case, links can 
            'be set based on whether a current record has an appropriate ID 
            'set and whether its selected in its permanent combo box
            If CurrentVelExp.IsDirty Then
                'set each link to a permanent record only if a record has been
                'selected by the user and only if the associated experiment data
                'record hasn't been saved to the database

                'note: changing the link here only affects the link in memory,
                'not the link for the permanent record

                'filter for links only if set in tempVelExpt record
                If VelExpToSave.BufferID > 0 Then
                    ' This branch does not raise blnSettingButtons, so any change events from
                    ' these control updates reach the handlers with the flag still lowered. Both
                    ' the main record combo (SetBufferToID) and the link combo are pointed at the
                    ' same ID.
                    chkLinkBuffer.Checked = True
                    SetBufferToID(VelExpToSave.BufferID, False)
                    SetLinkedBufferToID(VelExpToSave.BufferID)
                End If

                If VelExpToSave.SampleID > 0 Then
                    chkLinkSample.Checked = True
                    SetSampleToID(VelExpToSave.SampleID, False)
                    SetLinkedSampleToID(VelExpToSave.SampleID)
                End If


                'equilibrium experiment link only applies if associated form is 
                'open and data record in form has been set (i.e. valid ID)

                '*** use the Dirty flag as a way to indicate that the set record still resides in the frmMain comboboxes and is not automatically
                '*** created by the set+save subs
                If VelExpToSave.EquilibriumExptID > 0 And SampleToSave.MWState = CSample.sampMWState.sampSedEq And EqExpToSave.EquilibriumDataState <> EqExperimentClass.expEquilDataState.expUnknown And EqExpToSave.SampleID = SampleToSave.ID Then  'MODIFIED: 5/13/13: previously, not checked if equib. links to correct sample
                    ' The equilibrium link is applied only when several things hold. The sample's
                    ' MW state must be sedimentation equilibrium, the equilibrium data set must
                    ' not be empty, and that experiment must belong to the sample being saved.
                    ' Otherwise an experiment on a different sample could be linked.
                    chkLinkEqExpt.Checked = True
                    Call SetEqExptToID(VelExpToSave.EquilibriumExptID, False)
                    SetLinkedEqExptToID(VelExpToSave.EquilibriumExptID)
                End If

                ' This is the same rule for diffusion, which applies only under the s/D MW state
                ' and only to a diffusion experiment on the same sample.
                If VelExpToSave.DiffusionExptID > 0 And SampleToSave.MWState = CSample.sampMWState.sampSoverD And DiffExpToSave.D20wState <> DiffExperimentClass.expD20wState.expUnknown And DiffExpToSave.SampleID = SampleToSave.ID Then 'not originally check sample ID here; added 5/13/13
                    chkLinkDiffExpt.Checked = True
                    Call SetDiffExptToID(VelExpToSave.DiffusionExptID, False)
                    SetLinkedDiffExptToID(VelExpToSave.DiffusionExptID)
                End If

                If VelExpToSave.s_DilutionSeriesID > 0 Then
                    chkLinkSDilution.Checked = True
                    SetSDilutionToID(VelExpToSave.s_DilutionSeriesID, False)
                    SetLinkedSDilutionToID(VelExpToSave.s_DilutionSeriesID)
                End If

                If VelExpToSave.D_DilutionSeriesID > 0 Then
                    chkLinkDDilution.Checked = True
                    SetDDilutionToID(VelExpToSave.D_DilutionSeriesID, False)
                    SetLinkedDDilutionToID(VelExpToSave.D_DilutionSeriesID)
                End If
            End If
        End If

        blnSettingButtons = False

        ' This copies the selected name as the default new-record name. An index of -1 leaves the
        ' box blank, as ClearLinkInfo set it.
        If cmbVelExpName.SelectedIndex > -1 Then txtNewRecordName.Text = cmbVelExpName.Text

    End Sub
    Public Sub ApplyEqExptInfo()
        'applies info from already-loaded record

        ClearLinkInfo()
        ' Equilibrium records carry no dilution-series links, so those controls are disabled along
        ' with the self link.
        chkLinkEqExpt.Checked = False
        chkLinkEqExpt.Enabled = False
        cmbLinkEq.Enabled = False

        chkLinkSDilution.Checked = False
        chkLinkSDilution.Enabled = False
        cmbLinkSDil.Enabled = False

        chkLinkDDilution.Checked = False
        chkLinkDDilution.Enabled = False
        cmbLinkDDil.Enabled = False


        If EqExpToSave.ID > 0 Then
            'if Eq experiment record was loaded from the database, then its ID and
            'its name will be displayed in the combo boxes
            'based on the stored value for each link, select the appropriate option 
            'for the checkbox and the appropriate record in the combo box
            SetEqExptToID(EqExpToSave.ID, False)

            blnSettingButtons = True 'temporarily prevents setting "is dirty" flags

            If EqExpToSave.SampleID > 0 Then
                chkLinkSample.Checked = True
                SetLinkedSampleToID(EqExpToSave.SampleID)
            Else
                chkLinkSample.Checked = False
            End If

            If EqExpToSave.BufferID > 0 Then
                chkLinkBuffer.Checked = True
                SetLinkedBufferToID(EqExpToSave.BufferID)
            Else
                chkLinkBuffer.Checked = False
            End If

            If EqExpToSave.VelocityExptID > 0 Then
                chkLinkVelExpt.Checked = True
                SetLinkedVelExptToID(EqExpToSave.VelocityExptID)
            Else
                chkLinkVelExpt.Checked = False
            End If

            If EqExpToSave.DiffusionExptID > 0 Then
                chkLinkDiffExpt.Checked = True
                SetLinkedDiffExptToID(EqExpToSave.DiffusionExptID)
            Else
                chkLinkDiffExpt.Checked = False
            End If

        Else
            'record has not been saved to the database. In this case, links can 
            'be set based on whether a current record has an appropriate ID 
            'set and whether its selected in its permanent combo box
            If CurrentEqExp.IsDirty Then

                'note: changing the link here only affects the link in memory,
                'not the link for the permanent record
                If EqExpToSave.BufferID > 0 Then
                    chkLinkBuffer.Checked = True
                    SetBufferToID(EqExpToSave.BufferID, False)
                    SetLinkedBufferToID(EqExpToSave.BufferID)
                End If

                If EqExpToSave.SampleID > 0 Then
                    chkLinkSample.Checked = True
                    SetSampleToID(EqExpToSave.SampleID, False)
                    SetLinkedSampleToID(EqExpToSave.SampleID)
                End If

                If EqExpToSave.DiffusionExptID > 0 And SampleToSave.MWState = CSample.sampMWState.sampSedEq And DiffExpToSave.D20wState <> DiffExperimentClass.expD20wState.expUnknown And DiffExpToSave.SampleID = SampleToSave.ID Then 'sample check added 5/13/13; previously not checked
                    chkLinkDiffExpt.Checked = True
                    Call SetDiffExptToID(EqExpToSave.DiffusionExptID, False)
                    SetLinkedDiffExptToID(EqExpToSave.DiffusionExptID)
                End If
            End If
        End If

        blnSettingButtons = False

        If cmbEqExpName.SelectedIndex > -1 Then txtNewRecordName.Text = cmbEqExpName.Text

    End Sub
    Public Sub ApplyDiffExptInfo()
        'applies info from already-loaded record

        ClearLinkInfo()
        ' Diffusion records carry no s dilution link, but the D dilution link stays available.
        chkLinkDiffExpt.Checked = False
        chkLinkDiffExpt.Enabled = False
        cmbLinkDiff.Enabled = False

        chkLinkSDilution.Checked = False
        chkLinkSDilution.Enabled = False
        cmbLinkSDil.Enabled = False

        If DiffExpToSave.ID > 0 Then
            'if Diff experiment record was loaded from the database, then its ID and
            'its name will be displayed in the combo boxes
            'based on the stored value for each link, select the appropriate option 
            'for the checkbox and the appropriate record in the combo box
            SetDiffExptToID(DiffExpToSave.ID, False)

            blnSettingButtons = True 'temporarily prevents setting "is dirty" flags

            If DiffExpToSave.SampleID > 0 Then
                chkLinkSample.Checked = True
                SetLinkedSampleToID(DiffExpToSave.SampleID)
            Else
                chkLinkSample.Checked = False
            End If

            If DiffExpToSave.BufferID > 0 Then
                chkLinkBuffer.Checked = True
                SetLinkedBufferToID(DiffExpToSave.BufferID)
            Else
                chkLinkBuffer.Checked = False
            End If

            If DiffExpToSave.EquilibriumExptID > 0 Then
                chkLinkEqExpt.Checked = True
                SetLinkedEqExptToID(DiffExpToSave.EquilibriumExptID)
            Else
                chkLinkDiffExpt.Checked = False
            End If

            If DiffExpToSave.VelocityExptID > 0 Then
                chkLinkVelExpt.Checked = True
                SetLinkedVelExptToID(DiffExpToSave.VelocityExptID)
            Else
                chkLinkVelExpt.Checked = False
            End If

            If DiffExpToSave.D_DilutionSeriesID > 0 Then
                chkLinkDDilution.Checked = True
                SetLinkedDDilutionToID(DiffExpToSave.D_DilutionSeriesID)
            End If

        Else
            'record has not been saved to the database. In this case, links can 
            'be set based on whether a current record has an appropriate ID 
            'set and whether its selected in its permanent combo box
            If CurrentDiffExp.IsDirty Then

                'note: changing the link here only affects the link in memory,
                'not the link for the permanent record
                If DiffExpToSave.BufferID > 0 Then
                    chkLinkBuffer.Checked = True
                    SetBufferToID(DiffExpToSave.BufferID, False)
                    SetLinkedBufferToID(DiffExpToSave.BufferID)
                End If

                If DiffExpToSave.SampleID > 0 Then
                    chkLinkSample.Checked = True
                    SetSampleToID(DiffExpToSave.SampleID, False)
                    SetLinkedSampleToID(DiffExpToSave.SampleID)
                End If

                'equilibrium experiment link only applies if associated form is 
                'open and data record in form has been set (i.e. valid ID
                If DiffExpToSave.EquilibriumExptID > 0 And SampleToSave.MWState = CSample.sampMWState.sampSedEq And EqExpToSave.EquilibriumDataState <> EqExperimentClass.expEquilDataState.expUnknown And EqExpToSave.SampleID = SampleToSave.ID Then  'MODIFIED: 5/13/13: previously, not checked if equib. links to correct sample
                    chkLinkEqExpt.Checked = True
                    Call SetEqExptToID(DiffExpToSave.EquilibriumExptID, False)
                    SetLinkedEqExptToID(DiffExpToSave.EquilibriumExptID)
                End If

                'velocity experiment link only applies if associated form is 
                'open and data record in form has been set (i.e. valid ID
                If DiffExpToSave.VelocityExptID > 0 And SampleToSave.MWState = CSample.sampMWState.sampSoverD And VelExpToSave.S20wState <> CVelocityExperiment.expS20wState.expUnknown And VelExpToSave.SampleID = SampleToSave.ID Then  'MODIFIED: 5/13/13: previously, not checked if velocity expt links to correct sample
                    chkLinkVelExpt.Checked = True
                    Call SetVelExptToID(DiffExpToSave.VelocityExptID, False)
                    SetLinkedVelExptToID(DiffExpToSave.VelocityExptID)
                End If

                If DiffExpToSave.D_DilutionSeriesID > 0 Then
                    chkLinkDDilution.Checked = True
                    SetDDilutionToID(DiffExpToSave.D_DilutionSeriesID, False)
                    SetLinkedDDilutionToID(DiffExpToSave.D_DilutionSeriesID)
                End If
            End If
        End If

        blnSettingButtons = False

        If cmbDiffExpName.SelectedIndex > -1 Then txtNewRecordName.Text = cmbDiffExpName.Text

    End Sub
    Public Sub ApplyResultInfo()
        'applies info from already-loaded record

        ClearLinkInfo()
        ' For results the flag is raised before the per-tab disabling and covers both branches,
        ' unlike the experiment tabs, where it is raised only for stored records.
        blnSettingButtons = True

        ' Results carry no buffer or dilution links; only the sample and the three experiment
        ' links apply.
        chkLinkBuffer.Checked = False
        chkLinkBuffer.Enabled = False
        cmbLinkBuffer.Enabled = False

        chkLinkSDilution.Checked = False
        chkLinkSDilution.Enabled = False
        cmbLinkSDil.Enabled = False

        chkLinkDDilution.Checked = False
        chkLinkDDilution.Enabled = False
        cmbLinkDDil.Enabled = False

        If ResultToSave.ID > 0 Then
            'if result record was loaded from the database, then its ID and
            'its name will be displayed in the combo boxes
            'based on the stored value for each link, select the appropriate option 
            'for the checkbox and the appropriate record in the combo box
            SetResultsToID(ResultToSave.ID, False)

            blnSettingButtons = True 'temporarily prevents setting "is dirty" flags

            If ResultToSave.SampleID > 0 Then
                chkLinkSample.Checked = True
                SetLinkedSampleToID(ResultToSave.SampleID)
            Else
                chkLinkSample.Checked = False
            End If

            If ResultToSave.EquilibriumExptID > 0 Then
                chkLinkEqExpt.Checked = True
                SetLinkedEqExptToID(ResultToSave.EquilibriumExptID)
            Else
                chkLinkEqExpt.Checked = False
            End If

            If ResultToSave.DiffusionExptID > 0 Then
                chkLinkDiffExpt.Checked = True
                SetLinkedDiffExptToID(ResultToSave.DiffusionExptID)
            Else
                chkLinkDiffExpt.Checked = False
            End If

            If ResultToSave.VelocityExptID > 0 Then
                chkLinkVelExpt.Checked = True
                SetLinkedVelExptToID(ResultToSave.VelocityExptID)
            Else
                chkLinkVelExpt.Checked = False
            End If


        Else
            'if record is not savedt to the database, then link can be set based on 
            'whether a current experiment record has an appropriate ID set and whether 
            'its selected in its permanent combo box

            If CurrentResults.IsDirty Then 'save-to-database link applied only if experiment record has not been saved and no permanent record is selected

                'if not selected, read from database main form experiment record 
                '(e.g. velocity experiment record will automatically be saved to database 
                'when the results are saved to the database)

                If SampleToSave.ID > 0 Then
                    chkLinkSample.Checked = True
                    SetSampleToID(SampleToSave.ID, False)
                    SetLinkedSampleToID(SampleToSave.ID)
                End If

                'MODIFIED: 5/13/13: should be assessing state of Equib data set, not combo box
                '(earlier version made sure an entry was selected in combo box on main form)
                'ADDED: 5/13/13 link only to equib experiment on same sample
                If EqExpToSave.ID > 0 And SampleToSave.MWState = CSample.sampMWState.sampSedEq And EqExpToSave.EquilibriumDataState <> EqExperimentClass.expEquilDataState.expUnknown And EqExpToSave.SampleID = SampleToSave.ID Then
                    chkLinkEqExpt.Checked = True
                    SetEqExptToID(EqExpToSave.ID, False)
                    SetLinkedEqExptToID(EqExpToSave.ID)
                End If


                'MODIFIED: 5/13/13: should be assessing state of Diff data set, not combo box
                '(earlier version made sure an entry was selected in combo box on main form)
                'ADDED: 5/13/13 link only to diffusion experiment data set on same sample
                If DiffExpToSave.ID > 0 And SampleToSave.MWState = CSample.sampMWState.sampSoverD And DiffExpToSave.D20wState <> DiffExperimentClass.expD20wState.expUnknown And DiffExpToSave.SampleID = SampleToSave.ID Then
                    chkLinkDiffExpt.Checked = True
                    SetDiffExptToID(DiffExpToSave.ID, False)
                    SetLinkedDiffExptToID(DiffExpToSave.ID)
                End If

                'MODIFIED: 5/13/13: should be assessing state of velocity data set, not combo box
                '(earlier version made sure an entry was selected in combo box on main form)
                'ADDED: 5/13/13 link only to velocity experiment data set on same sample
                If VelExpToSave.ID > 0 And SampleToSave.MWState = CSample.sampMWState.sampSoverD And VelExpToSave.S20wState <> CVelocityExperiment.expS20wState.expUnknown And VelExpToSave.SampleID = SampleToSave.ID Then
                    chkLinkVelExpt.Checked = True
                    SetVelExptToID(VelExpToSave.ID, False)
                    SetLinkedVelExptToID(VelExpToSave.ID)
                End If

                'ADDED: 5/13/13 link only to diffusion or velocity experiment on same sample
                If DiffExpToSave.ID > 0 And ResultToSave.fState = CResult.rsltfState.rsltFrom_Diffusion And DiffExpToSave.SampleID = SampleToSave.ID Then
                    chkLinkDiffExpt.Checked = True
                    SetDiffExptToID(DiffExpToSave.ID, False)
                    SetLinkedDiffExptToID(DiffExpToSave.ID)
                ElseIf VelExpToSave.ID > 0 And VelExpToSave.SampleID = SampleToSave.ID Then
                    chkLinkVelExpt.Checked = True
                    SetVelExptToID(VelExpToSave.ID, False)
                    SetLinkedVelExptToID(VelExpToSave.ID)
                End If
            End If
        End If

        blnSettingButtons = False
    End Sub

    Public Sub SetSDilutionIsDirty()
        ' Programmatic loads run with the flag raised, so they never mark the sample-dilution tab
        ' dirty.
        If blnSettingButtons Then Exit Sub
        SDilutionToSave.IsDirty = True
        ' Tab order is fixed by these indices: 0 sample, 1 buffer, 2 velocity, 3 equilibrium, 4
        ' diffusion, 5 result, 6 s dilution, 7 D dilution. The check keeps repeated edits from
        ' stacking "**".
        If Strings.Right(tabMain.TabPages(6).Text, 1) <> "*" Then tabMain.TabPages(6).Text &= "*"
    End Sub
    ''' <summary>
    ''' Clearing is not gated by blnSettingButtons, so a load can always reset the marker.
    ''' </summary>
    Public Sub SetSDilutionIsNotDirty()
        SDilutionToSave.IsDirty = False
        ' This drops exactly one trailing "*", for example "Sample*" (7 chars) becomes Left(…, 6)
        ' = "Sample". A title without the marker is left untouched.
        If Strings.Right(tabMain.TabPages(6).Text, 1) = "*" Then tabMain.TabPages(6).Text = Strings.Left(tabMain.TabPages(6).Text, Len(tabMain.TabPages(6).Text) - 1)
    End Sub
    Public Sub SetDDilutionIsDirty()
        If blnSettingButtons Then Exit Sub
        DDilutionToSave.IsDirty = True
        If Strings.Right(tabMain.TabPages(7).Text, 1) <> "*" Then tabMain.TabPages(7).Text &= "*"
    End Sub
    Public Sub SetDDilutionIsNotDirty()
        DDilutionToSave.IsDirty = False
        If Strings.Right(tabMain.TabPages(7).Text, 1) = "*" Then tabMain.TabPages(7).Text = Strings.Left(tabMain.TabPages(7).Text, Len(tabMain.TabPages(7).Text) - 1)
    End Sub
    'the SetXXXXData subs are placed with a specific package so that settings may easily
    'of what items are modified (when pulling data from the database, from other subroutines (e.g. ExperimentToParameters), etc
    Public Sub SetEqExptIsDirty()
        If blnSettingButtons Then Exit Sub
        EqExpToSave.IsDirty = True
        If Strings.Right(tabMain.TabPages(3).Text, 1) <> "*" Then tabMain.TabPages(3).Text &= "*"
    End Sub
    Public Sub SetEqExptIsNotDirty()
        EqExpToSave.IsDirty = False
        If Strings.Right(tabMain.TabPages(3).Text, 1) = "*" Then tabMain.TabPages(3).Text = Strings.Left(tabMain.TabPages(3).Text, Len(tabMain.TabPages(3).Text) - 1)
    End Sub
    Public Sub SetVelExptIsDirty()
        If blnSettingButtons Then Exit Sub
        VelExpToSave.IsDirty = True
        If Strings.Right(tabMain.TabPages(2).Text, 1) <> "*" Then tabMain.TabPages(2).Text &= "*"
    End Sub
    Public Sub SetVelExptIsNotDirty()
        VelExpToSave.IsDirty = False
        If Strings.Right(tabMain.TabPages(2).Text, 1) = "*" Then tabMain.TabPages(2).Text = Strings.Left(tabMain.TabPages(2).Text, Len(tabMain.TabPages(2).Text) - 1)
    End Sub
    Public Sub SetDiffExptIsDirty()
        If blnSettingButtons Then Exit Sub
        DiffExpToSave.IsDirty = True
        If Strings.Right(tabMain.TabPages(4).Text, 1) <> "*" Then tabMain.TabPages(4).Text &= "*"
    End Sub
    Public Sub SetDiffExptIsNotDirty()
        DiffExpToSave.IsDirty = False
        If Strings.Right(tabMain.TabPages(4).Text, 1) = "*" Then tabMain.TabPages(4).Text = Strings.Left(tabMain.TabPages(4).Text, Len(tabMain.TabPages(4).Text) - 1)
    End Sub
    Public Sub SetSampleIsDirty()
        If blnSettingButtons Then Exit Sub
        SampleToSave.IsDirty = True
        If Strings.Right(tabMain.TabPages(0).Text, 1) <> "*" Then tabMain.TabPages(0).Text &= "*"
    End Sub
    Public Sub SetSampleIsNotDirty()
        SampleToSave.IsDirty = False
        If Strings.Right(tabMain.TabPages(0).Text, 1) = "*" Then tabMain.TabPages(0).Text = Strings.Left(tabMain.TabPages(0).Text, Len(tabMain.TabPages(0).Text) - 1)
    End Sub
    Public Sub SetBufferIsDirty()
        If blnSettingButtons Then Exit Sub
        BufferToSave.IsDirty = True
        If Strings.Right(tabMain.TabPages(1).Text, 1) <> "*" Then tabMain.TabPages(1).Text &= "*"
    End Sub
    Public Sub SetBufferIsNotDirty()
        BufferToSave.IsDirty = False
        If Strings.Right(tabMain.TabPages(1).Text, 1) = "*" Then tabMain.TabPages(1).Text = Strings.Left(tabMain.TabPages(1).Text, Len(tabMain.TabPages(1).Text) - 1)
    End Sub
    Public Sub SetResultIsDirty()
        If blnSettingButtons Then Exit Sub
        ResultToSave.IsDirty = True
        If Strings.Right(tabMain.TabPages(5).Text, 1) <> "*" Then tabMain.TabPages(5).Text &= "*"
    End Sub
    Public Sub SetResultIsNotDirty()
        ResultToSave.IsDirty = False
        If Strings.Right(tabMain.TabPages(5).Text, 1) = "*" Then tabMain.TabPages(5).Text = Strings.Left(tabMain.TabPages(5).Text, Len(tabMain.TabPages(5).Text) - 1)
    End Sub
    'dev note: make sure not to set a field in the experiment record to the same thing as the permanent
    '(for this reason, do not set the (name/ID) field directly - set the entire experiment record to the entry in the database)
    Private Sub cmbVelExpName_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbVelExpName.SelectedIndexChanged
        Dim t As ComboBox = DirectCast(sender, ComboBox)

        ' The date and name follow the selection even during programmatic selection; only the load
        ' below is limited to user choices.
        VelExpDatePicker.Value = VelExpDates(t.SelectedIndex)
        txtNewRecordName.Text = t.Text

        If blnSettingButtons = False Then
            ' The whole stored record replaces VelExpToSave rather than single fields being
            ' copied, as the note above requires.
            LoadVelocityExperimentByID(VelExpIDList(t.SelectedIndex), Nothing, Nothing, VelExpToSave)
            VelExpWasChanged = True
            VelExpWasSaved = False
            ' The dirty flag is cleared before ApplyVelExptInfo so that the freshly loaded record
            ' starts clean. ApplyVelExptInfo then shows the loaded record's own links while
            ' suppressing dirty marking.
            Call SetVelExptIsNotDirty()
            Call ApplyVelExptInfo()
        End If

    End Sub
    Private Sub cmbDiffExpName_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbDiffExpName.SelectedIndexChanged
        Dim t As ComboBox = DirectCast(sender, ComboBox)

        DiffExpDatePicker.Value = DiffExpDates(t.SelectedIndex)
        txtNewRecordName.Text = t.Text

        If blnSettingButtons = False Then
            ' This follows the same sequence as the velocity combo: load the whole record, mark it
            ' changed and unsaved, clear dirty, then show its links.
            LoadDiffusionExperimentByID(DiffExpIDList(t.SelectedIndex), Nothing, Nothing, DiffExpToSave)
            DiffExpWasChanged = True
            DiffExpWasSaved = False
            Call SetDiffExptIsNotDirty()
            Call ApplyDiffExptInfo()
        End If


    End Sub
    Private Sub cmbEqExpName_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbEqExpName.SelectedIndexChanged
        Dim t As ComboBox = DirectCast(sender, ComboBox)

        EqExpDatePicker.Value = EqExpDates(t.SelectedIndex)
        txtNewRecordName.Text = t.Text

        If blnSettingButtons = False Then
            ' This follows the same sequence as the velocity combo, applied to the equilibrium
            ' record.
            LoadEquilibriumExperimentByID(EqExpIDList(t.SelectedIndex), Nothing, Nothing, EqExpToSave)
            EqExpWasChanged = True
            EqExpWasSaved = False
            Call SetEqExptIsNotDirty()
            Call ApplyEqExptInfo()
        End If
    End Sub
    Private Sub cmbLinkBuffer_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbLinkBuffer.SelectedIndexChanged
        If cmbLinkBuffer.SelectedIndex > -1 Then lblBufferDate.Text = FormatDateTime(BufferDates(cmbLinkBuffer.SelectedIndex), DateFormat.ShortDate)

        ' The date label above is still updated during programmatic changes; only the dirty
        ' marking is suppressed.
        If blnSettingButtons Then Exit Sub
        ' Only the tab currently shown is marked dirty. Buffer links are marked only on the three
        ' experiment tabs (2 to 4).
        Select Case tabMain.SelectedIndex
            Case 2
                Call SetVelExptIsDirty()
            Case 3
                Call SetEqExptIsDirty()
            Case 4
                Call SetDiffExptIsDirty()
        End Select
    End Sub
    Private Sub cmbLinkDiff_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbLinkDiff.SelectedIndexChanged
        If cmbLinkDiff.SelectedIndex > -1 Then lblDiffDate.Text = FormatDateTime(DiffExpDates(cmbLinkDiff.SelectedIndex), DateFormat.ShortDate)

        If blnSettingButtons Then Exit Sub
        Select Case tabMain.SelectedIndex
            Case 2
                Call SetVelExptIsDirty()
            Case 3
                Call SetEqExptIsDirty()
            Case 4
                Call SetDiffExptIsDirty()
            Case 5
                Call SetResultIsDirty()
            Case 6
                Call SetSDilutionIsDirty()
            Case 7
                Call SetDDilutionIsDirty()
        End Select
    End Sub
    Private Sub cmbLinkEq_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbLinkEq.SelectedIndexChanged
        If cmbLinkEq.SelectedIndex > -1 Then lblEqDate.Text = FormatDateTime(EqExpDates(cmbLinkEq.SelectedIndex), DateFormat.ShortDate)

        If blnSettingButtons Then Exit Sub
        Select Case tabMain.SelectedIndex
            Case 2
                Call SetVelExptIsDirty()
            Case 3
                Call SetEqExptIsDirty()
            Case 4
                Call SetDiffExptIsDirty()
            Case 5
                Call SetResultIsDirty()
        End Select
    End Sub
    Private Sub cmbLinkSample_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbLinkSample.SelectedIndexChanged
        If cmbLinkSample.SelectedIndex > -1 Then lblSampleDate.Text = FormatDateTime(SampleDates(cmbLinkSample.SelectedIndex), DateFormat.ShortDate)

        If blnSettingButtons Then Exit Sub
        Select Case tabMain.SelectedIndex
            Case 2
                Call SetVelExptIsDirty()
            Case 3
                Call SetEqExptIsDirty()
            Case 4
                Call SetDiffExptIsDirty()
            Case 5
                Call SetResultIsDirty()
            Case 6
                Call SetSDilutionIsDirty()
            Case 7
                Call SetDDilutionIsDirty()
        End Select
    End Sub
    Private Sub cmbLinkVel_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbLinkVel.SelectedIndexChanged
        If cmbLinkVel.SelectedIndex > -1 Then lblVelDate.Text = FormatDateTime(VelExpDates(cmbLinkVel.SelectedIndex), DateFormat.ShortDate)

        If blnSettingButtons Then Exit Sub
        Select Case tabMain.SelectedIndex
            Case 2
                Call SetVelExptIsDirty()
            Case 3
                Call SetEqExptIsDirty()
            Case 4
                Call SetDiffExptIsDirty()
            Case 5
                Call SetResultIsDirty()
            Case 6
                Call SetSDilutionIsDirty()
            Case 7
                Call SetDDilutionIsDirty()

        End Select
    End Sub
    Private Sub cmbResultName_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbResultName.SelectedIndexChanged
        Dim t As ComboBox = DirectCast(sender, ComboBox)

        lblResultModifiedDate.Text = FormatDateTime(ResultDates(t.SelectedIndex), DateFormat.ShortDate)
        txtNewRecordName.Text = t.Text

        ' Unlike the experiment combos, this loads the result and clears its dirty flag without
        ' reapplying the link controls.
        If blnSettingButtons Then Exit Sub
        LoadResultsByID(ResultIDList(t.SelectedIndex), ResultToSave)
        ResultWasChanged = True
        ResultWasSaved = False
        Call SetResultIsNotDirty()
    End Sub
    Private Sub cmdSaveSample_Click(sender As Object, e As EventArgs) Handles cmdSaveSample.Click
        'saves sample record

        Dim n As Long


        ' n starts as the stored ID, so an overwrite keeps it. A new record replaces it with the
        ' ID returned by SaveSampleRecord.
        n = SampleToSave.ID

        SampleToSave.SampleName = cmbSampleName.Text

        ' An unchecked link stores 0, the same "no link" value that the ID > 0 tests elsewhere
        ' rely on.
        If chkLinkSDilution.Checked And cmbLinkSDil.SelectedIndex > -1 Then
            SampleToSave.s_DilutionSeriesID = CInt(SDilutionIDList(cmbLinkSDil.SelectedIndex))
        Else
            SampleToSave.s_DilutionSeriesID = 0
        End If

        If chkLinkDDilution.Checked And cmbLinkDDil.SelectedIndex > -1 Then
            SampleToSave.D_DilutionSeriesID = CInt(DDilutionIDList(cmbLinkDDil.SelectedIndex))
        Else
            SampleToSave.D_DilutionSeriesID = 0
        End If

        If SampleToSave.ID > 0 Then
            ' Overwriting a stored sample needs confirmation. Answering No exits before the lists
            ' are refilled and before the dirty flag is cleared, so the tab keeps its "*".
            If MsgBox("Are you sure you want to over-write the stored record for this sample?",
                      MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then _
                    UpdateSampleRecord(SampleToSave) Else Exit Sub
        Else
            n = SaveSampleRecord(SampleToSave)
        End If

        Call FillSavedSampleList()
        FillSampleList()

        ' The main form is pointed at n, which in either branch is the ID of the record just
        ' written.
        frmMain.SetSampleListToID(CInt(n))

        ' The dirty marker is cleared only after a save or update has actually run.
        SetSampleIsNotDirty()

        SampleWasSaved = True

        ' This shows the date of this save, not a date read back from the database.
        lblSampleModifiedDate.Text = FormatDateTime(Now, DateFormat.ShortDate)


    End Sub
End Class
