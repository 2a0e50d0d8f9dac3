
''' <summary>Saving and loading records through the program's own dialogs, the File menu and the editor.</summary>
<Collection("Main window")>
Public Class SaveTests

    ''' <summary>Opens the save dialog with the main window's button and works in it; other boxes get OK.</summary>
    Private Shared Function InSaveDialog(open As Action, work As Action(Of frmSaveToDatabase), Optional answer As DialogResult = DialogResult.OK) As List(Of String)
        ' The work runs inside a nested Answering call, so the boxes it raises get the given
        ' answer and their strings go into the returned list. Every other form shown while open
        ' runs just gets OK. Callers pass Yes to confirm an overwrite or a delete, and Cancel to
        ' take the date fallback. Pressing cmdClose afterwards ends the save dialog, which lets
        ' the open action return.
        Dim said As New List(Of String)
        MainWindow.Answering(Sub(f)
                                 If TypeOf f Is frmSaveToDatabase Then
                                     Dim d As frmSaveToDatabase = DirectCast(f, frmSaveToDatabase)
                                     said.AddRange(MainWindow.Answering(answer, Sub() work(d)))
                                     ' Closing the dialog is what ends its modal loop. Without it,
                                     ' the button press in open would not come back.
                                     d.cmdClose.PerformClick()
                                 Else
                                     f.DialogResult = DialogResult.OK
                                 End If
                             End Sub, open)
        Return said
    End Function

    ''' <summary>
    ''' Composition of GGA, with its mass sent back to the sample. The sample is saved, the main
    ''' window is cleared, the database is read again, and the record is then picked from the list.
    ''' What was computed has to come back from the database, not from memory.
    ''' </summary>
    <Fact>
    Public Sub SampleWithItsCompositionSurvivesSaveAndReload()
        Dim main As frmMain = MainWindow.Fresh()
        MainWindow.PasteSequence(main, "GGA")
        ' With this box ticked, OK on the composition writes the computed mass into the sample's
        ' MW. That is the value captured on the next line.
        main.chkReturnMr.Checked = True
        main.cmdCompositionOk.PerformClick()
        Dim mass As Double = CurrentSample.MW
        ' A trailing "*" on the sample tab marks unsaved changes. After the save it must be gone.
        Assert.EndsWith("*", main.tabMain.TabPages(0).Text)
        InSaveDialog(Sub() main.cmdSaveSample.PerformClick(), Sub(d)
                                                                    d.cmbSampleName.Text = "Saved GGA"
                                                                    d.cmdSaveSample.PerformClick()
                                                                End Sub)
        Assert.Equal(mass, CDbl(Scalar("SELECT MW FROM Samples WHERE Name = 'Saved GGA'")), 6)
        ' GGA is two G residues and one A, so the stored Moles rows add up to 2 + 1 = 3.
        Assert.Equal(3L, CLng(Scalar("SELECT SUM(Moles) FROM PeptideComposition p JOIN Samples s ON p.SampleId = s.id WHERE s.Name = 'Saved GGA'")))
        Assert.DoesNotContain("*", main.tabMain.TabPages(0).Text)
        ' New clears the working sample and ReadDatabaseAgain reloads the lists. The checks below
        ' can then only pass through the saved record.
        main.mnuFileNew.PerformClick()
        MainWindow.ReadDatabaseAgain()
        Dim id As Long = CLng(Scalar("SELECT id FROM Samples WHERE Name = 'Saved GGA'"))
        ' The list index is found from the record id in SampleListIds. Any box raised by changing
        ' the selection is answered OK.
        MainWindow.Answering(DialogResult.OK, Sub() main.cmbSampleName.SelectedIndex = Array.IndexOf(SampleListIds, id))
        Assert.Equal(mass, main.txtMW.Value, 4)
        Assert.Equal(3.0, CurrentSample.Polypeptide.CountAA)
    End Sub

    ''' <summary>
    ''' One sample record goes through each dialog action: first save, overwrite, rename and delete.
    ''' The same id is kept throughout.
    ''' </summary>
    <Fact>
    Public Sub OverwriteAfterConfirmationAndRenameAndDelete()
        Dim main As frmMain = MainWindow.Fresh()
        ' Raising Click runs the box's click handler the way a user's click would, which unlocks
        ' typing a known MW.
        MainWindow.Raise(main.chkMWKnown, "Click")
        MainWindow.Type(main.txtMW, "12345")
        InSaveDialog(Sub() main.cmdSaveSample.PerformClick(), Sub(d)
                                                                    d.cmbSampleName.Text = "To change"
                                                                    d.cmdSaveSample.PerformClick()
                                                                End Sub)
        ' After the first save the current sample carries the database id it was given. A positive
        ' id shows it was stored.
        Dim id As Long = CurrentSample.ID
        Assert.True(id > 0)
        MainWindow.Type(main.txtMW, "23456")
        ' The dialog still holds the current name, so saving again hits an existing record. Yes
        ' answers the over-write question, and the row with the same id takes MW 23456.
        Dim said As List(Of String) = InSaveDialog(Sub() main.cmdSaveSample.PerformClick(), Sub(d) d.cmdSaveSample.PerformClick(), DialogResult.Yes)
        Assert.Contains(said, Function(s) s.Contains("over-write"))
        Assert.Equal(23456.0, CDbl(Scalar("SELECT MW FROM Samples WHERE id = " & id)))
        InSaveDialog(Sub() main.cmdSaveSample.PerformClick(), Sub(d)
                                                                    d.txtNewRecordName.Text = "Renamed"
                                                                    ' Rename works from the new-name box on the current
                                                                    ' record. The id is unchanged and only Name differs.
                                                                    d.cmdRename.PerformClick()
                                                                End Sub)
        Assert.Equal("Renamed", CStr(Scalar("SELECT Name FROM Samples WHERE id = " & id)))
        ' Delete is confirmed with Yes. The row stays in Samples with Active = 0 and drops out of
        ' the id list behind the sample combo.
        InSaveDialog(Sub() main.cmdSaveSample.PerformClick(), Sub(d) d.cmdDelete.PerformClick(), DialogResult.Yes)
        Assert.Equal(0L, CLng(Scalar("SELECT Active FROM Samples WHERE id = " & id)))
        Assert.DoesNotContain(id, SampleListIds)
    End Sub

    ''' <summary>
    ''' A velocity run typed with s* = 4.5 is saved. It is then redated through the dialog's
    ''' revised-date picker, and read back after the window is cleared and reloaded.
    ''' </summary>
    <Fact>
    Public Sub NewExperimentNeedsADateAndItsDateCanChange()
        Dim main As frmMain = MainWindow.Fresh()
        main.tabMain.SelectedIndex = 2
        main.tabExperimentTypes.SelectedIndex = 0
        MainWindow.Type(main.txtS, "4.5")
        ' The first press is refused until a date is set; Cancel takes today's date.
        Dim said As List(Of String) = InSaveDialog(Sub() main.cmdSaveVelExp.PerformClick(), Sub(d)
                                                                                                ' Page 2 of the save dialog holds the
                                                                                                ' velocity-experiment controls used here.
                                                                                                d.tabMain.SelectedIndex = 2
                                                                                                d.cmbVelExpName.Text = "Run 1"
                                                                                                d.cmdSaveVel.PerformClick()
                                                                                            End Sub, DialogResult.Cancel)
        Assert.Contains(said, Function(s) s.Contains("must set an experiment date"))
        Dim id As Long = CurrentVelExp.ID
        ' Sstar is stored 1e-13 times the value typed, so 4.5 typed is stored as 4.5e-13. Scaling
        ' back gives 4.5 to six places.
        Assert.Equal(4.5, CDbl(Scalar("SELECT Sstar FROM VelocExperiment WHERE id = " & id)) * 1.0E+13, 6)
        InSaveDialog(Sub() main.cmdSaveVelExp.PerformClick(), Sub(d)
                                                                    d.tabMain.SelectedIndex = 2
                                                                    d.RevisedDatePicker.Value = New Date(2020, 5, 1)
                                                                    ' Change Date acts on the run already saved and
                                                                    ' current, found by the id read above.
                                                                    d.cmdChangeDate.PerformClick()
                                                                End Sub)
        ' Only the date part is compared, so any time of day the stored value carries does not
        ' matter.
        Assert.Equal(New Date(2020, 5, 1), CDate(Scalar("SELECT ExperimentDate FROM VelocExperiment WHERE id = " & id)).Date)
        main.mnuFileNew.PerformClick()
        MainWindow.ReadDatabaseAgain()
        MainWindow.Answering(DialogResult.OK, Sub() main.cmbVelExpName.SelectedIndex = Array.IndexOf(VelExpListIds, id))
        Assert.Equal(4.5, CurrentVelExp.Sstar * 1.0E+13, 6)
    End Sub

    ''' <summary>
    ''' Presses an "Evaluate" button, enters the points in the extrapolation form, fits them, returns the
    ''' slope over intercept to the sample and saves the series under the name in the save dialog.
    ''' </summary>
    Private Shared Sub FitAndSaveDilution(button As Control, points As Double(,), save As Action(Of frmSaveToDatabase))
        ' Every form opened while the button's Click runs comes to this handler. The extrapolation
        ' form is filled and fitted, its save dialog is given to the caller's action and then
        ' closed, and any other box gets OK.
        MainWindow.Answering(Sub(f)
                                 If TypeOf f Is frmExtrapolate Then
                                     Dim ex As frmExtrapolate = DirectCast(f, frmExtrapolate)
                                     ' The first array dimension gives the row count. With four
                                     ' points, i runs from 0 to 3 and four grid rows are added.
                                     For i As Integer = 0 To points.GetUpperBound(0)
                                         Dim row As Integer = ex.grdDataEntry.Rows.Add()
                                         ex.grdDataEntry.Rows(row).Cells(0).Value = points(i, 0)
                                         ex.grdDataEntry.Rows(row).Cells(1).Value = points(i, 1)
                                     Next
                                     ex.cmdFit.PerformClick()
                                     ' The box must be ticked before the series is saved, so that
                                     ' the slope over intercept of the fit is written back to the
                                     ' current sample.
                                     ex.chkReturnSampleKs.Checked = True
                                     ex.cmdSaveDilutionSeries.PerformClick()
                                 ElseIf TypeOf f Is frmSaveToDatabase Then
                                     save(DirectCast(f, frmSaveToDatabase))
                                     ' Closing the save dialog lets the press of
                                     ' cmdSaveDilutionSeries return to the extrapolation form.
                                     DirectCast(f, frmSaveToDatabase).cmdClose.PerformClick()
                                 Else
                                     f.DialogResult = DialogResult.OK
                                 End If
                             End Sub, Sub() MainWindow.Raise(button, "Click"))
    End Sub

    ''' <summary>
    ''' The fitted diffusion series is saved under a name. Its database id and its kD must both end
    ''' up on the current sample.
    ''' </summary>
    <Fact>
    Public Sub DiffusionDilutionSeriesIdReachesTheSample()
        Dim main As frmMain = MainWindow.Fresh()
        main.tabMain.SelectedIndex = 0
        ' The points lie exactly on D = 6 + 0.06 c: at c = 8, 6 + 0.48 = 6.48. So the slope is
        ' 0.06, the intercept is 6, and kD = 0.06 / 6 = 0.01.
        FitAndSaveDilution(main.chkEvaluateKD, {{1, 6.06}, {2, 6.12}, {4, 6.24}, {8, 6.48}}, Sub(d)
                                                                                                 d.cmbDDilutionName.Text = "D series"
                                                                                                 d.cmdSaveDDilution.PerformClick()
                                                                                             End Sub)
        Dim id As Long = CLng(Scalar("SELECT id FROM DilutionSeries WHERE Name = 'D series'"))
        Assert.Equal(id, CurrentSample.D_DilutionSeriesID)
        ' D = 6 (1 + 0.01 c): kD = slope / intercept.
        Assert.Equal(0.01, CurrentSample.KD, 9)
    End Sub

    ''' <summary>
    ''' The sedimentation series is checked in the database: its flag, its stored points and its
    ''' fit, as well as the id and ks returned to the sample.
    ''' </summary>
    <Fact>
    Public Sub SedimentationDilutionSeriesIsSavedWithItsPointsAndFit()
        Dim main As frmMain = MainWindow.Fresh()
        main.tabMain.SelectedIndex = 0
        ' The points fit s = 4.5 − 0.1 c: at c = 8, 4.5 − 0.8 = 3.7. The slope is −0.1 and the
        ' intercept is 4.5, so ks is about −0.0222.
        FitAndSaveDilution(main.chkEvaluateKs, {{1, 4.4}, {2, 4.3}, {4, 4.1}, {8, 3.7}}, Sub(d)
                                                                                              d.cmbSDilutionName.Text = "s series"
                                                                                              d.cmdSaveSDilution.PerformClick()
                                                                                          End Sub)
        Dim id As Long = CLng(Scalar("SELECT id FROM DilutionSeries WHERE Name = 's series'"))
        Assert.Equal(id, CurrentSample.s_DilutionSeriesID)
        ' IsDiffusion = 0 marks this as an s series. The D series from the other button is stored
        ' in the same table.
        Assert.Equal(0L, CLng(Scalar("SELECT IsDiffusion FROM DilutionSeries WHERE id = " & id)))
        ' One DilutionValues row is stored for each of the four entered points.
        Assert.Equal(4L, CLng(Scalar("SELECT COUNT(*) FROM DilutionValues WHERE SeriesId = " & id)))
        ' The sample's ks is the stored fit's slope over its intercept.
        Assert.Equal(CDbl(Scalar("SELECT Slope / Intercept FROM DilutionSeries WHERE id = " & id)), CurrentSample.Ks, 9)
    End Sub

    ''' <summary>
    ''' A velocity run may not be linked to an equilibrium run of another sample, and when that is
    ''' refused nothing is stored. It also covers an empty link choice, and overwriting a run after
    ''' a refused rename.
    ''' </summary>
    <Fact>
    Public Sub LinkToAnotherSamplesExperimentIsRefused()
        Dim main As frmMain = MainWindow.Fresh()
        ' An equilibrium experiment of one sample ...
        CurrentEqExp.SampleID = 1
        ' The equilibrium record is written straight through SaveEqExptRecord, not the dialog.
        ' FillExperimentLists then refreshes EqExpListIds so the new id can be looked up below.
        CurrentEqExp.ExperimentName = "Eq of sample 1"
        CurrentEqExp.ExpDate = Now
        Dim eqId As Long = SaveEqExptRecord(CurrentEqExp)
        FillExperimentLists()
        ' ... may not be linked to a velocity experiment without that sample.
        main.tabMain.SelectedIndex = 2
        MainWindow.Type(main.txtS, "4.5")
        Dim said As List(Of String) = InSaveDialog(Sub() main.cmdSaveVelExp.PerformClick(),
                                                   Sub(d)
                                                       d.tabMain.SelectedIndex = 2
                                                       d.cmbVelExpName.Text = "Run linked"
                                                       ' With a date set, the save is not refused for
                                                       ' lacking one. That leaves the link check as the
                                                       ' only thing that can refuse it.
                                                       d.VelExpDatePicker.Value = Today.AddDays(-1)
                                                       d.chkLinkEqExpt.Checked = True
                                                       ' The link combo is indexed by the position of eqId
                                                       ' in EqExpListIds, the list FillExperimentLists just
                                                       ' rebuilt.
                                                       d.cmbLinkEq.SelectedIndex = Array.IndexOf(EqExpListIds, eqId)
                                                       d.cmdSaveVel.PerformClick()
                                                   End Sub)
        Assert.Contains(said, Function(s) s.Contains("different sample"))
        ' A refused save writes no row under that name.
        Assert.Equal(0L, CLng(Scalar("SELECT COUNT(*) FROM VelocExperiment WHERE Name = 'Run linked'")))
        ' A link box ticked with nothing chosen stores no link. A stored run renamed and then refused
        ' is still that run: with its name typed back it is overwritten.
        said = InSaveDialog(Sub() main.cmdSaveVelExp.PerformClick(),
                            Sub(d)
                                ' Several steps run inside one dialog. First a save with an empty
                                ' buffer link, then a refused rename with a cross-sample link,
                                ' then the link untick and the kept name typed back. The final
                                ' save asks to over-write and gets Yes.
                                d.tabMain.SelectedIndex = 2
                                d.cmbVelExpName.Text = "Run kept"
                                d.VelExpDatePicker.Value = Today.AddDays(-1)
                                ' With nothing selected in the buffer list, ticking the link box
                                ' has no record to point at.
                                d.cmbLinkBuffer.SelectedIndex = -1
                                d.chkLinkBuffer.Checked = True
                                d.cmdSaveVel.PerformClick()
                                d.cmbVelExpName.Text = "Run linked"
                                d.chkLinkEqExpt.Checked = True
                                d.cmbLinkEq.SelectedIndex = Array.IndexOf(EqExpListIds, eqId)
                                d.cmdSaveVel.PerformClick()
                                d.chkLinkEqExpt.Checked = False
                                ' Typed into the combo's edit box, which chooses no list item.
                                Dim typed As Object = GetType(ComboBox).GetField("textbox_ctrl", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(d.cmbVelExpName)
                                DirectCast(typed, TextBox).Text = "Run kept"
                                d.cmdSaveVel.PerformClick()
                            End Sub, DialogResult.Yes)
        Assert.Contains(said, Function(s) s.Contains("over-write"))
        ' IFNULL counts a Buffer_ID of null and of 0 alike, so either way the empty link matches.
        Assert.Equal(1L, CLng(Scalar("SELECT COUNT(*) FROM VelocExperiment WHERE Name = 'Run kept' AND IFNULL(Buffer_ID, 0) = 0")))
        ' Exactly one row carries the name, so the last save overwrote "Run kept" and did not add
        ' a second one.
        Assert.Equal(1L, CLng(Scalar("SELECT COUNT(*) FROM VelocExperiment WHERE Name = 'Run kept'")))
    End Sub

    <Fact>
    Public Sub EditedReferenceValueIsUsedByTheNextCalculation()
        Dim main As frmMain = MainWindow.Fresh()
        ' The amino-acid editor opened from the menu comes to this handler. Its edits run inside a
        ' nested Answering that gives OK to the boxes they raise, and any other form gets OK.
        MainWindow.Answering(Sub(f)
                                 If TypeOf f Is frmDatabaseEdit Then
                                     Dim ed As frmDatabaseEdit = DirectCast(f, frmDatabaseEdit)
                                     MainWindow.Answering(DialogResult.OK, Sub()
                                                                               For Each row As DataGridViewRow In ed.grdRecordEdit.Rows
                                                                                   ' Methionine's Mr is set on the cell value directly.
                                                                                   ' No edit session is started.
                                                                                   If CStr(row.Cells("name").Value) = "Methionine" Then row.Cells("Mr").Value = 132.5
                                                                               Next
                                                                               ' Alanine's code retyped in lower case; Asparagine's "a" and Arginine's "asn" are refused, then Escape.
                                                                               For Each entry As String() In {({"Alanine", "nameone", "a"}), ({"Asparagine", "nameone", "a"}), ({"Arginine", "namethree", "asn"})}
                                                                                   ' First throws if no row has that name, so each
                                                                                   ' listed residue has to be in the grid.
                                                                                   ed.grdRecordEdit.CurrentCell = ed.grdRecordEdit.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells("name").Value) = entry(0)).Cells(entry(1))
                                                                                   ed.grdRecordEdit.BeginEdit(True)
                                                                                   ed.grdRecordEdit.EditingControl.Text = entry(2)
                                                                                   ' EndEdit returns False when the typed value is not
                                                                                   ' committed. CancelEdit then puts the old value
                                                                                   ' back, so the grid can move to the next cell.
                                                                                   If Not ed.grdRecordEdit.EndEdit() Then ed.grdRecordEdit.CancelEdit()
                                                                               Next
                                                                               ' Apply writes the grid to the database. Its message
                                                                               ' is answered OK by the enclosing Answering.
                                                                               ed.cmdApply.PerformClick()
                                                                           End Sub)
                                     ed.cmdDone.PerformClick()
                                 Else
                                     f.DialogResult = DialogResult.OK
                                 End If
                             End Sub, Sub() main.mnuUpdateAmino.PerformClick())
        Assert.Equal(132.5, CDbl(Scalar("SELECT Mr FROM Amino WHERE NameThree = 'MET'")))
        ' The rows with ids 1 to 3 concatenate one-letter and three-letter codes. "AALA" shows the
        ' lower-case "a" was stored as "A", and "RARG" and "NASN" show the refused entries left
        ' the old codes in place.
        Assert.Equal("AALA RARG NASN", CStr(Scalar("SELECT group_concat(nameone || namethree, ' ') FROM Amino WHERE id <= 3")))
        MainWindow.PasteSequence(main, "M")
        ' One residue's composition mass is its Mr plus 18.0153, the water that the assertion adds
        ' for the chain ends. Here that is 132.5 + 18.0153 = 150.5153.
        Assert.Equal(132.5 + 18.0153, main.txtMWFromComp.Value, 4)
        ' Cancel closes the composition without using it.
        main.cmdCompositionCancel.PerformClick()
    End Sub

    ''' <summary>
    ''' Sucrose is deactivated and undone, then Glycerol is deactivated and applied. Only Glycerol
    ''' ends up inactive, in the database and in the SolutesTable held in memory.
    ''' </summary>
    <Fact>
    Public Sub DeactivatedSoluteIsRetiredAndUndoKeepsAnother()
        Dim main As frmMain = MainWindow.Fresh()
        ' The helper makes a row current by matching its name cell. With no match, the current
        ' cell stays where it was.
        Dim pick As Action(Of frmDatabaseEdit, String) = Sub(ed, name)
                                                            For Each row As DataGridViewRow In ed.grdRecordEdit.Rows
                                                                If CStr(row.Cells("name").Value) = name Then ed.grdRecordEdit.CurrentCell = row.Cells("name")
                                                            Next
                                                        End Sub
        Try
            MainWindow.Answering(Sub(f)
                                     ' The cast assumes every form shown while the menu runs is
                                     ' the editor. Any other form would throw here.
                                     Dim ed As frmDatabaseEdit = DirectCast(f, frmDatabaseEdit)
                                     pick(ed, "Sucrose")
                                     ed.cmdDeactivate.PerformClick()
                                     ' Undo reverses the Sucrose deactivation before anything is
                                     ' applied. That is why Sucrose is still active = 1 below.
                                     ed.cmdUndo.PerformClick()
                                     pick(ed, "Glycerol")
                                     ed.cmdDeactivate.PerformClick()
                                     MainWindow.Answering(DialogResult.OK, Sub() ed.cmdApply.PerformClick())
                                     ed.cmdDone.PerformClick()
                                 End Sub, Sub() main.mnuUpdateSolutes.PerformClick())
            Assert.Equal(0L, CLng(Scalar("SELECT active FROM Solutes WHERE name = 'Glycerol'")))
            Assert.Equal(1L, CLng(Scalar("SELECT active FROM Solutes WHERE name = 'Sucrose'")))
            Assert.Empty(SolutesTable.Select("name = 'Glycerol'"))
        Finally
            ' Finally reactivates every solute and reloads, so the shared database is back as it
            ' was for the other tests in the collection.
            Scalar("UPDATE Solutes SET active = 1")
            MainWindow.ReadDatabaseAgain()
        End Try
    End Sub

    ''' <summary>
    ''' A Denaturant row added in the editor is stored with defaults for untouched cells and with
    ''' the id the database assigns. Switching tables after a refused edit keeps the Solutes and
    ''' RhoSeries views in line with their active rows.
    ''' </summary>
    <Fact>
    Public Sub RowAddedInTheEditorIsStoredWithItsDefaultsAndListed()
        Dim main As frmMain = MainWindow.Fresh()
        ' sqlite_sequence holds the last AUTOINCREMENT id for the table, so plus one is the id the
        ' next stored Denaturant row should get.
        Dim id As Long = CLng(Scalar("SELECT seq FROM sqlite_sequence WHERE name = 'Denaturant'")) + 1
        Dim solutes, densities As Integer
        Dim shown As Long
        Try
            MainWindow.Answering(Sub(f)
                                     Dim ed As frmDatabaseEdit = DirectCast(f, frmDatabaseEdit)
                                     ' Each time the cursor is left in the new row's empty v3 cell.
                                     Dim typeIn As Action(Of String, String) = Sub(column, text)
                                                                                   ' The new row is the grid's last row. Moving the
                                                                                   ' current cell to v3 afterwards ends the edit and
                                                                                   ' commits the text, and v3 is left untouched, so it
                                                                                   ' is stored as null.
                                                                                   ed.grdRecordEdit.CurrentCell = ed.grdRecordEdit.Rows(ed.grdRecordEdit.Rows.Count - 1).Cells(column)
                                                                                   ed.grdRecordEdit.BeginEdit(True)
                                                                                   ed.grdRecordEdit.EditingControl.Text = text
                                                                                   ed.grdRecordEdit.CurrentCell = ed.grdRecordEdit.Rows(ed.grdRecordEdit.Rows.Count - 1).Cells("v3")
                                                                               End Sub
                                     ed.cmdAdd.PerformClick()
                                     typeIn("name", "Formamide")
                                     ' Undo takes back the first added row. Only the second
                                     ' Formamide row reaches the database, with the expected id.
                                     ed.cmdUndo.PerformClick()
                                     ed.cmdAdd.PerformClick()
                                     typeIn("name", "Formamide")
                                     typeIn("g3", "0.9")
                                     MainWindow.Answering(DialogResult.OK, Sub() ed.cmdApply.PerformClick())
                                     ' After Apply, the grid's last row shows the id the database
                                     ' assigned. It is compared with the expected id after the
                                     ' handler returns.
                                     shown = CLng(ed.grdRecordEdit.Rows(ed.grdRecordEdit.Rows.Count - 1).Cells("id").Value)
                                     ' Index 2 of the table choice shows Solutes, the table whose
                                     ' active count is compared with the grid's row count below.
                                     ed.cmbTableChoice.SelectedIndex = 2
                                     solutes = ed.grdRecordEdit.Rows.Count
                                     ' KCl's refractive-index ID 0 is refused; the table switch drops it, though asked to save.
                                     ed.grdRecordEdit.CurrentCell = ed.grdRecordEdit.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells("name").Value) = "KCl").Cells("SoluteRefrIndexID")
                                     ed.grdRecordEdit.BeginEdit(True)
                                     ed.grdRecordEdit.EditingControl.Text = "0"
                                     ' Yes answers the save question raised by Apply and by the
                                     ' switch to the table at index 3, RhoSeries. The value 0
                                     ' still is not stored.
                                     MainWindow.Answering(DialogResult.Yes, Sub()
                                                                               ed.cmdApply.PerformClick()
                                                                               ed.cmbTableChoice.SelectedIndex = 3
                                                                           End Sub)
                                     densities = ed.grdRecordEdit.Rows.Count
                                     ed.cmdDone.PerformClick()
                                 End Sub, Sub() main.mnuUpdateDenaturants.PerformClick())
            ' The untouched cells show the editor's defaults: active 1 and Md 50.0. The 0.9 typed
            ' in g3 is kept, and v3 was never typed, so it stays null.
            Assert.Equal("Formamide 1 50.0 0.9 null", CStr(Scalar("SELECT name || ' ' || active || ' ' || Md || ' ' || g3 || ' ' || ifnull(v3, 'null') FROM Denaturant WHERE id = " & id)))
            Assert.Equal(id, shown)
            Assert.Equal(CLng(Scalar("SELECT COUNT(*) FROM Solutes WHERE active = 1")), CLng(solutes))
            Assert.Equal(CLng(Scalar("SELECT COUNT(*) FROM RhoSeries WHERE active = 1")), CLng(densities))
            Assert.Equal("null", CStr(Scalar("SELECT ifnull(SoluteRefrIndexID, 'null') FROM Solutes WHERE name = 'KCl'")))
            ' The main window's denaturant list is refreshed after Apply, so the new name appears
            ' without a reload.
            Assert.Contains("Formamide", main.cmbDenaturants.Items.Cast(Of String)())
        Finally
            ' Finally removes the added row and reloads, whatever happened above.
            Scalar("DELETE FROM Denaturant WHERE name = 'Formamide'")
            MainWindow.ReadDatabaseAgain()
        End Try
    End Sub

    ''' <summary>
    ''' pH 7.2 and then 6.5 are applied to the single Defaults row. The stored value, the editor's
    ''' row count and the in-memory DefaultpH are checked against the last value, 6.5.
    ''' </summary>
    <Fact>
    Public Sub AlteredProgramDefaultIsStoredAndUsed()
        Dim main As frmMain = MainWindow.Fresh()
        ' The original Defaults row values are copied before editing, so Finally can restore them.
        Dim defaults As Object() = DefaultsTable.Rows(0).ItemArray
        Dim rows As Integer
        Try
            MainWindow.Answering(Sub(f)
                                     Dim ed As frmDatabaseEdit = DirectCast(f, frmDatabaseEdit)
                                     MainWindow.Answering(DialogResult.OK, Sub()
                                                                               ' Typed into the pH cell of the single row, then changed again and applied again.
                                                                               For Each pH As String In {"7.2", "6.5"}
                                                                                   ed.grdRecordEdit.CurrentCell = ed.grdRecordEdit.Rows(0).Cells("pH")
                                                                                   ed.grdRecordEdit.BeginEdit(True)
                                                                                   ed.grdRecordEdit.EditingControl.Text = pH
                                                                                   ' EndEdit commits the typed pH to the grid before
                                                                                   ' Apply reads it.
                                                                                   ed.grdRecordEdit.EndEdit()
                                                                                   ed.cmdApply.PerformClick()
                                                                               Next
                                                                           End Sub)
                                     ' The editor shows one row both before and after the two
                                     ' applies.
                                     rows = ed.grdRecordEdit.Rows.Count
                                     ed.cmdDone.PerformClick()
                                 End Sub, Sub() main.mnuSaveDefaults.PerformClick())
            Assert.Equal(6.5, CDbl(Scalar("SELECT pH FROM Defaults")))
            Assert.Equal(1, rows)
            ' DefaultpH takes the applied value with no reload from the database.
            Assert.Equal(6.5, DefaultpH)
        Finally
            MainWindow.RestoreDefaults(defaults)
        End Try
    End Sub

    <Fact>
    Public Sub FileOpenRefusesAFileThatIsNotASednterpDatabase()
        Dim main As frmMain = MainWindow.Fresh()
        ' The Guid in "N" form, 32 digits without hyphens, gives each run its own temp file name.
        Dim other As String = IO.Path.Combine(IO.Path.GetTempPath(), "not-sednterp-" & Guid.NewGuid().ToString("N") & ".db")
        ' The file is a valid SQLite database, but it holds only a table that does not belong to
        ' the program.
        TestDatabase.Execute(other, "CREATE TABLE Something (x INTEGER)")
        ' The file is chosen, refused; "try again" (Yes) reopens the file dialog, which is cancelled.
        Dim dialogs As Integer = 0
        Dim said As List(Of String) = MainWindow.Answering(Sub(f)
                                                               ' Common file dialogs are matched by type name. The
                                                               ' first one selects the foreign file and the second
                                                               ' one is cancelled, which ends the retry loop.
                                                               If f.GetType().FullName.Contains("CommonDialog") Then
                                                                   dialogs += 1
                                                                   If dialogs = 1 Then MainWindow.ChooseFile(f, other) Else f.DialogResult = DialogResult.Cancel
                                                               Else
                                                                   ' Every other box gets Yes, including the refusal's
                                                                   ' "try again" question.
                                                                   f.DialogResult = DialogResult.Yes
                                                               End If
                                                           End Sub, Sub() main.mnuOpenDatabase.PerformClick())
        Assert.Contains(said, Function(s) s.Contains("not a SEDNTERP3 database"))
        ' After the refusal and the cancelled retry, the program still points at the database it
        ' started with.
        Assert.Equal(MainWindow.DatabasePath, DBPath)
    End Sub

    ''' <summary>
    ''' Buffer, equilibrium, diffusion and result records are each saved from their own page of the
    ''' save dialog. The typed values are then read back from their tables.
    ''' </summary>
    <Fact>
    Public Sub EveryOtherRecordKindSavedThroughTheDialog()
        Dim main As frmMain = MainWindow.Fresh()
        main.tabMain.SelectedIndex = 1
        MainWindow.Type(main.txtpH, "7.5")
        InSaveDialog(Sub() main.cmdSaveBuffer.PerformClick(), Sub(d)
                                                                    d.tabMain.SelectedIndex = 1
                                                                    d.cmbBufferName.Text = "Dialog buffer"
                                                                    d.cmdSaveBuffer.PerformClick()
                                                                End Sub)
        Assert.Equal(7.5, CDbl(Scalar("SELECT pH FROM Buffers WHERE Name = 'Dialog buffer'")))
        main.tabMain.SelectedIndex = 2
        main.tabExperimentTypes.SelectedIndex = 1
        MainWindow.Type(main.txtRPM, "20000")
        InSaveDialog(Sub() main.cmdSaveEqExp.PerformClick(), Sub(d)
                                                                   d.tabMain.SelectedIndex = 3
                                                                   d.cmbEqExpName.Text = "Dialog eq"
                                                                   d.EqExpDatePicker.Value = New Date(2019, 3, 4)
                                                                   d.cmdSaveEq.PerformClick()
                                                               End Sub)
        Assert.Equal(20000.0, CDbl(Scalar("SELECT RPM FROM EquilExperiment WHERE Name = 'Dialog eq'")))
        Assert.Equal(New Date(2019, 3, 4), CDate(Scalar("SELECT ExperimentDate FROM EquilExperiment WHERE Name = 'Dialog eq'")).Date)
        main.tabExperimentTypes.SelectedIndex = 2
        ' Measured D is chosen, so the typed 6 is taken as the experiment's D.
        main.optMeasuredD.Checked = True
        MainWindow.Type(main.txtDiffD, "6")
        InSaveDialog(Sub() main.cmdSaveDiffExp.PerformClick(), Sub(d)
                                                                     d.tabMain.SelectedIndex = 4
                                                                     d.cmbDiffExpName.Text = "Dialog diff"
                                                                     d.DiffExpDatePicker.Value = New Date(2019, 3, 5)
                                                                     d.cmdSaveDiff.PerformClick()
                                                                 End Sub)
        ' Dstar is stored 1e-7 times the value typed, so 6 is stored as 6e-7.
        Assert.Equal(6.0, CDbl(Scalar("SELECT Dstar FROM DiffExperiment WHERE Name = 'Dialog diff'")) * 10000000.0, 6)
        InSaveDialog(Sub() main.cmdSaveResult.PerformClick(), Sub(d)
                                                                    d.tabMain.SelectedIndex = 5
                                                                    d.cmbResultName.Text = "Dialog result"
                                                                    d.cmdSaveResult.PerformClick()
                                                                End Sub)
        Dim resultId As Long = CLng(Scalar("SELECT id FROM Results WHERE Name = 'Dialog result'"))
        ' After the save, the current result carries the id of the newly stored Results row.
        Assert.Equal(resultId, CLng(CurrentResults.ID))
    End Sub
End Class
