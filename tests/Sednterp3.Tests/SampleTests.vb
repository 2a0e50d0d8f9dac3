''' <summary>The Sample tab and its composition panel, through the main form's own handlers.</summary>
<Collection("Main window")>
Public Class SampleTests

    ' Shipped residue values (src/sednterp3.sql).
    Private Const GlyMr As Double = 57.0519, AlaMr As Double = 71.0788, Water As Double = 18.0153

    ''' <summary>Opens the composition panel and enters a sequence through the sequence dialog.</summary>
    Private Shared Function Compose(sequence As String, Optional respond As Action(Of Form) = Nothing) As frmMain
        ' Each call starts from a new record in the shared window.
        Dim main As frmMain = MainWindow.Fresh()
        MainWindow.Raise(main.chkMWfromComp, "Click")
        ' Each modal form is handed over once. The sequence dialog gets the sequence, and any
        ' other form, such as a question the sequence raises, goes to respond when one is given.
        MainWindow.Answering(Sub(f)
                                 If TypeOf f Is frmSeq Then
                                     ' The line end matches how the box holds its text.
                                     DirectCast(f, frmSeq).txtSeq.Text = sequence & vbCrLf
                                     DirectCast(f, frmSeq).cmdOk.PerformClick()
                                 ElseIf respond IsNot Nothing Then
                                     respond(f)
                                 End If
                             End Sub, Sub() main.cmdPeptideEdit.PerformClick())
        Return main
    End Function

    ''' <summary>
    ''' Returns the count cell's text for the row whose first cell equals the code. A row with no
    ''' count gives "", while a missing row gives Nothing, so the two cases stay apart.
    ''' </summary>
    Private Shared Function Moles(main As frmMain, nameThree As String) As String
        For Each row As DataGridViewRow In main.grdAmino.Rows
            If CStr(row.Cells(0).FormattedValue) = nameThree Then Return CStr(row.Cells(2).FormattedValue)
        Next
        Return Nothing
    End Function

    <Fact>
    Public Sub TypedMolarMass()
        Dim main As frmMain = MainWindow.Fresh()
        ' Raise gives the check box's Click, as the user's click would, which sets the molar mass
        ' to be typed.
        MainWindow.Raise(main.chkMWKnown, "Click")
        ' Type sets the text, then raises Leave, Validating and Validated, as leaving the box
        ' does.
        MainWindow.Type(main.txtMW, "66000")
        Assert.Equal(66000.0, CurrentSample.MW)
        Assert.Equal(CSample.sampMWState.sampExact, CurrentSample.MWState)
    End Sub

    <Fact>
    Public Sub SequenceGivesMolarMassAndVbarAndReturnsThemToTheSample()
        Dim main As frmMain = Compose("GGA")
        Assert.Equal("2", Moles(main, "GLY"))
        Assert.Equal("1", Moles(main, "ALA"))
        ' 2 × 57.0519 + 71.0788 + 18.0153 = 203.1979. One water is added for the chain's termini.
        Dim mass As Double = 2 * GlyMr + AlaMr + Water
        Assert.Equal(mass, main.txtMWFromComp.Value, 4)
        ' Residue volumes plus the termini's volume and the covolume, over the mass with one water.
        Dim vbar25 As Double = (2 * GlyMr * 0.64 + AlaMr * 0.74 + TerminiiVolume + Covolume) / mass
        ' 2 × 57.0519 × 0.64 + 71.0788 × 0.74 = 125.6247, plus the termini and covolume terms, all
        ' over 203.1979.
        Assert.Equal(vbar25, main.txtVbarFromComp.Value, 5)
        ' Hydration: mol water per residue times 18.0153 over the residues' mass.
        Assert.Equal((2 * 1 + 1.5) * Water / (2 * GlyMr + AlaMr), main.txtDelta1FromComp.Value, 4)
        ' All three return boxes are checked, so OK copies the mass, the vbar and the hydration to
        ' the sample.
        main.chkReturnMr.Checked = True
        main.chkReturnVbar.Checked = True
        main.chkReturnHydration.Checked = True
        main.cmdCompositionOk.PerformClick()
        Assert.Equal(mass, CurrentSample.MW, 4)
        Assert.Equal(CSample.sampMWState.sampComposition, CurrentSample.MWState)
        ' The composition's vbar is a 25 C value: 20 C is 0.000425 x 5 lower.
        Assert.Equal(vbar25 - 0.000425 * 5, main.txtVbar.Value, 5)
        ' The hydration's state records that it came from the composition, like the molar mass
        ' state above.
        Assert.Equal(CSample.sampDelta1State.sampComposition, CurrentSample.Delta1State)
    End Sub

    <Fact>
    Public Sub ResequencingDropsResiduesNoLongerInTheSequence()
        Dim main As frmMain = Compose("GGA")
        ' OK closes the panel with GGA stored, so reopening starts from that composition.
        main.cmdCompositionOk.PerformClick()
        MainWindow.Raise(main.chkMWfromComp, "Click")
        MainWindow.Answering(Sub(f)
                                 DirectCast(f, frmSeq).txtSeq.Text = "GG" & vbCrLf
                                 DirectCast(f, frmSeq).cmdOk.PerformClick()
                             End Sub, Sub() main.cmdPeptideEdit.PerformClick())
        ' The ALA row stays in the grid, but its count cell is empty.
        Assert.Equal("", Moles(main, "ALA"))
        ' The stored counts sum to two, so ALA's old count of one is gone and not just hidden.
        Assert.Equal(2.0, AminoMoles.Sum())
        ' 2 × 57.0519 + 18.0153 = 132.1191.
        Assert.Equal(2 * GlyMr + Water, main.txtMWFromComp.Value, 4)
    End Sub

    <Fact>
    Public Sub CysteinesBecomeDisulfidesAsAnsweredAndUnknownLettersAreSkipped()
        ' The answer OK accepts the number of cysteines offered for disulfides.
        Dim main As frmMain = Compose("CCCGX", Sub(f) f.DialogResult = DialogResult.OK)
        ' The question offers the largest even number, 2: one disulfide and one free cysteine.
        Assert.Equal("1", Moles(main, "CYS"))
        ' One disulfide entry and one free cysteine. X matches no residue row and adds nothing to
        ' the mass.
        Assert.Equal("1", Moles(main, "CY2"))
        Assert.Equal(103.1388 + 204.2618 + GlyMr + Water, main.txtMWFromComp.Value, 4)
        Assert.Equal(120.0, main.txtExtinction1.Value)
    End Sub

    <Fact>
    Public Sub ChargeFollowsTheSideChainAndTerminusRules()
        Dim main As frmMain = Compose("DK")
        ' The pH is read from the form's box, so the expected charges follow whatever pH the form
        ' holds.
        Dim pH As Double = main.txtChargepH.Value
        ' This is the deprotonated fraction, taken as negative. At pH 7, 10^(7 − 3.65) ≈ 2239, so
        ' the charge is about −(1 − 1/2240) ≈ −0.9996.
        Dim asp As Double = -(1 - 1 / (1 + 10 ^ (pH - 3.65)))
        ' At pH 7, 10^(7 − 10.53) ≈ 0.0003, so lysine carries about +0.9997.
        Dim lys As Double = 1 / (1 + 10 ^ (pH - 10.53))
        ' The terminal groups use the polypeptide's own pKa fields rather than constants.
        Dim cTerm As Double = -(1 - 1 / (1 + 10 ^ (pH - WorkingSample.Polypeptide.pKaCarboxy)))
        Dim nTerm As Double = 1 / (1 + 10 ^ (pH - WorkingSample.Polypeptide.pKaAmino))
        Assert.Equal(asp + lys + cTerm + nTerm, main.txtCharge.Value, 4)
        ' A blocked C terminus leaves the N terminus's positive charge.
        main.chkCTermTitrate.Checked = False
        Assert.Equal(asp + lys + nTerm, main.txtCharge.Value, 4)
        main.chkNTermTitrate.Checked = False
        Assert.Equal(asp + lys, main.txtCharge.Value, 4)
        main.chkCTermTitrate.Checked = True
        ' Both termini are titrated again, so the pI and the curve below use the full set of
        ' groups.
        main.chkNTermTitrate.Checked = True
        ' With one acidic and one basic side chain plus both termini, the pI falls between 5 and
        ' 8.
        Assert.InRange(main.txtpI.Value, 5.0, 8.0)
        Assert.True(main.chrtTitration.Series(0).Points.Count > 10)
    End Sub

    <Fact>
    Public Sub OligomerAndChainsScaleTheMass()
        Dim main As frmMain = Compose("GGA")
        Dim monomer As Double = main.txtMWFromComp.Value
        main.txtPeptideNMer.Text = "3"
        ' Validated is raised as leaving the box raises it, so the typed count reaches the form.
        MainWindow.Raise(main.txtPeptideNMer, "Validated")
        ' Checking the box applies the count of three: 3 × 203.1979 = 609.5937.
        main.chkPeptideNMer.Checked = True
        Assert.Equal(3 * monomer, main.txtMWFromComp.Value, 3)
        ' The oligomer is switched off first, so only the chain count changes the mass.
        main.chkPeptideNMer.Checked = False
        main.txtChainNumber.Text = "2"
        MainWindow.Raise(main.txtChainNumber, "Validated")
        ' A second chain adds a second water for its termini.
        Assert.Equal(monomer + Water, main.txtMWFromComp.Value, 4)
    End Sub

    <Fact>
    Public Sub DenaturantCorrectsVbar()
        Dim main As frmMain = Compose("GGA")
        Dim plain As Double = main.txtVbarFromComp.Value
        ' The denaturant is picked by its item text rather than by a fixed index.
        main.cmbDenaturants.SelectedIndex = main.cmbDenaturants.Items.IndexOf("8 M urea")
        main.chkDenature.Checked = True
        Assert.Equal("8 M urea", CurrentDenaturant.Name)
        ' v -= (1/RhoMin - v3) (Md [(residues - 1)/2 + aromatics] / M - delta1 g3)
        Dim mass As Double = 2 * GlyMr + AlaMr + Water
        ' For GGA, (residues − 1)/2 + aromatics = (3 − 1)/2 + 0 = 1, the factor beside 60.055. The
        ' mass is 203.1979.
        Dim expected As Double = plain - (1 / 1.1152 - 0.763) * (60.055 * 1 / mass - WorkingSample.Delta1 * 0.752)
        Assert.Equal(expected, main.txtVbarFromComp.Value, 5)
        main.chkDenature.Checked = False
        ' Unchecking the denaturant restores the uncorrected value exactly.
        Assert.Equal(plain, main.txtVbarFromComp.Value, 6)
    End Sub

    <Fact>
    Public Sub VbarFromAStandardValueAtItsTemperature()
        Dim main As frmMain = MainWindow.Fresh()
        ' EnterStandard answers the standard-value dialog with 0.74 measured at 4 C.
        MainWindow.EnterStandard(main.chkVbarStandard, 0.74, 4)
        Assert.Equal(CSample.sampVbarState.sampStandard, CurrentSample.VBarState)
        ' Going from 4 C to 20 C adds 0.000425 × 16 = 0.0068, giving 0.7468.
        Assert.Equal(0.74 + 0.000425 * 16, CurrentSample.VBar20, 6)
        ' The box is compared to four places only, as it shows a rounded value.
        Assert.Equal(0.74 + 0.000425 * 16, main.txtVbar.Value, 4)
    End Sub

    <Fact>
    Public Sub HydrationStates()
        Dim main As frmMain = MainWindow.Fresh()
        ' The Known state is set by the click alone, before any value is typed.
        MainWindow.Raise(main.chkHydrKnown, "Click")
        Assert.Equal(CSample.sampDelta1State.sampExact, CurrentSample.Delta1State)
        MainWindow.Type(main.txtHydr, "0.35")
        Assert.Equal(CSample.sampDelta1State.sampExact, CurrentSample.Delta1State)
        Assert.Equal(0.35, CurrentSample.Delta1)
        MainWindow.Raise(main.chkHydrUnknown, "Click")
        Assert.Equal(CSample.sampDelta1State.sampUnknown, CurrentSample.Delta1State)
        ' Unknown clears the value to zero as well as changing the state.
        Assert.Equal(0.0, CurrentSample.Delta1)
        MainWindow.Raise(main.chkHydrDefault, "Click")
        Assert.Equal(CSample.sampDelta1State.sampDefault, CurrentSample.Delta1State)
        ' Default fills both the box and the sample with DefaultDelta1.
        Assert.Equal(DefaultDelta1, main.txtHydr.Value)
        Assert.Equal(DefaultDelta1, CurrentSample.Delta1)
    End Sub

    <Fact>
    Public Sub ConcentrationDependenceStates()
        Dim main As frmMain = MainWindow.Fresh()
        MainWindow.Raise(main.chkKsKnown, "Click")
        MainWindow.Type(main.txtKs, "12")
        Assert.Equal(CSample.sampKsState.sampKnown, CurrentSample.KsState)
        ' Compared with the box's Value rather than 12, so the sample must hold whatever the box
        ' makes of the typed text.
        Assert.Equal(main.txtKs.Value, CurrentSample.Ks)
        MainWindow.Raise(main.chkKsUnknown, "Click")
        Assert.Equal(CSample.sampKsState.sampUnknown, CurrentSample.KsState)
        Assert.Equal(0.0, main.txtKs.Value)
        Assert.Equal(0.0, CurrentSample.Ks)
        MainWindow.Raise(main.chkKsDefault, "Click")
        ' Default replaces the typed 12 in the sample.
        Assert.Equal(DefaultkS, CurrentSample.Ks)
        MainWindow.Type(main.txtKD, "12")
        ' A typed kD is replaced by the default once its Default box is clicked.
        MainWindow.Raise(main.chkKDDefault, "Click")
        Assert.Equal(CSample.sampKDState.sampDefault, CurrentSample.KdState)
        Assert.Equal(DefaultkD, main.txtKD.Value)
        Assert.Equal(DefaultkD, CurrentSample.KD)
        MainWindow.Raise(main.chkKDUnknown, "Click")
        ' Unknown zeroes kD, as it does ks.
        Assert.Equal(0.0, CurrentSample.KD)
    End Sub

    <Fact>
    Public Sub PastedSequenceAndRefractiveIncrement()
        Dim main As frmMain = MainWindow.Fresh()
        ' Lower-case letters give the same mass as "GGA", so pasting is not case-sensitive.
        MainWindow.PasteSequence(main, "gga")
        Assert.Equal(2 * GlyMr + AlaMr + Water, main.txtMWFromComp.Value, 4)
        ' dn/dc from the residues' refraction and vbar (the 25 C, 589 nm value and the one at the
        ' wavelength asked for); fringes = dn/dc x 12000 / wavelength.
        Assert.InRange(main.txtDnDc.Value, 0.15, 0.21)
        MainWindow.Type(main.txtDndcLambda, "655")
        main.cmdRecalcDnDc.PerformClick()
        ' For example, a dn/dc of 0.185 at 655 nm gives 0.185 × 12000 / 655 ≈ 3.389 fringes.
        Assert.Equal(main.txtDndc2.Value * 12000 / 655, main.txtFringes.Value, 6)
        main.cmdClear.PerformClick()
        ' Clear empties the composition, so the mass falls back to zero.
        Assert.Equal(0.0, main.txtMWFromComp.Value)
    End Sub

    <Fact>
    Public Sub StoredSampleLoadsWithItsDenaturant()
        Dim main As frmMain = Compose("GGA")
        main.cmbDenaturants.SelectedIndex = main.cmbDenaturants.Items.IndexOf("8 M urea")
        main.chkDenature.Checked = True
        main.chkReturnMr.Checked = True
        main.cmdCompositionOk.PerformClick()
        CurrentSample.SampleName = "GGA in urea"
        ' Saving returns the new record's id, which locates its place in the sample list.
        Dim id As Long = SaveSampleRecord(CurrentSample)
        ' The list is refilled so the combo box and SampleListIds include the new record.
        FillSampleList()
        main.mnuFileNew.PerformClick()
        ' The denaturant is reset, so the assertions below show the stored record set it, not a
        ' leftover.
        CurrentDenaturant = New DenaturantClass
        ' Selecting the record's entry loads it, and any box opened while loading is answered with
        ' OK.
        MainWindow.Answering(DialogResult.OK, Sub() main.cmbSampleName.SelectedIndex = Array.IndexOf(SampleListIds, id))
        Assert.Equal(2 * GlyMr + AlaMr + Water, main.txtMW.Value, 4)
        Assert.True(main.chkDenature.Checked)
        Assert.Equal("8 M urea", main.cmbDenaturants.Text)
        Assert.Equal("8 M urea", CurrentDenaturant.Name)
    End Sub

    ''' <summary>Types a count into the composition grid's row for the residue.</summary>
    Private Shared Sub EnterMoles(main As frmMain, code As String, moles As String)
        Dim grid As DataGridView = main.grdAmino
        For Each row As DataGridViewRow In grid.Rows
            If CStr(row.Cells(0).FormattedValue) = code Then
                ' The count column's cell is made current. BeginEdit(True) selects its text, so
                ' the new text replaces the old, and EndEdit commits it through the grid's own
                ' events.
                grid.CurrentCell = row.Cells(2)
                grid.BeginEdit(True)
                grid.EditingControl.Text = moles
                grid.EndEdit()
                Exit Sub
            End If
        Next
        ' An unknown code fails the test here instead of entering nothing.
        Throw New ArgumentException(code)
    End Sub

    <Fact>
    Public Sub GridEntriesInEitherCodeAndLowPHHydration()
        Dim main As frmMain = MainWindow.Fresh()
        MainWindow.Raise(main.chkMWfromComp, "Click")
        main.opt1LetterCodes.Checked = True
        ' Both the checked state and the Click are given, as a user's click gives both.
        MainWindow.Raise(main.opt1LetterCodes, "Click")
        EnterMoles(main, "ASP", "2") ' rows in one-letter order now
        main.opt3LetterCodes.Checked = True
        MainWindow.Raise(main.opt3LetterCodes, "Click")
        EnterMoles(main, "GLY", "1")
        ' Compute turns the entered counts into the composition's values.
        main.cmdCompute.PerformClick()
        Assert.Equal("2", Moles(main, "ASP"))
        ' 2 × 115.0886 + 57.0519 = 287.2291, without the termini's water.
        Dim residues As Double = 2 * 115.0886 + GlyMr
        Assert.Equal(residues + Water, main.txtMWFromComp.Value, 4)
        ' Aspartate holds 6 waters when charged and 2 near pH 4.
        Assert.Equal((2 * 6 + 1) * Water / residues, main.txtDelta1FromComp.Value, 4)
        main.chkLowpHHydration.Checked = True
        Assert.Equal((2 * 2 + 1) * Water / residues, main.txtDelta1FromComp.Value, 4)
        ' Low-pH hydration is switched off again for the other tests that share the window.
        main.chkLowpHHydration.Checked = False
    End Sub

    <Fact>
    Public Sub ExtinctionSpectrumOfTheComposition()
        ' Loaded makes sure the test database exists and DatabasePath is set before the file is
        ' opened directly.
        MainWindow.Loaded()
        ' A residue spectrum, as the editor stores one: evenly spaced (nm, extinction) rows.
        Using con As New Data.SQLite.SQLiteConnection("Data Source=" & MainWindow.DatabasePath)
            con.Open()
            ' 250 to 320 in steps of 10 gives eight rows, the eight points checked below.
            For nm As Integer = 250 To 320 Step 10
                Using cmd As New Data.SQLite.SQLiteCommand("INSERT INTO Extinction (name, nm, extinction) VALUES ('Tryptophan', @nm, @e)", con)
                    cmd.Parameters.AddWithValue("@nm", nm)
                    ' The extinction is 10 × nm, so 300 nm holds 3000.
                    cmd.Parameters.AddWithValue("@e", 10 * nm)
                    cmd.ExecuteNonQuery()
                End Using
            Next
            Using cmd As New Data.SQLite.SQLiteCommand("UPDATE Amino SET HasSpectrum = 1 WHERE namethree = 'TRP'", con)
                cmd.ExecuteNonQuery()
            End Using
        End Using
        ' The program's in-memory tables are filled from the file again, so they pick up the new
        ' rows and the flag.
        MainWindow.ReadDatabaseAgain()
        ' The flag is reset in Finally even if an assertion fails, since the other tests share
        ' this database.
        Try
            Dim main As frmMain = Compose("WW")
            ' Two tryptophans: twice the residue's spectrum, and its 280 nm value.
            Dim points = main.chrtAbsSpectrum.Series(0).Points
            Assert.Equal(8, points.Count)
            Assert.Equal(250.0, points(0).XValue)
            ' Index 5 is 300 nm (250, 260, …, 300), so two tryptophans give 2 × 3000.
            Assert.Equal(2 * 10 * 300.0, points(5).YValues(0), 6)
            ' The 280 nm extinction is not the inserted row's value, which would give 2 × 2800.
            Assert.Equal(2 * 5690.0, main.txtExtinction1.Value)
            ' Absorptivity is the extinction divided by the composition's molar mass.
            Assert.Equal(2 * 5690.0 / main.txtMWFromComp.Value, main.txtAbsorptivity1.Value, 6)
            Assert.True(main.chrtTitration.Series(0).Points.Count > 0)
            ' Closed on its Absorbance tab, the panel computes the next sample when it opens on it again.
            main.tbCompositionMain.SelectedIndex = 1
            ' The panel is cancelled while its Absorbance tab is shown.
            main.cmdCompositionCancel.PerformClick()
            main.mnuFileNew.PerformClick()
            MainWindow.Raise(main.chkMWfromComp, "Click")
            ' The new record leaves the composition with no residues, so its mass is zero.
            Assert.Equal(0.0, main.txtMWFromComp.Value)
            main.tbCompositionMain.SelectedIndex = 0
            main.cmdCompositionCancel.PerformClick()
        Finally
            Using con As New Data.SQLite.SQLiteConnection("Data Source=" & MainWindow.DatabasePath), cmd As New Data.SQLite.SQLiteCommand("UPDATE Amino SET HasSpectrum = 0 WHERE namethree = 'TRP'", con)
                con.Open()
                cmd.ExecuteNonQuery()
            End Using
            ' The tables are read again, so the later tests see the shipped residue data.
            MainWindow.ReadDatabaseAgain()
        End Try
    End Sub
End Class
