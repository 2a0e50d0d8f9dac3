' Handles events on the main form. It rescales grid cells as the form resizes, opens the database
' edit and import dialogs and reloads lists after them, asks about unsaved records before the
' program ends, and points the help provider at topics for each tab. At startup CheckDBPath looks
' for the database file in a fixed order of places, may offer a one-time move through MoveDb, and
' stores the path it picks in the settings. Field handlers write typed values into the current
' sample and experiment objects and mark those values as entered by the user.
Imports System.ComponentModel

Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Raised before each control is rescaled, with the proposed size in NewWidth and NewHeight.
    ''' Each column width is scaled by the ratio of the new width to the grid's current width, and
    ''' each row height by the ratio of the heights. For example, a grid growing from 400 to 600
    ''' wide takes a 100-wide column to CInt(100 * 1.5) = 150. CInt rounds, so small cells may drift
    ''' by a pixel across repeated resizes.
    ''' </summary>
    Private Sub ReSize1_PreResize(ControlName As String, ControlType As String, ByRef NewTop As Integer, ByRef NewLeft As Integer, ByRef NewWidth As Integer, ByRef NewHeight As Integer, ByRef NewFontSize As Single, ByRef IgnoreControl As Boolean, ByVal CurrentControl As Control) Handles ReSize1.PreResize
        'in the case of the data grid control, we may have a lot of space within
        'the cells. To prevent the cells from getting weird dimensions we need
        'to resize them too. 
        If TypeOf CurrentControl Is DataGridView Then
            Dim mygrid As DataGridView = CType(CurrentControl, DataGridView)
            Dim mycolumn As DataGridViewColumn
            For Each mycolumn In mygrid.Columns
                With mycolumn
                    .Width =
                        CInt(.Width * (NewWidth / mygrid.Width))
                End With
            Next
            Dim myrow As DataGridViewRow
            ' Row heights use the height ratio, not the width ratio, so a grid that only gets
            ' wider keeps its row heights.
            For Each myrow In mygrid.Rows
                With myrow
                    .Height =
                        CInt(.Height * (NewHeight / mygrid.Height))
                End With

            Next
        End If

    End Sub

    Private Sub mnuUpdateSolutes_Click(sender As Object, e As EventArgs) Handles mnuUpdateSolutes.Click


        ' Using disposes the editor once the modal dialog closes, so a new instance is built on
        ' each click. IndexToLoad must be set before ShowDialog so the editor opens on index 2.
        Using EditWin = New frmDatabaseEdit
            EditWin.IndexToLoad = 2
            EditWin.ShowDialog()
        End Using

    End Sub

    Private Sub mnuImportV1Database_Click(sender As Object, e As EventArgs) Handles mnuImportV1Database.Click
        ' One import form is created lazily and reused. Its log is cleared, Start is disabled and
        ' the first tab is selected so that each showing starts fresh. IsVersion2 False selects
        ' the version 1 import path.
        If frmImport Is Nothing Then frmImport = New frmDbImport
        frmImport.IsVersion2 = False
        frmImport.rtbLog.Clear()
        frmImport.cmdStart.Enabled = False
        frmImport.tabMain.SelectedIndex = 0
        frmImport.ShowDialog()

        ' Lists are refilled after the dialog closes, whether or not anything was imported. The
        ' buffer tables are read again first, so the buffer list comes from the table kept, and
        ' imported solutes join the buffer's solute list in name order, as at a restart.
        FillBufferDataSet()
        FillAllLists()
        InitComponentArrays()
        LoadSolutesGrid()

    End Sub

    ''' <summary>
    ''' Same as the version 1 import except that IsVersion2 is True. The form is reset the same way,
    ''' and the lists are refilled in the same order afterwards.
    ''' </summary>
    Private Sub mnuImportV2Database_Click(sender As Object, e As EventArgs) Handles mnuImportV2Database.Click
        If frmImport Is Nothing Then frmImport = New frmDbImport
        frmImport.IsVersion2 = True
        frmImport.rtbLog.Clear()
        frmImport.cmdStart.Enabled = False
        frmImport.tabMain.SelectedIndex = 0
        frmImport.ShowDialog()

        FillBufferDataSet()
        FillAllLists()
        InitComponentArrays()
        LoadSolutesGrid()

    End Sub

    ''' <summary>
    ''' Count is reset to zero and counts the dirty records in a fixed order: sample, buffer,
    ''' velocity, equilibrium and diffusion, so at most five. Each dirty record grows Names by one
    ''' with ReDim Preserve, so Names ends with exactly Count entries. When nothing is dirty, Names
    ''' is left as the caller passed it, so callers must read only the first Count entries.
    ''' </summary>
    Private Sub CountDirtyRecords(ByRef Count As Integer, ByRef Names() As String)

        Count = 0
        If CurrentSample.IsDirty Then
            ReDim Preserve Names(Count)
            Names(Count) = "sample"
            Count += 1
        End If
        If CurrentBuffer.IsDirty Then
            ReDim Preserve Names(Count)
            Names(Count) = "buffer"
            Count += 1
        End If
        If CurrentVelExp.IsDirty Then
            ReDim Preserve Names(Count)
            Names(Count) = "velocity experiment"
            Count += 1
        End If
        If CurrentEqExp.IsDirty Then
            ReDim Preserve Names(Count)
            Names(Count) = "equilibrium experiment"
            Count += 1
        End If
        If CurrentDiffExp.IsDirty Then
            ReDim Preserve Names(Count)
            Names(Count) = "diffusion experiment"
            Count += 1
        End If

    End Sub

    ''' <summary>
    ''' Builds a grammatical prompt listing the changed records, then ends the whole process with
    ''' End whichever answer is given. Closing therefore cannot be cancelled here, and no later
    ''' Closed handling runs.
    ''' </summary>
    Private Sub frmMain_Closing(sender As Object, e As ComponentModel.CancelEventArgs) Handles Me.Closing
        Dim DirtyRecordCount As Integer
        Dim Names(4) As String
        Dim DirtyRecords As String = "The "
        Dim Count As Integer

        CountDirtyRecords(DirtyRecordCount, Names)

        ' An Integer in an If is true when it is nonzero, so the prompt appears only when at least
        ' one record is dirty.
        If DirtyRecordCount Then

            ' With three dirty records the loop gives "The sample, buffer and diffusion
            ' experiment". Index 0 adds no separator, index 1 adds ", ", and the last index adds "
            ' and ". With one record the result reads "The buffer record appears to have changed
            ' since it was last saved. Do you want to save it before exiting?"
            For Count = 0 To DirtyRecordCount - 1
                If DirtyRecordCount > 1 And Count = DirtyRecordCount - 1 Then
                    DirtyRecords &= " and "
                Else
                    If Count > 0 Then DirtyRecords &= ", "
                End If
                DirtyRecords &= Names(Count)
            Next
            DirtyRecords &= " record"
            If DirtyRecordCount > 1 Then DirtyRecords &= "s"
            DirtyRecords &= " appear"
            If DirtyRecordCount = 1 Then DirtyRecords &= "s"
            DirtyRecords &= " to have changed since"
            If DirtyRecordCount > 1 Then DirtyRecords &= " they were" Else DirtyRecords &= " it was"
            DirtyRecords &= " last saved. Do you want to save "
            If DirtyRecordCount > 1 Then DirtyRecords &= "any of them" Else DirtyRecords &= "it"
            DirtyRecords &= " before exiting?"
            ' DefaultButton2 makes No the default answer. Yes only runs the save-sample menu
            ' item's Click handler programmatically, whichever records were listed.
            If MsgBox(DirtyRecords, MsgBoxStyle.Information Or MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.YesNo, TheProgram) = MsgBoxResult.Yes Then
                mnuSaveSample.PerformClick()
            End If
        End If
        End
    End Sub

    Private Sub mnuExit_Click(sender As Object, e As EventArgs) Handles mnuExit.Click
        ' Close raises frmMain_Closing, which asks about unsaved records and then ends the
        ' process.
        Close()
        End
    End Sub

    Private Sub mnuAbout_Click(sender As Object, e As EventArgs) Handles mnuAbout.Click
        ' The splash form doubles as the About window.
        frmSplash.Show()
    End Sub

    Private Sub frmMain_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        ' The LoadingComplete check keeps minimize events during startup from reaching the splash
        ' form. After loading, minimizing enables Timer2 on the splash form.
        If LoadingComplete Then
            If Me.WindowState = FormWindowState.Minimized Then
                frmSplash.Timer2.Enabled = True
            End If
        End If
    End Sub


    ''' <summary>
    ''' The help file is looked up in the program's startup folder, and the form's own help opens at
    ''' the table of contents.
    ''' </summary>
    Private Sub LinkToHelp()

        'To do this with this program, add a helpprovider to all forms, then set the first one at startup to:
        HelpProvider1.HelpNamespace = Application.StartupPath & "\sednterp.chm"
        HelpProvider1.SetHelpNavigator(Me, HelpNavigator.TableOfContents)

    End Sub

    Private Sub chkMWfromSD_Click(sender As Object, e As EventArgs) Handles chkMWfromSD.Click

        ' The sample is marked dirty only when the MW state actually changes, so clicking an
        ' already selected option does not trigger the save prompt.
        If CurrentSample.MWState <> CSample.sampMWState.sampSoverD Then SetSampleIsDirty()

        CurrentSample.MWState = CSample.sampMWState.sampSoverD

        ' ApplyDiffExptInfo runs before txtMWfromSD is read, so the molecular weight stored is the
        ' value present after that call.
        ApplyDiffExptInfo()

        CurrentSample.MW = txtMWfromSD.Value

        ShowMWState(CurrentSample.MWState)

        ' A zero MW means there is not yet enough data. The user is sent to the experiments tab,
        ' and the diffusion sub-tab (2) is shown when the velocity experiment's SState is expUser,
        ' otherwise the velocity sub-tab (0).
        If txtMWfromSD.Value = 0 Then
            tabMain.SelectedIndex = 2 'switch to experiments form
            If CurrentVelExp.SState = CVelocityExperiment.expSState.expUser Then
                tabExperimentTypes.SelectedIndex = 2 'show Diffusion Experiment data
            Else
                tabExperimentTypes.SelectedIndex = 0 'show Velocity Experiment data
            End If
        End If
    End Sub

    Private Sub txtNewBufpH_ValueChanged(newValue As Double) Handles txtNewBufpH.ValueChanged
        'it might get this message before the current database is set
        WorkingBuffer.pH = txtNewBufpH.Value
    End Sub

    Private Sub txtS20wFromVel_Validating(sender As Object, e As CancelEventArgs) Handles txtS20wFromVel.Validating
        ' Runs on every validation, even if the value did not change. The state becomes expUser,
        ' the typed s20,w is stored, and the text turns dark green to show a user-entered value.
        CurrentVelExp.S020wState = CVelocityExperiment.expS020wState.expUser
        CurrentVelExp.S20w = txtS20wFromVel.Value
        txtS20wFromVel.ForeColor = Color.FromArgb(0, 128, 0)
    End Sub

    Private Sub txtD20wFromVel_Validating(sender As Object, e As CancelEventArgs) Handles txtD20wFromVel.Validating
        ' Same as the s20,w handler, for the D20,w value of the velocity experiment.
        CurrentVelExp.D020wState = CVelocityExperiment.expD020wState.expUser
        CurrentVelExp.D20w = txtD20wFromVel.Value
        txtD20wFromVel.ForeColor = Color.FromArgb(0, 128, 0)
    End Sub

    Private Sub txtD20wFromDiff_Validating(sender As Object, e As CancelEventArgs) Handles txtD20wFromDiff.Validating
        'no need to check on/off flag, because defaults to false
        'this also does not have two states, it affects both vel and diff

        CurrentDiffExp.D020wState = CVelocityExperiment.expD020wState.expUser
        CurrentDiffExp.D20w = txtD20wFromDiff.Value
        txtD20wFromDiff.ForeColor = Color.FromArgb(0, 128, 0)

    End Sub

    ''' <summary>
    ''' Maps the tab being selected to a help topic anchor, so F1 on this tab control opens the
    ''' matching section. An index outside 0 to 3 leaves the previous keyword in place.
    ''' </summary>
    Private Sub tbCompositionMain_Selecting(sender As Object, e As TabControlCancelEventArgs) Handles tbCompositionMain.Selecting
        Select Case e.TabPageIndex
            Case 0
                HelpProvider1.SetHelpKeyword(tbCompositionMain, "The_Sample_Composition_Form.html")
            Case 1
                HelpProvider1.SetHelpKeyword(tbCompositionMain, "The_Sample_Composition_Form.html#AbsorbanceTab")
            Case 2
                HelpProvider1.SetHelpKeyword(tbCompositionMain, "The_Sample_Composition_Form.html#ChargeTab")
            Case 3
                HelpProvider1.SetHelpKeyword(tbCompositionMain, "The_Sample_Composition_Form.html#dndcTab")
        End Select
    End Sub

    ''' <summary>
    ''' Only the first two tabs have topics; any other index keeps the last keyword set.
    ''' </summary>
    Private Sub tabComposition_Selecting(sender As Object, e As TabControlCancelEventArgs) Handles tabComposition.Selecting
        Select Case e.TabPageIndex
            Case 0
                HelpProvider1.SetHelpKeyword(tabComposition, "The_Sample_Composition_Form.html")
            Case 1
                HelpProvider1.SetHelpKeyword(tabComposition, "The_Sample_Composition_Form.html#Conjugates")

        End Select
    End Sub


    Private Sub mnuHelpContents_Click(sender As Object, e As EventArgs) Handles mnuHelpContents.Click
        ' On Error Resume Next keeps a missing or unreadable help file from raising an error; the
        ' click then does nothing.
        On Error Resume Next
        Help.ShowHelp(Me, HelpProvider1.HelpNamespace, HelpNavigator.TableOfContents)
    End Sub

    Private Sub mnuHelpIndex_Click(sender As Object, e As EventArgs) Handles mnuHelpIndex.Click
        On Error Resume Next
        Help.ShowHelp(Me, HelpProvider1.HelpNamespace, HelpNavigator.Index)
    End Sub

    Private Sub mnuHelpSearch_Click(sender As Object, e As EventArgs) Handles mnuHelpSearch.Click
        On Error Resume Next
        ' The Find navigator with an empty parameter opens the help search pane without a search
        ' term.
        Help.ShowHelp(Me, HelpProvider1.HelpNamespace, HelpNavigator.Find, "")
    End Sub


    Private Sub chkAddCovolume_CheckedChanged(sender As Object, e As EventArgs) Handles chkAddCovolume.CheckedChanged
        ' mblnSettingButtons is true while the form sets the check boxes itself. The early exit
        ' stops those programmatic changes from being written back and from triggering a
        ' recalculation.
        If mblnSettingButtons Then Exit Sub

        Dim State As Boolean = chkAddCovolume.Checked

        WorkingSample.Polypeptide.AddCovolume = State
        UpdateSampleCompositionCalcs()
    End Sub

    ''' <summary>
    ''' Same guard and update as the covolume box, for the terminii flag.
    ''' </summary>
    Private Sub chkAddTerminii_CheckedChanged(sender As Object, e As EventArgs) Handles chkAddTerminii.CheckedChanged
        If mblnSettingButtons Then Exit Sub

        Dim State As Boolean = chkAddTerminii.Checked

        WorkingSample.Polypeptide.AddTerminii = State
        UpdateSampleCompositionCalcs()

    End Sub

    Private Sub txtD2O18_Validating(sender As Object, e As CancelEventArgs) Handles txtD2O18.Validating
        ' The three heavy-isotope percentages must not total more than 100. For example, 60 + 30 +
        ' 20 = 110 is rejected, and e.Cancel keeps focus in the field until the total is reduced.
        ' All three isotope fields run this same check.
        If txtD2O.Value + txtD2O18.Value + txtH2O18.Value > 100 Then
            MsgBox("The total content of heavy isotopes cannot exceed 100%!", MsgBoxStyle.Critical, TheProgram)
            e.Cancel = True
        End If
    End Sub

    Private Sub txtD2O_Validating(sender As Object, e As CancelEventArgs) Handles txtD2O.Validating
        If txtD2O.Value + txtD2O18.Value + txtH2O18.Value > 100 Then
            MsgBox("The total content of heavy isotopes cannot exceed 100%!", MsgBoxStyle.Critical, TheProgram)
            e.Cancel = True
        End If
    End Sub

    Private Sub cmdRecalcDnDc_Click(sender As Object, e As EventArgs) Handles cmdRecalcDnDc.Click
        UpdateSampleDnDcCalcs()
    End Sub

    Private Sub txtH2O18_Validating(sender As Object, e As CancelEventArgs) Handles txtH2O18.Validating
        If txtD2O.Value + txtD2O18.Value + txtH2O18.Value > 100 Then
            MsgBox("The total content of heavy isotopes cannot exceed 100%!", MsgBoxStyle.Critical, TheProgram)
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Always sets DBPath. It returns False only when the chosen folder already holds a
    ''' sednterp3.db, which is then used as it is. Cancelling, an empty selection, a successful copy
    ''' and a failed copy all return True; cancel and failure keep the copy in the program folder.
    ''' </summary>
    Friend Function MoveDb() As Boolean
        FolderBrowserDialog1.ShowNewFolderButton = True
        FolderBrowserDialog1.Description = "Set Folder for SEDNTERP Database file"
        FolderBrowserDialog1.RootFolder = Environment.SpecialFolder.MyComputer
        If FolderBrowserDialog1.ShowDialog() <> DialogResult.OK OrElse FolderBrowserDialog1.SelectedPath = "" Then
            DBPath = My.Application.Info.DirectoryPath & "\sednterp3.db"
            Return True
        End If
        If My.Computer.FileSystem.FileExists(FolderBrowserDialog1.SelectedPath & "\sednterp3.db") Then
            MsgBox("A SEDNTERP database file already exists in that folder. It will not be over-written, but it will be used and set as the default database",
                    MsgBoxStyle.Information, TheProgram)
            DBPath = FolderBrowserDialog1.SelectedPath & "\sednterp3.db"
            Return False
        End If

        'for now just try to copy to that folder
        Try
            ' The False overwrite argument makes the copy throw rather than replace an existing
            ' file, which the Catch turns into a fallback to the program folder.
            My.Computer.FileSystem.CopyFile(My.Application.Info.DirectoryPath & "\" & "sednterp3.db", FolderBrowserDialog1.SelectedPath & "\sednterp3.db", False)
            DBPath = FolderBrowserDialog1.SelectedPath & "\sednterp3.db"
            Return True
        Catch ex As Exception
            MsgBox("Unable to copy database file due to " & ex.Message & "exception. The database in the program folder will be used.", MsgBoxStyle.Exclamation, TheProgram)
            DBPath = My.Application.Info.DirectoryPath & "\sednterp3.db"
            Return True
        End Try
    End Function

    ''' <summary>
    ''' Tries the saved setting first. If that file is missing, it tries the roaming AppData
    ''' sednterp3 folder, then Documents, then the program folder, and otherwise leaves the choice
    ''' to the open-database menu handler. Each fallback that finds a file writes its path back to
    ''' the settings, so later runs take the first branch.
    ''' </summary>
    Friend Sub CheckDBPath()

        DBPath = My.Settings.DatabasePath

        If Not My.Computer.FileSystem.FileExists(DBPath) Then
            'try stored location in roaming application data folder
            If My.Computer.FileSystem.FileExists(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\sednterp3\sednterp3.db") Then
                DBPath = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\sednterp3\sednterp3.db"
                My.Settings.DatabasePath = DBPath
            ElseIf My.Computer.FileSystem.FileExists(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\sednterp3.db") Then
                'user already has his database, don't aks him to move it
                DBPath = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\sednterp3.db"
                My.Settings.DatabasePath = DBPath
            ElseIf My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\sednterp3.db") Then

                'ask user if they want to move it
                If My.Settings.AskedMoveDB = False Then
                    ' The move question is offered only while AskedMoveDB is False, and it applies
                    ' only when the database is found in the program folder.
                    If MsgBox("SEDNTERP will run correctly as currently installed, but keeping the database file in the program installation folder may mean that the information that you add to it about your own samples, buffers, and experiments will not get backed up by your backup software.  Therefore it is recommended to move the database to a folder that will definitely be backed up (and for which you have read/write permission), such as your Documents folder.  (Unfortunately the Microsoft Visual Studio Installer cannot do this for all computer configurations.)  Furthermore, if you want multiple people in your lab to be able to share your database, then you will need to relocate it to some folder that all those users can access (and write to).  Do you want to move the database file to a new location?", MsgBoxStyle.YesNo, "One-Time SEDNTERP Setup Question") = MsgBoxResult.Yes Then
                        ' MoveDb has already set DBPath on every outcome, so both branches store
                        ' the same thing whatever it returns.
                        If MoveDb() Then
                            My.Settings.DatabasePath = DBPath
                        Else
                            My.Settings.DatabasePath = DBPath
                        End If
                    Else
                        DBPath = My.Application.Info.DirectoryPath & "\sednterp3.db"
                        My.Settings.DatabasePath = DBPath
                    End If
                Else
                    DBPath = My.Application.Info.DirectoryPath & "\sednterp3.db"
                    My.Settings.DatabasePath = DBPath
                End If
            Else
                mnuOpenDatabase.PerformClick()
            End If
        End If
        ' Set and saved on every run, whichever branch was taken, so the move question can appear
        ' on one run at most.
        My.Settings.AskedMoveDB = True
        My.Settings.Save()

    End Sub

    ''' <summary>
    ''' Entering any of the wavelength, temperature or buffer refractive index inputs clears the
    ''' derived dn/dc and fringe boxes, so old results are not shown beside new inputs. The three
    ''' handlers do the same thing.
    ''' </summary>
    Private Sub txtDndcLambda_Enter(sender As Object, e As EventArgs) Handles txtDndcLambda.Enter
        txtDndc2.Clear()
        txtFringes.Clear()
    End Sub

    Private Sub txtDnDcTemp_Enter(sender As Object, e As EventArgs) Handles txtDnDcTemp.Enter
        txtDndc2.Clear()
        txtFringes.Clear()
    End Sub

    Private Sub txtBufferRI_Enter(sender As Object, e As EventArgs) Handles txtBufferRI.Enter
        txtDndc2.Clear()
        txtFringes.Clear()
    End Sub


End Class
