' Lets the user save the current sample, buffer, velocity, equilibrium and diffusion experiments,
' results and two kinds of dilution series to the database. On load each current record is taken
' into its own ToSave variable, and each dirty one is flagged. Then every saved-record combo box
' is filled along with parallel ID and date arrays, and a starting tab is chosen. Combo indexes
' are used directly as indexes into those arrays, so item order and array order must stay aligned.
' The shared flag blnSettingButtons marks selection changes made by code, so the
' SelectedIndexChanged handlers update labels without reloading a record.
Imports LarcomAndYoung.Windows.Forms
Partial Public Class frmSaveToDatabase
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each name combo is filled together with its link combo in FillDilutionList, so both hold the
    ''' same items in the same order as SDilutionIDList or DDilutionIDList.
    ''' </summary>
    Public WithEvents cmbSDilutionName As System.Windows.Forms.ComboBox
    Public WithEvents cmbLinkDDil As System.Windows.Forms.ComboBox
    Public WithEvents cmbLinkSDil As System.Windows.Forms.ComboBox
    Public WithEvents cmbDDilutionName As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' Only closes the form; nothing is written to the database here.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub frmSaveToDatabase_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Stores grpModifyRecord's designed Top in OriginalgrpModifyTop before SetFormSize and
        ' CenterForm run further down.
        OriginalgrpModifyTop = grpModifyRecord.Top


      'Set up buttons
        blnSettingButtons = True
        RevisedDatePicker.Value = Today
        VelExpDatePicker.Value = Today
        EqExpDatePicker.Value = Today
        DiffExpDatePicker.Value = Today
        blnSettingButtons = False

      'Set up buttons
        SampleToSave = CurrentSample
        If SampleToSave.IsDirty Then
            SetSampleIsDirty()
        End If
        BufferToSave = CurrentBuffer
        If BufferToSave.IsDirty Then
            SetBufferIsDirty()
        End If
        VelExpToSave = CurrentVelExp
        If VelExpToSave.IsDirty Then
            SetVelExptIsDirty()
        End If
        EqExpToSave = CurrentEqExp
        If EqExpToSave.IsDirty Then
            SetEqExptIsDirty()
        End If
        DiffExpToSave = CurrentDiffExp
        If DiffExpToSave.IsDirty Then
            SetDiffExptIsDirty()
        End If
        ResultToSave = CurrentResults
        If ResultToSave.IsDirty Then
            SetResultIsDirty()
        End If
        SDilutionToSave = CurrentSDilution
        If SDilutionToSave.IsDirty Then
            SetSDilutionIsDirty()
        End If
        DDilutionToSave = CurrentDDilution
        If DDilutionToSave.IsDirty Then
            SetDDilutionIsDirty()
        End If

      'Set up lists and so forth
        FillSavedSampleList()
        FillSavedBufferList()
        FillSavedVelExpList()
        FillSavedEqExpList()
        FillSavedDiffExpList()
        FillSavedResultsList()
        FillSavedDDilutionList()
        FillSavedSDilutionList()

        ' Modified-date labels show today until a saved record is picked, and then the combo
        ' handlers replace them with the stored date.
        lblSampleModifiedDate.Text = FormatDateTime(Today, DateFormat.ShortDate)
        lblBufferModifiedDate.Text = FormatDateTime(Today, DateFormat.ShortDate)
        lblResultModifiedDate.Text = FormatDateTime(Today, DateFormat.ShortDate)
        lblSDilutionModifiedDate.Text = FormatDateTime(Today, DateFormat.ShortDate)
        lblDDilutionModifiedDate.Text = FormatDateTime(Today, DateFormat.ShortDate)
        ' SetFormSize with ReSize1 runs before CenterForm, so the form is centred at its final
        ' size.
        SetFormSize(Me, ReSize1)

        CenterForm(Me)

        ' Only experiment tabs 2 to 4 are redirected. For example, TabToLoad 3 with both a dirty
        ' buffer and a dirty sample shows both messages and ends at 0, because the sample check
        ' runs last. Results and dilution tabs open as requested.
        If (TabToLoad > 1) And (TabToLoad < 5) Then
            If BufferToSave.IsDirty And TabToLoad <> 5 Then
                MsgBox("The current buffer has changes that were not saved to the database. You should probably save those before saving your experiment.", MsgBoxStyle.Information, TheProgram)
                TabToLoad = 1
            End If
            If SampleToSave.IsDirty Then
                MsgBox("The current sample has changes that were not saved to the database. You should probably save those before saving your experiment.", MsgBoxStyle.Information, TheProgram)
                TabToLoad = 0
            End If
        End If
        ' Selecting index 0 when the control is already on 0 raises no SelectedIndexChanged, so
        ' the sample tab's info is applied here directly.
        If TabToLoad = 0 Then
            ApplySampleInfo()
        End If

        tabMain.SelectedIndex = TabToLoad
        ' The form uses the same help file as the main form.
        HelpProvider1.HelpNamespace = frmMain.HelpProvider1.HelpNamespace

    End Sub

    ''' <summary>
    ''' S dilution series are the rows whose IsDiffusion is false, and their date comes from column
    ''' 13.
    ''' </summary>
    Private Sub FillSavedSDilutionList()

        FillDilutionList(cmbSDilutionName, cmbLinkSDil, DilutionSeriesTable, 13, SDilutionIDList, SDilutionDates, False)

    End Sub

    ''' <summary>
    ''' D dilution series are the rows whose IsDiffusion is true, and they use the same date column
    ''' 13.
    ''' </summary>
    Private Sub FillSavedDDilutionList()

        FillDilutionList(cmbDDilutionName, cmbLinkDDil, DilutionSeriesTable, 13, DDilutionIDList, DDilutionDates, True)

    End Sub

    ''' <summary>
    ''' Puts the filtered rows, sorted by name and then newest Modified first, into both combos.
    ''' Column 1 holds the name, column 0 the ID and datecol the date. Item i of either combo
    ''' matches idlist(i) and datelist(i). If the table is empty, the combos and arrays are left as
    ''' they were. If the table has rows but none match, the arrays become zero-length and the
    ''' combos are empty. Unlike FillList, the dates are stored as read, with no local-time
    ''' conversion.
    ''' </summary>
    Private Sub FillDilutionList(ByRef cmbList As ComboBox, ByRef cmbList2 As ComboBox, ByRef table As DataTable, ByVal datecol As Integer, ByRef idlist() As Long, ByRef datelist() As Date, ByVal IsDiffusion As Boolean)

        Dim rowID As Long
        Dim FoundRows() As DataRow

        If table.Rows.Count = 0 Then
            Exit Sub
        End If

        If IsDiffusion Then
            FoundRows = table.Select("IsDiffusion = TRUE", "Name ASC, Modified DESC")
        Else
            FoundRows = table.Select("IsDiffusion = FALSE", "Name ASC, Modified DESC")
        End If
        cmbList.Items.Clear()
        cmbList2.Items.Clear()
        ReDim idlist(UBound(FoundRows))
        ReDim datelist(UBound(FoundRows))
        For rowID = 0 To UBound(FoundRows)
            ' Both combos receive identical entries, which is what lets the Set...ToID routines
            ' use one index for either combo.
            cmbList.Items.Add(FoundRows(rowID).Item(1))
            cmbList2.Items.Add(FoundRows(rowID).Item(1))
            idlist(rowID) = FoundRows(rowID).Item(0)
            datelist(rowID) = FoundRows(rowID).Item(datecol)
        Next rowID

    End Sub

    ''' <summary>
    ''' Lists only rows with Active = 1, named in column 1, ordered by name and then newest Modified
    ''' first, so repeated names show their latest version on top. ID comes from column 0.
    ''' </summary>
    Private Sub FillList(ByRef cmbList As ComboBox, ByRef cmbList2 As ComboBox, ByRef table As DataTable, ByRef idlist() As Long, ByRef datelist() As Date)

        Dim rowID As Long
        Dim FoundRows() As DataRow
        Dim rowdate As Date

        If table.Rows.Count = 0 Then
            Exit Sub
        End If

        FoundRows = table.Select("Active = 1", "Name ASC, Modified DESC")
        cmbList.Items.Clear()
        cmbList2.Items.Clear()
        ReDim idlist(UBound(FoundRows))
        ReDim datelist(UBound(FoundRows))
        For rowID = 0 To UBound(FoundRows)
            cmbList.Items.Add(FoundRows(rowID).Item(1))
            cmbList2.Items.Add(FoundRows(rowID).Item(1))
            idlist(rowID) = FoundRows(rowID).Item(0)
            ' ToLocalTime treats a value whose Kind is not Local as UTC. For example, a stored
            ' 23:30 with unspecified Kind can become the next calendar day east of UTC, and so
            ' show a different short date.
            rowdate = FoundRows(rowID).Item("modified")
            datelist(rowID) = rowdate.ToLocalTime
        Next rowID

    End Sub

    ''' <summary>
    ''' Works the same way as FillList but sorts by and stores ExperimentDate, so experiment combos
    ''' show the newest run of a name first.
    ''' </summary>
    Private Sub FillExpList(ByRef cmbList As ComboBox, ByRef cmbList2 As ComboBox, ByRef table As DataTable, ByRef idlist() As Long, ByRef datelist() As Date)

        Dim rowID As Long
        Dim FoundRows() As DataRow
        Dim rowdate As Date

        If table.Rows.Count = 0 Then
            Exit Sub
        End If

        FoundRows = table.Select("Active = 1", "Name ASC, ExperimentDate DESC")
        cmbList.Items.Clear()
        cmbList2.Items.Clear()
        ReDim idlist(UBound(FoundRows))
        ReDim datelist(UBound(FoundRows))
        For rowID = 0 To UBound(FoundRows)
            cmbList.Items.Add(FoundRows(rowID).Item(1))
            cmbList2.Items.Add(FoundRows(rowID).Item(1))
            idlist(rowID) = FoundRows(rowID).Item(0)
            rowdate = FoundRows(rowID).Item("ExperimentDate")
            datelist(rowID) = rowdate.ToLocalTime
        Next rowID

    End Sub


    ''' <summary>
    ''' The date label and the proposed record name always follow the selection. The record itself
    ''' is reloaded only when the change did not come from code.
    ''' </summary>
    Private Sub cmbSampleName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSampleName.SelectedIndexChanged

        Dim cmb As ComboBox

        cmb = sender
        ' SelectedIndex is used directly as the index into SampleDates and SampleIDList, which
        ' relies on the combo order set by the Fill routine.
        lblSampleModifiedDate.Text = FormatDateTime(SampleDates(cmb.SelectedIndex), DateFormat.ShortDate)
        txtNewRecordName.Text = cmb.Text

        ' With blnSettingButtons True, as set by SetSampleToID with LoadRecord False, the
        ' selection only syncs the display. When the user picks a record, it is loaded into
        ' SampleToSave, marked as changed, not saved and not dirty, and shown.
        If blnSettingButtons = False Then
            LoadSampleByID(SampleIDList(cmb.SelectedIndex), SampleToSave)
            SampleWasChanged = True
            SampleWasSaved = False
            SetSampleIsNotDirty()
            ApplySampleInfo()
        End If

    End Sub

    ''' <summary>
    ''' Tab indexes are 0 sample, 1 buffer, 2 to 4 velocity, equilibrium and diffusion experiments,
    ''' 5 results, and 6 and 7 the S and D dilutions. Only the experiment tabs show the revised-date
    ''' controls, and only the buffer and dilution tabs hide grpLinkedTo.
    ''' </summary>
    Private Sub tabMain_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabMain.SelectedIndexChanged

        Dim tabCtl As TabControl
        tabCtl = sender

      'Update form appearance for new tab
        Select Case tabCtl.SelectedIndex
            Case 0
                lblChangeDate.Visible = False
                RevisedDatePicker.Visible = False
                cmdChangeDate.Visible = False
                grpLinkedTo.Visible = True
            Case 1, 6, 7
                lblChangeDate.Visible = False
                RevisedDatePicker.Visible = False
                cmdChangeDate.Visible = False
                grpLinkedTo.Visible = False  'No grpLinkedTo
            Case 2, 3, 4
                lblChangeDate.Visible = True
                RevisedDatePicker.Visible = True
                cmdChangeDate.Visible = True
                grpLinkedTo.Visible = True
            Case 5
                lblChangeDate.Visible = False
                RevisedDatePicker.Visible = False
                cmdChangeDate.Visible = False
                grpLinkedTo.Visible = True
        End Select

        ' The flag is raised so combo resyncs in this block don't reload records. Each Set...ToID
        ' call clears it on exit, so after SetBufferToID it is already False for the rest of that
        ' case.
        blnSettingButtons = True

        Select Case tabCtl.SelectedIndex
            Case 0 'Sample
                ApplySampleInfo()
                cmbSampleName.Focus()
            Case 1 'Buffer
                ' An ID above 0 means the buffer exists in the database, so the combo is moved to
                ' it without reloading (LoadRecord False).
                If BufferToSave.ID > 0 Then
                    SetBufferToID(BufferToSave.ID, False)
                End If
                If cmbBufferName.SelectedIndex > -1 Then
                    txtNewRecordName.Text = cmbBufferName.Text
                End If
                ' Focus goes to the tab's own name combo so the user can pick another record right
                ' away.
                cmbBufferName.Focus()
            Case 2 'Velocity
                ApplyVelExptInfo()
                cmbVelExpName.Focus()
            Case 3 'Equilibrium
                ApplyEqExptInfo()
                cmbEqExpName.Focus()
            Case 4 'Diffusion
                ApplyDiffExptInfo()
                cmbDiffExpName.Focus()
            Case 5 'Results
                ApplyResultInfo()
                cmbResultName.Focus()
            Case 6 'S Dilution
                ' Follows the buffer pattern: only a stored series is reselected, and the record
                ' name field copies the combo text only when something is selected.
                If SDilutionToSave.ID > 0 Then
                    SetSDilutionToID(SDilutionToSave.ID, False)
                End If
                If cmbSDilutionName.SelectedIndex > -1 Then
                    txtNewRecordName.Text = cmbSDilutionName.Text
                End If
                cmbSDilutionName.Focus()
            Case 7 'D Dilution
                If DDilutionToSave.ID > 0 Then
                    SetDDilutionToID(DDilutionToSave.ID, False)
                End If
                If cmbDDilutionName.SelectedIndex > -1 Then
                    txtNewRecordName.Text = cmbDDilutionName.Text
                End If
                cmbDDilutionName.Focus()
        End Select

        blnSettingButtons = False

    End Sub

    ''' <summary>
    ''' Works like the sample handler, but no Apply step follows the load. The value 0 is passed
    ''' through to LoadBufferByID unchanged.
    ''' </summary>
    Private Sub cmbBufferName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbBufferName.SelectedIndexChanged

        Dim cmb As ComboBox
        cmb = CType(sender, ComboBox)
        lblBufferModifiedDate.Text = FormatDateTime(BufferDates(cmb.SelectedIndex), DateFormat.ShortDate)
        txtNewRecordName.Text = cmb.Text
        If blnSettingButtons = False Then
            LoadBufferByID(BufferIDList(cmb.SelectedIndex), 0, BufferToSave)
            BufferWasChanged = True
            BufferWasSaved = False
            SetBufferIsNotDirty()
        End If
    End Sub

    ''' <summary>
    ''' Each Link check box enables or disables its linked combo and date label together. The five
    ''' handlers differ only in the controls they touch.
    ''' </summary>
    Private Sub chkLinkVelExpt_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkLinkVelExpt.CheckedChanged
        If chkLinkVelExpt.Checked = True Then
            lblVelDate.Enabled = True
            cmbLinkVel.Enabled = True
        Else
            lblVelDate.Enabled = False
            cmbLinkVel.Enabled = False
        End If
    End Sub

    Private Sub chkLinkEqExpt_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkLinkEqExpt.CheckedChanged
        If chkLinkEqExpt.Checked = True Then
            lblEqDate.Enabled = True
            cmbLinkEq.Enabled = True
        Else
            lblEqDate.Enabled = False
            cmbLinkEq.Enabled = False
        End If
    End Sub

    Private Sub chkLinkDiffExpt_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkLinkDiffExpt.CheckedChanged
        If chkLinkDiffExpt.Checked = True Then
            lblDiffDate.Enabled = True
            cmbLinkDiff.Enabled = True
        Else
            lblDiffDate.Enabled = False
            cmbLinkDiff.Enabled = False
        End If
    End Sub

    Private Sub chkLinkBuffer_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkLinkBuffer.CheckedChanged
        If chkLinkBuffer.Checked = True Then
            lblBufferDate.Enabled = True
            cmbLinkBuffer.Enabled = True
        Else
            lblBufferDate.Enabled = False
            cmbLinkBuffer.Enabled = False
        End If
    End Sub

    Private Sub chkLinkSample_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkLinkSample.CheckedChanged
        If chkLinkSample.Checked = True Then
            lblSampleDate.Enabled = True
            cmbLinkSample.Enabled = True
        Else
            lblSampleDate.Enabled = False
            cmbLinkSample.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Finds newID's position in BufferIDList by linear search and selects that combo item. For
    ''' example, with BufferIDList {12, 7, 30} and newID 7, item 1 is selected and BufferDates(1) is
    ''' shown. An ID that is not found leaves Bufferno at 0, which selects the first item. An ID of
    ''' 0 changes nothing.
    ''' </summary>
    Private Sub SetBufferToID(ByVal newID As Integer, ByVal LoadRecord As Boolean)

        Dim ctr As Integer
        Dim Bufferno As Integer

        If newID = 0 Then
            Exit Sub
        End If
      'Get the right buffer no.
        For ctr = 0 To UBound(BufferIDList)
            If BufferIDList(ctr) = newID Then
                Bufferno = ctr
                Exit For
            End If
        Next ctr
        ' LoadRecord True leaves the flag down, so cmbBufferName's handler loads the buffer and
        ' marks it changed. False raises the flag so only labels update.
        If Not LoadRecord Then
            blnSettingButtons = True
        End If
        cmbBufferName.SelectedIndex = Bufferno
        lblBufferModifiedDate.Text = FormatDateTime(BufferDates(Bufferno), DateFormat.ShortDate)
        ' The flag is cleared unconditionally, even if it was already True when this routine was
        ' called.
        blnSettingButtons = False
    End Sub

    ''' <summary>
    ''' Works like SetBufferToID but sets the link combo and its date label, and always suppresses
    ''' record loading. It relies on cmbLinkBuffer listing items in BufferIDList order.
    ''' </summary>
    Private Sub SetLinkedBufferToID(ByVal newID As Integer)

        Dim ctr As Integer
        Dim Bufferno As Integer

        If newID = 0 Then
            Exit Sub
        End If
      'Get the right buffer no.
        For ctr = 0 To UBound(BufferIDList)
            If BufferIDList(ctr) = newID Then
                Bufferno = ctr
                Exit For
            End If
        Next ctr
        blnSettingButtons = True
        cmbLinkBuffer.SelectedIndex = Bufferno
        lblBufferDate.Text = FormatDateTime(BufferDates(Bufferno), DateFormat.ShortDate)
        blnSettingButtons = False
    End Sub

    ''' <summary>
    ''' Works the same way as SetBufferToID for samples: a linear ID search with index 0 as the
    ''' fallback, with LoadRecord choosing whether the handler reloads the sample.
    ''' </summary>
    Private Sub SetSampleToID(ByVal newID As Integer, ByVal LoadRecord As Boolean)

        Dim ctr As Integer
        Dim Sampleno As Integer

        If newID = 0 Then
            Exit Sub
        End If
      'Get the right sample no.
        For ctr = 0 To UBound(SampleIDList)
            If SampleIDList(ctr) = newID Then
                Sampleno = ctr
                Exit For
            End If
        Next ctr
        If Not LoadRecord Then
            blnSettingButtons = True
        End If
        cmbSampleName.SelectedIndex = Sampleno
        lblSampleModifiedDate.Text = FormatDateTime(SampleDates(Sampleno), DateFormat.ShortDate)
        blnSettingButtons = False
    End Sub

    ''' <summary>
    ''' Selects the sample in the link combo and shows its date. The flag keeps any handler on
    ''' cmbLinkSample from treating this as a user choice.
    ''' </summary>
    Private Sub SetLinkedSampleToID(ByVal newID As Integer)

        Dim ctr As Integer
        Dim Sampleno As Integer

        If newID = 0 Then
            Exit Sub
        End If
      'Get the right sample no.
        For ctr = 0 To UBound(SampleIDList)
            If SampleIDList(ctr) = newID Then
                Sampleno = ctr
                Exit For
            End If
        Next ctr
        blnSettingButtons = True
        cmbLinkSample.SelectedIndex = Sampleno
        lblSampleDate.Text = FormatDateTime(SampleDates(Sampleno), DateFormat.ShortDate)
        blnSettingButtons = False
    End Sub

    ''' <summary>
    ''' Works like the other ToID routines, except the experiment date goes into DiffExpDatePicker
    ''' rather than a label, and this happens while the flag is still raised when LoadRecord is
    ''' False.
    ''' </summary>
    Private Sub SetDiffExptToID(ByVal newID As Integer, ByVal LoadRecord As Boolean)

        Dim ctr As Integer
        Dim Exptno As Integer

        If newID = 0 Then
            Exit Sub
        End If
      'Get the right experiment no.
        For ctr = 0 To UBound(DiffExpIDList)
            If DiffExpIDList(ctr) = newID Then
                Exptno = ctr
                Exit For
            End If
        Next ctr
        If Not LoadRecord Then
            blnSettingButtons = True
        End If
        cmbDiffExpName.SelectedIndex = Exptno
        DiffExpDatePicker.Value = DiffExpDates(Exptno)
        blnSettingButtons = False
    End Sub

    ''' <summary>
    ''' Link version for diffusion experiments. It always suppresses loading and shows the date as
    ''' short text in lblDiffDate.
    ''' </summary>
    Private Sub SetLinkedDiffExptToID(ByVal newID As Integer)

        Dim ctr As Integer
        Dim Exptno As Integer

        If newID = 0 Then
            Exit Sub
        End If
      'Get the right experiment no.
        For ctr = 0 To UBound(DiffExpIDList)
            If DiffExpIDList(ctr) = newID Then
                Exptno = ctr
                Exit For
            End If
        Next ctr
        blnSettingButtons = True
        cmbLinkDiff.SelectedIndex = Exptno
        lblDiffDate.Text = FormatDateTime(DiffExpDates(Exptno), DateFormat.ShortDate)
        blnSettingButtons = False
    End Sub

    ''' <summary>
    ''' Works the same way for equilibrium experiments. The matching EqExpDates entry is placed in
    ''' EqExpDatePicker.
    ''' </summary>
    Private Sub SetEqExptToID(ByVal newID As Integer, ByVal LoadRecord As Boolean)

        Dim ctr As Integer
        Dim Exptno As Integer

        If newID = 0 Then
            Exit Sub
        End If
      'Get the right experiment no.
        For ctr = 0 To UBound(EqExpIDList)
            If EqExpIDList(ctr) = newID Then
                Exptno = ctr
                Exit For
            End If
        Next ctr
        If Not LoadRecord Then
            blnSettingButtons = True
        End If
        cmbEqExpName.SelectedIndex = Exptno
        EqExpDatePicker.Value = EqExpDates(Exptno)
        blnSettingButtons = False
    End Sub

    ''' <summary>
    ''' Link version for equilibrium experiments. It selects within cmbLinkEq and labels the date.
    ''' </summary>
    Private Sub SetLinkedEqExptToID(ByVal newID As Integer)

        Dim ctr As Integer
        Dim Exptno As Integer

        If newID = 0 Then
            Exit Sub
        End If
      'Get the right experiment no.
        For ctr = 0 To UBound(EqExpIDList)
            If EqExpIDList(ctr) = newID Then
                Exptno = ctr
                Exit For
            End If
        Next ctr
        blnSettingButtons = True
        cmbLinkEq.SelectedIndex = Exptno
        lblEqDate.Text = FormatDateTime(EqExpDates(Exptno), DateFormat.ShortDate)
        blnSettingButtons = False
    End Sub

    ''' <summary>
    ''' Works the same way for velocity experiments. The index found in VelExpIDList drives both
    ''' cmbVelExpName and VelExpDatePicker.
    ''' </summary>
    Private Sub SetVelExptToID(ByVal newID As Integer, ByVal LoadRecord As Boolean)

        Dim ctr As Integer
        Dim Exptno As Integer

        If newID = 0 Then
            Exit Sub
        End If
      'Get the right experiment no.
        For ctr = 0 To UBound(VelExpIDList)
            If VelExpIDList(ctr) = newID Then
                Exptno = ctr
                Exit For
            End If
        Next ctr
        If Not LoadRecord Then
            blnSettingButtons = True
        End If
        cmbVelExpName.SelectedIndex = Exptno
        VelExpDatePicker.Value = VelExpDates(Exptno)
        blnSettingButtons = False
    End Sub

    ''' <summary>
    ''' Link version for velocity experiments. It selects within cmbLinkVel and writes the short
    ''' date to lblVelDate.
    ''' </summary>
    Private Sub SetLinkedVelExptToID(ByVal newID As Integer)

        Dim ctr As Integer
        Dim Exptno As Integer

        If newID = 0 Then
            Exit Sub
        End If
      'Get the right experiment no.
        For ctr = 0 To UBound(VelExpIDList)
            If VelExpIDList(ctr) = newID Then
                Exptno = ctr
                Exit For
            End If
        Next ctr
        blnSettingButtons = True
        cmbLinkVel.SelectedIndex = Exptno
        lblVelDate.Text = FormatDateTime(VelExpDates(Exptno), DateFormat.ShortDate)
        blnSettingButtons = False
    End Sub

    ''' <summary>
    ''' Works the same way for results. The date shown is ResultDates at the found position, or the
    ''' first entry when the ID is absent.
    ''' </summary>
    Private Sub SetResultsToID(ByVal newID As Integer, ByVal LoadRecord As Boolean)

        Dim ctr As Integer
        Dim Resultno As Integer

        If newID = 0 Then
            Exit Sub
        End If
      'Get the right experiment no.
        For ctr = 0 To UBound(ResultIDList)
            If ResultIDList(ctr) = newID Then
                Resultno = ctr
                Exit For
            End If
        Next ctr
        If Not LoadRecord Then
            blnSettingButtons = True
        End If
        cmbResultName.SelectedIndex = Resultno
        lblResultModifiedDate.Text = FormatDateTime(ResultDates(Resultno), DateFormat.ShortDate)
        blnSettingButtons = False
    End Sub

End Class
