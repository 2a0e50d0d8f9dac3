' Builds a rich-text report of sample properties derived from amino-acid composition, which can
' then be printed page by page or copied to the clipboard as RTF. Also wires Enter-key and
' double-click behaviour on the solute grids, opens the save dialog for samples or buffers, and
' loads the sample chosen in cmbSampleName into the form. Loading chains LoadSampleByID, optional
' dilution-series loads and ApplySampleInfo, which calls the Show*State methods to set each
' property's check boxes, read-only flag and colour. The form flag mblnSettingButtons is shared:
' the sample combo handler exits while it is set, and ApplySampleInfo raises it while copying
' sample values into the experiment fields.
Option Explicit On
Imports Microsoft.VisualBasic
Imports System
Imports System.Drawing.Printing

Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Report Generation"
    ''' <summary>
    ''' Most of the report is read back from form controls (txtMWFromComp, txtExtinction1, txtpI and
    ''' so on) and from AminoMoles rather than computed here. Only the mean residue weights and the
    ''' residue-class totals are worked out in this method. Sections are appended in a fixed order:
    ''' header, absorbance table, hydration and charge, residue counts, composition table and class
    ''' summary.
    ''' </summary>
    Friend Sub GenerateReport()
        Dim i, j As Integer
        ' These are locals, so every class total starts at zero on each call. E holds the moles of
        ' the residue in the current row.
        Dim E, Acidic, AcidicWt, Basic, BasicWt, Charged, ChargedWt, Polar, PolarWt, Hydrophobic, HydrophobicWt As Single
        Dim TotalWt As Single
        Dim DisplayArray(,) As String


        ' Runs before any composition text box is read, so whatever it updates is in place when
        ' the values are copied into the report.
        UpdateSampleCompositionCalcs()

        ' Clearing first means each call rebuilds the whole report and no earlier text survives.
        rtbReport.Clear()
        rtbReport.AppendRTFCodes("\b Sample Properties Calculated from Composition: \b0\par")
        If WorkingSample.SampleName <> "" Then
            rtbReport.AppendTextLine("Sample Name: " & WorkingSample.SampleName)
        End If
        rtbReport.AppendTextLine("")
        ' For an oligomer the report states that the figures refer to the whole N-mer before
        ' listing them.
        If WorkingSample.IsOligomer Then
            rtbReport.AppendTextLine("Values are for an N-mer of this monomeric composition, N = " & WorkingSample.NMer.ToString)
            j = WorkingSample.NMer
        Else
            j = 1
        End If
        rtbReport.AppendTextLine("Molar mass (Da) = " & Me.txtMWFromComp.Text)
        rtbReport.AppendTextLine("V-bar at 25 °C (mL/g) = " & Me.txtVbarFromComp.Text)
        If chkDenature.Checked Then
            rtbReport.AppendTextLine("     v-bar was adjusted for defined denaturant: " & cmbDenaturants.Text)
        End If
        rtbReport.AppendTextLine("")
        rtbReport.AppendTextLine("Absorbance properties at 280 nm:")
        rtbReport.AppendTextLine("")
        ' Cells are addressed as (row, column), and cell (0,0) is left empty as the corner between
        ' the header row and the header column. Column 1 holds the denatured values and column 2
        ' the folded ones. Row 1 holds molar extinction and row 2 the absorbance for 1 mg/ml.
        ReDim DisplayArray(2, 2)
        DisplayArray(1, 0) = "Molar extinction per cm"
        DisplayArray(0, 2) = "Folded (native conditions)"
        DisplayArray(0, 1) = "Denatured in 6M GdnHCl"
        DisplayArray(1, 1) = Me.txtExtinction1.Text
        DisplayArray(1, 2) = Me.txtExtinction2.Text
        DisplayArray(2, 0) = "Absorbance per cm for 1 mg/ml"
        DisplayArray(2, 1) = Me.txtAbsorptivity1.Text
        DisplayArray(2, 2) = Me.txtAbsorptivity2.Text
        rtbReport.AppendTable(DisplayArray, True, True)

        rtbReport.AppendTextLine("")
        rtbReport.AppendTextLine("Hydration (g/g) = " & Me.txtDelta1FromComp.Text)
        rtbReport.AppendTextLine("Charge at pH " & Me.txtChargepH.Text & " = " & Me.txtCharge.Text & _
                                 "; Isoelectric point = " & Me.txtpI.Text)
        ' The indented sentence is built piece by piece. With both boxes checked it reads "The
        ' charge includes titrable alpha amino (pKa = x) and alpha carboxyl (pKa = y) groups."
        ' With only one checked it ends in "group.". The indent is reset to 0 afterwards so that
        ' later lines start at the margin.
        If Me.chkNTermTitrate.Checked Or Me.chkCTermTitrate.Checked Then
            rtbReport.SelectionIndent = 30
            rtbReport.AppendText("The charge includes titrable ")
            If Me.chkNTermTitrate.Checked Then rtbReport.AppendText("alpha amino (pKa = " & _
                     Me.txtNTermPK.Text & ") ")
            If Me.chkNTermTitrate.Checked And Me.chkCTermTitrate.Checked Then rtbReport.AppendText("and ")
            If Me.chkCTermTitrate.Checked Then rtbReport.AppendText("alpha carboxyl (pKa = " & _
                     Me.txtCTermPK.Text & ") ")
            rtbReport.AppendText("group")
            If Me.chkNTermTitrate.Checked And Me.chkCTermTitrate.Checked Then
                rtbReport.AppendTextLine("s.")
            Else
                rtbReport.AppendTextLine(".")
            End If
            rtbReport.SelectionIndent = 0
        End If
        ' The "per monomer" wording follows chkPeptideNMer, while the scaling of i below follows
        ' WorkingSample.IsOligomer.
        rtbReport.AppendText("Total amino acids")
        If Me.chkPeptideNMer.Checked Then rtbReport.AppendText(" per monomer")
        rtbReport.AppendTextLine(" = " & Me.txtTotalAA.Text)
        If WorkingSample.IsOligomer Then
            ' i is the residue count for the whole sample, so 150 per monomer with NMer 4 gives
            ' 600. It is the divisor for the mean residue weight below.
            i = CvDbl(Me.txtTotalAA.Text) * WorkingSample.NMer
        Else
            ' Assigning to the Integer i rounds the converted value to a whole number.
            i = CvDbl(Me.txtTotalAA.Text)
        End If
        ' Per residue divides by all residues. Per peptide bond divides by residues minus chains,
        ' since a chain of n residues has n-1 bonds, and an oligomer has the chains of each
        ' monomer. Example: a monomer of 66000 Da, 600 residues, 1 chain gives 110 and
        ' 66000/599 = 110.184.
        rtbReport.AppendTextLine("Mean residue weight (per residue) = " & _
            Format$(txtMWFromComp.Value / i, "###.###" _
            ) & "; (per peptide bond) = " & _
            Format$(txtMWFromComp.Value / (i - Val(txtChainNumber.Text) * If(WorkingSample.IsOligomer, WorkingSample.NMer, 1)), _
            "###.###" _
            ))
        rtbReport.AppendTextLine("")
        ' The rows come from AminoMoles, which holds amounts per monomer, so they are not scaled
        ' by NMer.
        rtbReport.AppendTextLine("Amino acid composition (per monomer):")
        rtbReport.AppendTextLine("")
        rtbReport.SelectionIndent = 30

        ' The array has Count+1 rows: row 0 is the header and residue j goes in row j+1.
        ' AminoMoles must be indexed in the same order as Amino3LetterCodeView for the moles to
        ' land beside the right name. Column 1 holds the one-letter code under a blank header.
        ReDim DisplayArray(Amino3LetterCodeView.Count, 3)
        DisplayArray(0, 0) = " Amino Acid "
        DisplayArray(0, 1) = "     "
        DisplayArray(0, 2) = " Moles "
        DisplayArray(0, 3) = " pKa "
        ' j is reused here as the row index.
        For j = 0 To Amino3LetterCodeView.Count - 1
            DisplayArray(j + 1, 0) = Amino3LetterCodeView(j).Row.Item("Namethree").ToString
            DisplayArray(j + 1, 1) = Amino3LetterCodeView(j).Row.Item("Nameone").ToString
            DisplayArray(j + 1, 2) = AminoMoles(j).ToString
            ' The pKa cell stays Nothing when the value is null or not positive, so it prints
            ' blank. Nesting the Ifs keeps the > 0 comparison from running on a DBNull value.
            If Not IsDBNull(Amino3LetterCodeView(j).Row.Item("pKa")) Then
                If Amino3LetterCodeView(j).Row.Item("pKa") > 0 Then
                    DisplayArray(j + 1, 3) = Amino3LetterCodeView(j).Row.Item("pKa").ToString
                End If
            End If
            E = AminoMoles(j)
            ' Classes are chosen by the upper-cased three-letter code, and each weight adds moles
            ' times Mr. Example: 10 mol of ASP with Mr 115 adds 10 to Acidic and Charged and 1150
            ' to AcidicWt and ChargedWt. Codes outside every case, such as GLY or PRO, still add
            ' to TotalWt below.
            Select Case UCase(Amino3LetterCodeView(j).Row.Item("Namethree").ToString)
                Case "ASP", "GLU"
                    Acidic += E
                    AcidicWt += E * Amino3LetterCodeView(j).Row.Item("Mr")
                    Charged += E
                    ChargedWt += E * Amino3LetterCodeView(j).Row.Item("Mr")
                Case "LYS", "ARG"
                    Basic += E
                    BasicWt += E * Amino3LetterCodeView(j).Row.Item("Mr")
                    Charged += E
                    ChargedWt += E * Amino3LetterCodeView(j).Row.Item("Mr")
                Case "HIS"
                    Charged += E
                    ChargedWt += E * Amino3LetterCodeView(j).Row.Item("Mr")
                Case "ASN", "GLN", "SER", "THR", "TYR", "CYS"
                    Polar += E
                    PolarWt += E * Amino3LetterCodeView(j).Row.Item("Mr")
                ' A CY2 row counts twice its moles toward the Polar number, but its weight adds E
                ' times its own Mr only once.
                Case "CY2"
                    Polar += 2 * E
                    PolarWt += E * Amino3LetterCodeView(j).Row.Item("Mr")
                Case "ALA", "ILE", "LEU", "PHE", "TRP", "VAL", "MET"
                    Hydrophobic += E
                    HydrophobicWt += E * Amino3LetterCodeView(j).Row.Item("Mr")
            End Select
            TotalWt += E * Amino3LetterCodeView(j).Row.Item("Mr")
        Next

        ' The composition table is written under the indent of 30 set before the loop.
        rtbReport.AppendTable(DisplayArray, True, True)

        rtbReport.SelectionIndent = 0
        rtbReport.AppendTextLine("")
        rtbReport.AppendTextLine("")
        rtbReport.AppendTextLine("Overall amino acid composition analysis:")
        rtbReport.AppendTextLine("")
        rtbReport.SelectionIndent = 30
        ' Rows overlap: Charged includes Acidic, Basic and HIS, so neither percentage column sums
        ' to 100. % by weight is relative to TotalWt, which also holds residues outside every
        ' class. Example: ChargedWt 2000 of TotalWt 16000 gives 12.50.
        ' The counts are per monomer, so the % by number divides by the residues per monomer.
        i = CvDbl(Me.txtTotalAA.Text)
        ' The table is 6 rows by 4 columns, with cell (0,0) blank and one class per row from row
        ' 1. Example: Charged 30 with i = 150 gives 20.00 % by number. The divisions are floating
        ' point, so a zero i or TotalWt does not throw.
        ReDim DisplayArray(5, 3)
        DisplayArray(0, 1) = "Number"
        DisplayArray(0, 2) = "% by number"
        DisplayArray(0, 3) = "% by weight"
        DisplayArray(1, 0) = "Charged (DEHKR)"
        DisplayArray(2, 0) = "Acidic (DE)"
        DisplayArray(3, 0) = "Basic (KR)"
        DisplayArray(4, 0) = "Polar (CNQSTY)"
        DisplayArray(5, 0) = "Hydrophobic (AFILMVW)"
        DisplayArray(1, 1) = Charged.ToString
        DisplayArray(1, 2) = Format(Charged * 100 / i, "#0.00")
        DisplayArray(1, 3) = Format(ChargedWt * 100 / TotalWt, "#0.00")
        DisplayArray(2, 1) = Acidic.ToString
        DisplayArray(2, 2) = Format(Acidic * 100 / i, "#0.00")
        DisplayArray(2, 3) = Format(AcidicWt * 100 / TotalWt, "#0.00")
        DisplayArray(3, 1) = Basic.ToString
        DisplayArray(3, 2) = Format(Basic * 100 / i, "#0.00")
        DisplayArray(3, 3) = Format(BasicWt * 100 / TotalWt, "#0.00")
        DisplayArray(4, 1) = Polar.ToString
        DisplayArray(4, 2) = Format(Polar * 100 / i, "#0.00")
        DisplayArray(4, 3) = Format(PolarWt * 100 / TotalWt, "#0.00")
        DisplayArray(5, 1) = Hydrophobic.ToString
        DisplayArray(5, 2) = Format(Hydrophobic * 100 / i, "#0.00")
        DisplayArray(5, 3) = Format(HydrophobicWt * 100 / TotalWt, "#0.00")
        rtbReport.AppendTable(DisplayArray, True, True)
        rtbReport.SelectionIndent = 0
        rtbReport.AppendTextLine("")
        ' The program version is the last line of every report.
        rtbReport.AppendTextLine("Results from SEDNTERP version " & TheProgramVersion)
    End Sub

    ''' <summary>
    ''' Prints the character range mCharFrom to mCharTo of rtbReport. The value that
    ''' RichTextBoxPrinter.Print returns becomes HasMorePages, so the event fires again until it
    ''' returns False. Any exception is shown to the user and cancels the print job.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Try
            e.HasMorePages = RichTextBoxPrinter.Print(rtbReport, mCharFrom, mCharTo, e)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Printing failed", _
            MessageBoxButtons.OK, MessageBoxIcon.Error)
            e.Cancel = True
        End Try
    End Sub
    ''' <summary>
    ''' Regenerates the report first, so the clipboard always gets current values. Only the RTF
    ''' format is placed on the clipboard. Inside the Catch, Err.Description carries the message of
    ''' the caught exception.
    ''' </summary>
    Private Sub cmdCopyReport_Click(sender As Object, e As EventArgs) Handles cmdCopyReport.Click
        GenerateReport()
        Try
            Dim data As New DataObject
            data.SetData(DataFormats.Rtf, rtbReport.Rtf)
            Clipboard.SetDataObject(data)
        Catch exError As Exception
            MsgBox("Error - '" & Err.Description & "' during report copy to Clipboard.", MsgBoxStyle.Exclamation, Globals_Renamed.TheProgram)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Enter is handled only on the last row. There it is swallowed so the grid does not move, and
    ''' focus jumps to cmdComputeBuffer.
    ''' </summary>
    Private Sub grdSolutesAdded_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grdSolutesAdded.KeyDown
        'Prevent the return key from selecting the next cell in the grid when the user is at the end
        'of the list of solutes added
        If e.KeyCode = Keys.Enter And grdSolutesAdded.CurrentRow.Index = grdSolutesAdded.Rows.Count - 1 Then
            e.Handled = True
            cmdComputeBuffer.Focus()
        End If
    End Sub
    ''' <summary>
    ''' This handler has no Handles clause, so it runs only when attached with AddHandler. Setting
    ''' IsInputKey lets the grid treat Enter as a normal input key. The cell at index 2 of the
    ''' current row is then selected.
    ''' </summary>
    Private Sub grdSolutesAdded_PreviewKeyDown(ByVal sender As Object, _
                                               ByVal e As PreviewKeyDownEventArgs)
        If e.KeyCode = Keys.Enter Then
            e.IsInputKey = True
            grdSolutesAdded.CurrentRow.Cells(2).Selected = True
        End If
    End Sub

    ''' <summary>
    ''' Double-clicking simply clicks the add or remove button, so the mouse and the buttons share
    ''' one code path.
    ''' </summary>
    Private Sub grdSolutesAvailable_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdSolutesAvailable.DoubleClick
        cmdAddSolute.PerformClick()
    End Sub
    Private Sub grdSolutesAdded_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdSolutesAdded.DoubleClick
        cmdRemoveSolute.PerformClick()
    End Sub

    ''' <summary>
    ''' TabToLoad 0 opens the sample tab and 1 opens the buffer tab. CheckDirtyStatus must run
    ''' inside the Using block, while the dialog is not yet disposed. FillAllLists runs afterwards
    ''' so that the lists show whatever the dialog saved.
    ''' </summary>
    Private Sub mnuSaveSample_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSaveSample.Click
        Using SaveToDatabaseForm As New frmSaveToDatabase
            SaveToDatabaseForm.TabToLoad = 0
            SaveToDatabaseForm.ShowDialog()
            CheckDirtyStatus(SaveToDatabaseForm)
        End Using
        FillAllLists()
    End Sub
    ''' <summary>
    ''' Same sequence as mnuSaveSample_Click, but with the buffer tab.
    ''' </summary>
    Private Sub mnuSaveBuffer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSaveBuffer.Click
        Using SaveToDatabaseForm As New frmSaveToDatabase
            SaveToDatabaseForm.TabToLoad = 1
            SaveToDatabaseForm.ShowDialog()
            CheckDirtyStatus(SaveToDatabaseForm)
        End Using
        FillAllLists()
    End Sub
    ''' <summary>
    ''' The save buttons reuse the menu handlers through PerformClick.
    ''' </summary>
    Private Sub cmdSaveBuffer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveBuffer.Click
        mnuSaveBuffer.PerformClick()
    End Sub
    Private Sub cmdSaveSample_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveSample.Click
        mnuSaveSample.PerformClick()
    End Sub

    ''' <summary>
    ''' Returns at once while mblnSettingButtons is set or loading is not complete, so that
    ''' code-driven combo changes do not reload a sample. SelectedIndex -1 means the selection was
    ''' cleared. SampleListIds maps a combo position to the sample's database id.
    ''' </summary>
    Private Sub cmbSampleName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSampleName.SelectedIndexChanged
        If mblnSettingButtons Or Not LoadingComplete Then Exit Sub
        Dim cmb As ComboBox = sender, id As Long
        If cmb.SelectedIndex = -1 Then Exit Sub
        id = SampleListIds(cmb.SelectedIndex)
        LoadSampleByID(id, Nothing)

        'Get Dilutions
        If CurrentSample.s_DilutionSeriesID > 0 Then
            ' A dilution series is reloaded only when the sample links one (id > 0) and that id
            ' differs from the one already held.
            If CurrentSample.s_DilutionSeriesID <> CurrentSDilution.ID Then LoadDilutionByID(CurrentSample.s_DilutionSeriesID, CurrentSDilution)
            sDilutionLoadedByLink = True
        End If
        If CurrentSample.D_DilutionSeriesID > 0 Then
            If CurrentSample.D_DilutionSeriesID <> CurrentDDilution.ID Then LoadDilutionByID(CurrentSample.D_DilutionSeriesID, CurrentDDilution)
            sDilutionLoadedByLink = True
        End If

        ApplySampleInfo() 'use the newly loaded composition

        ' Called after ApplySampleInfo, so the sample is marked clean once its values are in the
        ' controls.
        SetSampleIsNotDirty()

        ' The results' Delta1State is copied from the sample only when CurrentResults.ID is 0.
        If CurrentResults.ID = 0 Then
            CurrentResults.Delta1State = CurrentSample.Delta1State
        End If

        ' Transfer experimental values
        If Not mblnSettingButtons Then
            CheckMWTransferToExperiments()
            CheckVBarTransferToExperiments()
            CheckKsKdTransferToExperiments()
            ' All three experiment types get the same newly selected sample id.
            CurrentDiffExp.SampleID = SampleListIds(cmb.SelectedIndex)
            CurrentEqExp.SampleID = SampleListIds(cmb.SelectedIndex)
            CurrentVelExp.SampleID = SampleListIds(cmb.SelectedIndex)
        End If
    End Sub

    ''' <summary>
    ''' Copies CurrentSample into the main property boxes and calls the matching Show*State method
    ''' after each value. ShowMWState runs before chkPeptideNMer is set, so the sample's IsOligomer
    ''' overrides the uncheck that ShowMWState applies for sampExact.
    ''' </summary>
    Friend Sub ApplySampleInfo()

        'ODA changes, load current values to software
        txtMW.Value = CurrentSample.MW
        ShowMWState(CurrentSample.MWState)
        SetVBar20() 'First make sure VBar is loaded from ODA, if necessary
        txtVbar.Value = CurrentSample.VBar20
        ShowVbarState(CurrentSample.VBarState)
        txtHydr.Value = CurrentSample.Delta1
        ShowDelta1State(CurrentSample.Delta1State)
        txtKs.Value = CurrentSample.Ks
        ShowKsState(CurrentSample.KsState)
        txtKD.Value = CurrentSample.KD
        ShowKDState(CurrentSample.KdState)
        ' The checkbox mirrors IsOligomer, while txtPeptideNMer and txtChainNumber are filled
        ' whatever the oligomer state.
        If CurrentSample.IsOligomer Then chkPeptideNMer.Checked = True _
        Else chkPeptideNMer.Checked = False
        txtPeptideNMer.Text = CurrentSample.NMer.ToString
        txtChainNumber.Text = CurrentSample.Polypeptide.NChains.ToString
        ' UseDenaturant 0 means none. Otherwise it is the denaturant's database id, whose position
        ' in cmbDenaturants DenaturantListIds gives.
        If CurrentSample.UseDenaturant > 0 Then
            chkDenature.Checked = True
            ' IndexOf returns -1 when the id is not in DenaturantListIds, which clears the combo's
            ' selection. CLng turns the value into a Long so that it can match Long ids, since
            ' IndexOf compares with Equals and a boxed Integer never equals a boxed Long.
            cmbDenaturants.SelectedIndex = Array.IndexOf(DenaturantListIds, CLng(CurrentSample.UseDenaturant))
        Else
            chkDenature.Checked = False
        End If
        ' The low-pH hydration box is checked only for the samppH_4_or_less calculation state.
        If CurrentSample.Delta1CalcState = CSample.sampdelta1CompState.samppH_4_or_less Then
            chkLowpHHydration.Checked = True
        Else
            chkLowpHHydration.Checked = False
        End If
        ' When no experiment was loaded, the velocity, equilibrium and diffusion fields take the
        ' sample's values. The flag is raised during the copy so that handlers testing it, such as
        ' cmbSampleName_SelectedIndexChanged, skip their work.
        If Not mblnExperimentWasLoaded Then
            mblnSettingButtons = True
            txtVelVbar.Value = txtVbar.Value
            txtEqVbar.Value = txtVbar.Value
            txtVelKs.Value = txtKs.Value
            txtVelKD.Value = txtKD.Value
            txtDifKd.Value = txtKD.Value
            mblnSettingButtons = False
        End If

    End Sub

    ''' <summary>
    ''' Each state checks exactly one of the four boxes. txtHydr is editable only for sampExact and
    ''' sampUnknown. Composition-derived values are shown in RoyalBlue, and any other state,
    ''' including one the Select does not list, resets the colour to WindowText.
    ''' </summary>
    Friend Sub ShowDelta1State(ByVal newstate As CSample.sampDelta1State)
        Select Case newstate
            Case CSample.sampDelta1State.sampDefault
                txtHydr.ReadOnly = True
                chkHydrDefault.Checked = True
                chkHydrFromComp.Checked = False
                chkHydrKnown.Checked = False
                chkHydrUnknown.Checked = False
            Case CSample.sampDelta1State.sampExact
                txtHydr.ReadOnly = False
                chkHydrDefault.Checked = False
                chkHydrFromComp.Checked = False
                chkHydrKnown.Checked = True
                chkHydrUnknown.Checked = False
            Case CSample.sampDelta1State.sampComposition
                txtHydr.ReadOnly = True
                chkHydrDefault.Checked = False
                chkHydrFromComp.Checked = True
                chkHydrKnown.Checked = False
                chkHydrUnknown.Checked = False
            Case CSample.sampDelta1State.sampUnknown
                txtHydr.ReadOnly = False
                chkHydrDefault.Checked = False
                chkHydrFromComp.Checked = False
                chkHydrKnown.Checked = False
                chkHydrUnknown.Checked = True
        End Select
        If newstate = CSample.sampDelta1State.sampComposition Then txtHydr.ForeColor = Color.RoyalBlue _
            Else txtHydr.ForeColor = SystemColors.WindowText
    End Sub

    ''' <summary>
    ''' Checks one of four boxes, and txtKs is editable only for the Known and Unknown states.
    ''' Unlike hydration and MW, the text colour is not changed here.
    ''' </summary>
    Friend Sub ShowKsState(ByVal newstate As CSample.sampKsState)
        Select Case newstate
            Case CSample.sampKsState.sampDefault
                txtKs.ReadOnly = True
                chkKsDefault.Checked = True
                chkKsKnown.Checked = False
                chkKsUnknown.Checked = False
                chkEvaluateKs.Checked = False
            Case CSample.sampKsState.sampEvaluate
                txtKs.ReadOnly = True
                chkKsDefault.Checked = False
                chkKsKnown.Checked = False
                chkKsUnknown.Checked = False
                chkEvaluateKs.Checked = True
            Case CSample.sampKsState.sampKnown
                txtKs.ReadOnly = False
                chkKsDefault.Checked = False
                chkKsKnown.Checked = True
                chkKsUnknown.Checked = False
                chkEvaluateKs.Checked = False
            Case CSample.sampKsState.sampUnknown
                txtKs.ReadOnly = False
                chkKsDefault.Checked = False
                chkKsKnown.Checked = False
                chkKsUnknown.Checked = True
                chkEvaluateKs.Checked = False
        End Select
    End Sub

    ''' <summary>
    ''' Same pattern as ShowKsState: one box checked, and txtKD is editable only for Known and
    ''' Unknown.
    ''' </summary>
    Friend Sub ShowKDState(ByVal newstate As CSample.sampKDState)
        Select Case newstate
            Case CSample.sampKDState.sampDefault
                txtKD.ReadOnly = True
                chkKDDefault.Checked = True
                chkKDKnown.Checked = False
                chkKDUnknown.Checked = False
                chkEvaluateKD.Checked = False
            Case CSample.sampKDState.sampEvaluate
                txtKD.ReadOnly = True
                chkKDDefault.Checked = False
                chkKDKnown.Checked = False
                chkKDUnknown.Checked = False
                chkEvaluateKD.Checked = True
            Case CSample.sampKDState.sampKnown
                txtKD.ReadOnly = False
                chkKDDefault.Checked = False
                chkKDKnown.Checked = True
                chkKDUnknown.Checked = False
                chkEvaluateKD.Checked = False
            Case CSample.sampKDState.sampUnknown
                txtKD.ReadOnly = False
                chkKDDefault.Checked = False
                chkKDKnown.Checked = False
                chkKDUnknown.Checked = True
                chkEvaluateKD.Checked = False
        End Select
    End Sub

    ''' <summary>
    ''' sampUnknown leaves all four MW boxes unchecked and the field editable. Only sampExact also
    ''' unchecks chkPeptideNMer. Both S-over-D states map to chkMWfromSD. Only sampComposition turns
    ''' the text RoyalBlue.
    ''' </summary>
    Friend Sub ShowMWState(ByVal newstate As CSample.sampMWState)
        Select Case newstate
            Case CSample.sampMWState.sampUnknown
                txtMW.ReadOnly = False
                chkMWfromComp.Checked = False
                chkMWfromEq.Checked = False
                chkMWfromSD.Checked = False
                chkMWKnown.Checked = False
            Case CSample.sampMWState.sampExact
                txtMW.ReadOnly = False
                chkMWfromComp.Checked = False
                chkMWfromEq.Checked = False
                chkMWfromSD.Checked = False
                chkMWKnown.Checked = True
                chkPeptideNMer.Checked = False
            Case CSample.sampMWState.sampComposition
                txtMW.ReadOnly = True
                chkMWfromComp.Checked = True
                chkMWfromEq.Checked = False
                chkMWfromSD.Checked = False
                chkMWKnown.Checked = False
            Case CSample.sampMWState.sampSedEq
                chkMWfromComp.Checked = False
                chkMWfromEq.Checked = True
                chkMWfromSD.Checked = False
                chkMWKnown.Checked = False
                txtMW.ReadOnly = True
            Case CSample.sampMWState.sampSoverDVel, CSample.sampMWState.sampSoverD
                txtMW.ReadOnly = True
                chkMWfromComp.Checked = False
                chkMWfromEq.Checked = False
                chkMWfromSD.Checked = True
                chkMWKnown.Checked = False
        End Select
        If newstate = CSample.sampMWState.sampComposition Then txtMW.ForeColor = Color.RoyalBlue _
        Else txtMW.ForeColor = SystemColors.WindowText
    End Sub
    ''' <summary>
    ''' Only the Locked state makes txtVbar editable and shows lblNoVbarTC; every other listed state
    ''' hides that label.
    ''' </summary>
    Friend Sub ShowVbarState(ByVal newstate As CSample.sampVbarState)
        Select Case newstate
            Case CSample.sampVbarState.sampDefault
                txtVbar.ReadOnly = True
                chkVBarDefault.Checked = True
                chkVBarfromComp.Checked = False
                chkVbarLocked.Checked = False
                chkVbarStandard.Checked = False
                lblNoVbarTC.Visible = False
            Case CSample.sampVbarState.sampLocked
                txtVbar.ReadOnly = False
                chkVBarDefault.Checked = False
                chkVBarfromComp.Checked = False
                chkVbarLocked.Checked = True
                chkVbarStandard.Checked = False
                lblNoVbarTC.Visible = True
            Case CSample.sampVbarState.sampComposition
                txtVbar.ReadOnly = True
                chkVBarDefault.Checked = False
                chkVBarfromComp.Checked = True
                chkVbarLocked.Checked = False
                chkVbarStandard.Checked = False
                lblNoVbarTC.Visible = False
            Case CSample.sampVbarState.sampStandard
                txtVbar.ReadOnly = True
                chkVBarDefault.Checked = False
                chkVBarfromComp.Checked = False
                chkVbarLocked.Checked = False
                chkVbarStandard.Checked = True
                lblNoVbarTC.Visible = False
        End Select
        If newstate = CSample.sampVbarState.sampComposition Then txtVbar.ForeColor = Color.RoyalBlue _
        Else txtVbar.ForeColor = SystemColors.WindowText
    End Sub

End Class
