' Turns the working sample's amino-acid composition into derived properties on the form: molecular
' weight, vbar, hydration, extinction, absorptivity, charge, pI and dn/dc. It also draws the
' titration and absorbance charts, and turns a pasted or edited sequence into per-residue counts
' in grdAmino. Most control handlers write one setting into WorkingSample and then call
' UpdateSampleCompositionCalcs or UpdateSampleChargeCalcs. UpdateSampleCompositionCalcs is the
' root of the chain: it also refreshes the charge and dn/dc results, so calling it alone brings
' every displayed value up to date.
Option Explicit On
Imports System.Data.SQLite
Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents so the Handles clauses below on txtChainNumber can bind to it.
    ''' </summary>
    Public WithEvents txtChainNumber As System.Windows.Forms.TextBox

    ''' <summary>
    ''' The order matters here: the MW box is filled before the absorptivities divide by it, and
    ''' vbar is stored back into the sample before the charge and dn/dc refreshes at the end run.
    ''' </summary>
    Friend Sub UpdateSampleCompositionCalcs()
        txtTotalAA.Text = Format$(WorkingSample.TotalAA())
        txtMWFromComp.Value = WorkingSample.CalcMW()
        txtVbarFromComp.Value = WorkingSample.CalcVBar()
        WorkingSample.VbarCalc = txtVbarFromComp.Value
        txtDelta1FromComp.Value = WorkingSample.CalcHydration(CBool(chkLowpHHydration.Checked))
        txtExtinction1.Value = WorkingSample.CalcExtinction280()
        txtExtinction2.Value = WorkingSample.CalcExtinction280Pace()
        ' Absorptivity is extinction divided by MW, for example 12000 / 24000 = 0.5.
        txtAbsorptivity1.Value = txtExtinction1.Value / txtMWFromComp.Value
        txtAbsorptivity2.Value = txtExtinction2.Value / txtMWFromComp.Value
        WorkingSample.CalcExtinctions()
        GraphExtinctionSpectrum()
        UpdateSampleChargeCalcs()
        UpdateSampleDnDcCalcs()
    End Sub
	Friend Sub UpdateSampleDnDcCalcs()
        ' The first result always uses the fixed buffer index, wavelength and temperature given
        ' here, while the second uses the values the user typed.
        txtDnDc.Value = WorkingSample.CalcDnDc(1.3328677071118626, 589.26, 25)
		txtDndc2.Value = WorkingSample.CalcDnDc(txtBufferRI.Value, txtDndcLambda.Value, txtDnDcTemp.Value)
		' Fringes scale with the user dn/dc and inversely with the wavelength: 0.185 * 12000 / 660
		' ≈ 3.36.
		txtFringes.Value = (txtDndc2.Value * 12000) / txtDndcLambda.Value
	End Sub
	''' <summary>
	''' The chart is redrawn each time the pH or the terminal titration flags change.
	''' </summary>
	Friend Sub UpdateSampleChargeCalcs()
		txtCharge.Value = WorkingSample.CalcCharge(txtChargepH.Value)
		txtpI.Value = WorkingSample.CalcPI()
		GraphTitrationCurve()
	End Sub
	
	Private Sub cmdCompute_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCompute.Click
		' This ignores clicks while buttons are being set programmatically or before loading
		' finishes.
		If mblnSettingButtons Or Not LoadingComplete Then Exit Sub
        ' The chain check only warns; the calculations below still run afterwards.
        If WorkingSample.Polypeptide.NChains > 1 And WorkingSample.Polypeptide.NChains > WorkingSample.Polypeptide.CountAA Then
            MsgBox("You cannot have the number of chains exceed the number of amino acids!", MsgBoxStyle.Critical, TheProgram)
        End If
		UpdateSampleCompositionCalcs()
	End Sub


    ''' <summary>
    ''' Checking the box moves focus to the n-mer count so the user can enter it straight away.
    ''' </summary>
    Private Sub chkPeptideNMer_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkPeptideNMer.CheckedChanged
        If chkPeptideNMer.Checked Then
            WorkingSample.IsOligomer = True
            txtPeptideNMer.Focus()
        Else
            WorkingSample.IsOligomer = False

        End If
        UpdateSampleCompositionCalcs()
    End Sub
    Private Sub chkLowpHHydration_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkLowpHHydration.CheckedChanged
        'THE HYDRATION AT LOW PH CONSIDERS ONLY D-GROUPS (SEDIMENTING)
        'FOR HYDRATION, SEQUESTERING IS LINEAR WITH PH UP TO PH 5
        'THE REFERENCE PAPER USUALLY INVOLVES PH VALUES BELOW 4 !!!

        If CBool(chkLowpHHydration.Checked) Then
            WorkingSample.Delta1CalcState = CSample.sampdelta1CompState.samppH_4_or_less
        Else
            WorkingSample.Delta1CalcState = CSample.sampdelta1CompState.samppH_over_4
        End If
        UpdateSampleCompositionCalcs()
    End Sub

    Private Sub txtPeptideNMer_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPeptideNMer.GotFocus
        NUMINPUT2.HighLightBox(Me.txtPeptideNMer)
    End Sub

    ''' <summary>
    ''' Val returns 0 for empty or non-numeric text, so a blank box is rejected too; cancelling
    ''' keeps focus in the box.
    ''' </summary>
    Private Sub txtPeptideNMer_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtPeptideNMer.Validating
        If Val(txtPeptideNMer.Text) <= 0 Then
            MsgBox("Entry must be positive integer", MsgBoxStyle.Exclamation)
            e.Cancel = True
        End If
    End Sub

    Private Sub txtChainNumber_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtChainNumber.LostFocus
        Unhighlight(Me.txtChainNumber)
    End Sub

    Private Sub txtChainNumber_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtChainNumber.KeyPress
        WholeNumIn(e.KeyChar, Me.txtChainNumber)
    End Sub

    Private Sub txtChainNumber_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtChainNumber.GotFocus
        HighLightBox(Me.txtChainNumber)
    End Sub

    Private Sub txtChainNumber_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtChainNumber.Validating
        If Val(txtChainNumber.Text) <= 0 Then
            MsgBox("Entry must be positive integer", MsgBoxStyle.Exclamation)
            e.Cancel = True
        End If
    End Sub

    Private Sub txtPeptideNMer_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPeptideNMer.LostFocus
        Unhighlight(Me.txtPeptideNMer)
    End Sub

    Private Sub txtPeptideNMer_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPeptideNMer.KeyPress
        WholeNumIn(e.KeyChar, txtPeptideNMer)
    End Sub

    ''' <summary>
    ''' Terminal titration flags affect only charge, so only the charge results and titration curve
    ''' are recomputed.
    ''' </summary>
    Private Sub chkCTermTitrate_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkCTermTitrate.CheckedChanged
        If chkCTermTitrate.Checked Then
            WorkingSample.Polypeptide.TitrateCarboxy = True
        Else
            WorkingSample.Polypeptide.TitrateCarboxy = False
        End If
        UpdateSampleChargeCalcs()
    End Sub

    Private Sub chkNTermTitrate_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkNTermTitrate.CheckedChanged
        If chkNTermTitrate.Checked Then
            WorkingSample.Polypeptide.TitrateAmino = True
        Else
            WorkingSample.Polypeptide.TitrateAmino = False
        End If
        UpdateSampleChargeCalcs()
    End Sub

    ''' <summary>
    ''' t2 is passed ByVal, so clearing Sequence below does not affect the input even when the
    ''' caller passes Sequence itself.
    ''' </summary>
    Friend Sub ParseSequence(ByVal t2 As String)
        Dim ChainCount, FoundCount, col, i, Cont As Integer
        Dim chr As String
        Dim t1 As String
        Dim Cysteines As Single
        Dim fnd As Boolean
        Dim OneAAComp As CComponent

        ' t1 is built by joining every non-blank one-letter code in grdAmino's column 1; column 2
        ' holds the counts and is cleared in the same pass.
        t1 = "" 'Valid list of AA 1-letter codes
        WorkingSample.Polypeptide.Sequence = ""

        '*******Generate list of valid 1-letter code
        For FoundCount = 0 To grdAmino.Rows.Count - 1
            If Trim(grdAmino.Rows(FoundCount).Cells(1).FormattedValue) <> "" Then
                t1 &= grdAmino.Rows(FoundCount).Cells(1).FormattedValue
            End If
            grdAmino.Rows(FoundCount).Cells(2).Value = ""
        Next

        '***Resequence
        For i = 1 To Len(t2)
            ' Input is uppercased, and ChainCount holds the character code. Only codes 48–57 and
            ' 64–122 pass the first test, and a character is kept only if it also appears in t1.
            ' Anything else, such as spaces, is dropped from both the counts and the rebuilt
            ' sequence.
            chr = UCase(Mid$(t2, i, 1))
            ChainCount = Asc(chr)
            fnd = False
            If ChainCount >= 48 And Not (ChainCount > 57 And ChainCount < 64) And ChainCount <= 122 Then
                If InStr(t1, chr) <> 0 Then fnd = True
            End If
            If fnd Then
                For FoundCount = 0 To grdAmino.Rows.Count - 1
                    If Trim(grdAmino.Rows(FoundCount).Cells(1).FormattedValue) = chr Then

                        If Trim(grdAmino.Rows(FoundCount).Cells(2).FormattedValue) <> "" Then
                            ' The formatted count string plus 1 is coerced numerically. For "MCCK"
                            ' this gives M=1, C=2, K=1 and the sequence "MCCK".
                            grdAmino.Rows(FoundCount).Cells(2).Value = Format(CvDbl(grdAmino.Rows(FoundCount).Cells(2).FormattedValue + 1), "")
                        Else
                            grdAmino.Rows(FoundCount).Cells(2).Value = Format(1, "")
                        End If
                        Exit For
                    End If
                Next FoundCount
                WorkingSample.Polypeptide.Sequence &= chr
            End If
        Next i

        ' If a row matches CYS, FoundCount is left on that row, and the disulfide step below
        ' writes back to it.
        For FoundCount = 0 To grdAmino.Rows.Count - 1
            If UCase(grdAmino.Rows(FoundCount).Cells(0).FormattedValue) = "CYS" Then
                Cysteines = CvDbl(grdAmino.Rows(FoundCount).Cells(2).FormattedValue)
                Exit For
            End If
        Next FoundCount
        If Cysteines <> 0 Then
            ' The suggested default is the largest even number not above the cysteine count, for
            ' example 5 → 4. A non-numeric reply, or a number above the count, beeps and asks
            ' again; zero or a negative number leaves the counts unchanged.
            While True
                If Cysteines > 1 Then
                    i = 2 * (Cysteines \ 2)
                Else
                    i = 0
                End If
                chr = InputBox$("How many of the " & Format$(Cysteines) & " cysteines do you want to convert to disulfides?", "Sequence -> Composition", Format$(i), Me.Left + 0.25 * Me.Width)
                If IsNumeric(chr) Then
                    If Val(chr) > 0 Then
                        If Val(chr) <= Cysteines Then
                            ' The reply is halved by integer division into pairs. Entering 3 with
                            ' 5 cysteines gives 1 pair, so CYS becomes 3 and CY2 becomes 1; a CYS
                            ' count of zero is shown blank.
                            i = Val(chr) \ 2
                            If (Cysteines - 2 * i) = 0 Then
                                grdAmino.Rows(FoundCount).Cells(2).Value = ""
                            Else
                                grdAmino.Rows(FoundCount).Cells(2).Value = Format$(Cysteines - 2 * i)
                            End If
                            For Cont = 0 To grdAmino.Rows.Count - 1
                                If UCase(grdAmino.Rows(Cont).Cells(0).FormattedValue) = "CY2" Then
                                    grdAmino.Rows(Cont).Cells(2).Value = Format$(i)
                                    Exit For
                                End If
                            Next Cont
                        Else
                            Beep()
                            Continue While
                        End If
                        Exit While
                    Else
                        Exit While
                    End If
                Else
                    Beep()
                End If
            End While
        End If


        WorkingSample.Polypeptide.Clear()
        ' ReDim without Preserve zeroes every slot, so residues absent from the grid end with zero
        ' moles after the Clear above.
        ReDim AminoMoles(Amino3LetterCodeView.Count - 1)
        For FoundCount = 0 To grdAmino.Rows.Count - 1
            If CDbl(CvDbl(grdAmino.Rows(FoundCount).Cells(2).FormattedValue)) > 0 Then
                ' With one-letter codes shown, the grid row index goes through OneLetTo3Let to get
                ' the index used by AminoMoles and ReturnAminoComponent. Otherwise the row index
                ' is used directly.
                If opt1LetterCodes.Checked Then
                    col = OneLetTo3Let(FoundCount)
                Else
                    col = FoundCount
                End If
                AminoMoles(col) = CvDbl(grdAmino.Rows(FoundCount).Cells(2).FormattedValue)
                OneAAComp = ReturnAminoComponent(col)
                OneAAComp.Moles = AminoMoles(col)
                UpdateAminoComponents(OneAAComp)
            End If
        Next FoundCount

        UpdateSampleCompositionCalcs()

    End Sub	'ParseSequence

    Private Sub cmdPeptidePaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPeptidePaste.Click
        If Clipboard.ContainsText() Then
            ParseSequence(Clipboard.GetText())
        Else
            MsgBox("The clipboard does not contain any text", MsgBoxStyle.Exclamation)
        End If
    End Sub

    Friend Sub GraphTitrationCurve()
        ' CalcTitrationCurve fills TitrateXY with rows of X in column 0 and Y in column 1. The
        ' calculation runs even when the chart has no series to draw into.
        Dim TitrateXY(0, 0) As Double
        Dim i As Integer
        Dim pt As Integer
        WorkingSample.CalcTitrationCurve(TitrateXY)
        If chrtTitration.Series.Count = 0 Then Exit Sub
        chrtTitration.Series(0).Points.Clear()
        For i = 0 To UBound(TitrateXY, 1)
            pt = chrtTitration.Series(0).Points.AddXY(TitrateXY(i, 0), TitrateXY(i, 1))
        Next i
    End Sub

    Friend Sub GraphExtinctionSpectrum()
        Dim i As Integer
        Dim pt As Integer
        WorkingSample.CalcExtinctions()
        Dim Spectrum As Double(,) = WorkingSample.Extinctions
        chrtAbsSpectrum.Series(0).Points.Clear()
        ' A second dimension with upper bound 0 means there is no Y column, so the chart is left
        ' empty.
        If UBound(Spectrum, 2) = 0 Then Exit Sub
        chrtAbsSpectrum.Series(0).Points.Clear()
        'set start and end of x axes.
        chrtAbsSpectrum.ChartAreas(0).AxisX.Minimum = Spectrum(0, 0)
        chrtAbsSpectrum.ChartAreas(0).AxisX.Maximum = Spectrum(UBound(Spectrum, 1), 0)
        'set intervals on x and x2 axes. #1=x, #2=y
        chrtAbsSpectrum.ChartAreas(0).AxisX.Interval = 10
        chrtAbsSpectrum.ChartAreas(0).AxisX2.Minimum = Spectrum(0, 0)
        chrtAbsSpectrum.ChartAreas(0).AxisX2.Maximum = Spectrum(UBound(Spectrum, 1), 0)
        chrtAbsSpectrum.ChartAreas(0).AxisX2.Interval = 10
        For i = 0 To UBound(Spectrum, 1)
            pt = chrtAbsSpectrum.Series(0).Points.AddXY(Spectrum(i, 0), Spectrum(i, 1))
        Next i
    End Sub

    Private Sub cmdPeptideEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPeptideEdit.Click
        ' ESCFlag is cleared before the dialog, so a true value afterwards reflects only this
        ' session. In that case nothing is reparsed.
        ESCFlag = False
        frmSeq.ShowDialog()
        If ESCFlag Then
            ESCFlag = False
            Exit Sub
        End If
        ParseSequence(WorkingSample.Polypeptide.Sequence)
        UpdateSampleCompositionCalcs()

    End Sub

    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        Dim bResponse As System.Windows.Forms.DialogResult
        ' The report is generated before the dialog opens so rtbReport holds the text to print.
        GenerateReport()

        PrintDialog1.Document = PrintDocument1
        PrintDialog1.PrinterSettings = PrintDocument1.PrinterSettings
        PrintDialog1.PrinterSettings.PrintRange = System.Drawing.Printing.PrintRange.AllPages
        bResponse = PrintDialog1.ShowDialog()
        If bResponse = Windows.Forms.DialogResult.OK Then
            ' The chosen printer settings are copied back only on OK; any other result prints
            ' nothing.
            PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
            ' We start printing from the first character in the rich
            ' text box.
            mCharFrom = 0
            ' mCharFrom and mCharTo cover the whole report text.
            mCharTo = rtbReport.TextLength
            PrintDocument1.Print()
        End If

    End Sub

End Class
