' Handles the buffer solute grid and its related controls: it checks concentrations as they are
' typed, reacts to unit changes, converts each solute to molarity and flags solutes whose property
' data is missing or out of range. An edit in the concentration cell or the units combo builds a
' CSolute from the row and converts it against the other solutes. UpdateSolutes then merges it
' into WorkingBuffer.Solutes, CheckForConcRecursion re-converts any molal or % by weight solutes,
' and CheckForSolutesOutOfRange and UpdateBufferCompositionCalcs refresh the flags and the
' density, viscosity and refractive index labels. Row r of grdSolutesAdded is paired with
' WorkingBuffer.Solutes(r + 1), so both must be kept in the same order. The mblnSettingButtons
' flag makes the grid handlers return early. Amino acid and conjugate entries in WorkingSample are
' merged the same way, matched by name.
Option Strict Off
Option Explicit On

Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub grdSolutesAdded_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles grdSolutesAdded.CellValidating
        Try
            Dim i As Integer

        ' Validation only acts on column 1, the concentration cell; the unit text it is paired
        ' with is read from column 2 of the same row.
        If grdSolutesAdded.CurrentCell Is Nothing Or mblnSettingButtons Then Exit Sub
        If e.ColumnIndex = 1 Then
            Dim NewSolute As New CSolute
            ' An empty entry passes this test and goes on to the sign check. Mono hands this event the
            ' value already parsed to the cell's type, a Double for a loaded buffer's row, which
            ' can't be compared with "", so OrElse tests it only when it is not numeric.
            If IsNumeric(e.FormattedValue) OrElse e.FormattedValue = "" Then
                    If NUMINPUT2.CvDbl(e.FormattedValue) >= 0 Then
                        ' The solute is looked up by the name in column 0, so its other properties
                        ' come from that lookup and only concentration and units are overwritten
                        ' here.
                        NewSolute = ReturnSoluteByName(grdSolutesAdded.Rows(e.RowIndex).Cells(0).FormattedValue)
                        NewSolute.Concentration = NUMINPUT2.CvDbl(e.FormattedValue)
                        ' A unit text not listed below leaves ConcentrationUnits as the looked-up
                        ' solute already had it.
                        Select Case grdSolutesAdded.Rows(e.RowIndex).Cells(2).FormattedValue
                            Case "molar"
                                NewSolute.ConcentrationUnits = CSolute.bufConcentrationUnits.concMolar
                            Case "mg/mL"
                                NewSolute.ConcentrationUnits = CSolute.bufConcentrationUnits.concMgPerMl
                            Case "g/mL"
                                NewSolute.ConcentrationUnits = CSolute.bufConcentrationUnits.concGPerMl
                            Case "molal"
                                NewSolute.ConcentrationUnits = CSolute.bufConcentrationUnits.concMolal
                            Case "% by wt"
                                NewSolute.ConcentrationUnits = CSolute.bufConcentrationUnits.concPercentByWeight
                            Case "% by vol"
                                NewSolute.ConcentrationUnits = CSolute.bufConcentrationUnits.concPercentByVolume
                        End Select
                        ' The whole current solute list is passed as context for the conversion,
                        ' and the tooltip below reads NewSolute.Molarity after this call.
                        WorkingBuffer.ConvertSoluteToMolarity(NewSolute, WorkingBuffer.Solutes)
                        ' Unit code 0 is molar (the first entry in the combo's unit list), so a
                        ' molar entry needs no "corresponds to" tooltip.
                        If NewSolute.ConcentrationUnits <> 0 Then
                            grdSolutesAdded.Rows(e.RowIndex).Cells(1).ToolTipText = "this corresponds to " & Format(NUMINPUT2.Rounded(NewSolute.Molarity, 4), "") & " molar"
                        Else
                            grdSolutesAdded.Rows(e.RowIndex).Cells(1).ToolTipText = ""
                        End If

                        ' Merging writes the new molarity, concentration and units into the
                        ' existing solute of that name, so the recursion check below sees the
                        ' edited value.
                        UpdateSolutes(NewSolute)
                        ' Molal and % by weight solutes depend on the rest of the composition, so
                        ' they are re-converted after any edit, even an edit to a molar solute.
                        CheckForConcRecursion()

                        'This seems unnecessary, but it clears out any old tooltiptext from cells in the grid which still have old text
                        For i = 1 To WorkingBuffer.Solutes.Count
                            If WorkingBuffer.Solutes(i).ConcentrationUnits <> 0 Then
                                grdSolutesAdded.Rows(i - 1).Cells(1).ToolTipText = "this corresponds to " & Format(NUMINPUT2.Rounded(WorkingBuffer.Solutes(i).Molarity, 4), "") & " molar"
                            Else
                                grdSolutesAdded.Rows(i - 1).Cells(1).ToolTipText = ""
                            End If
                        Next
                        'These subs change property values and perform calculations, then update the buffer composition calcs.  So the message box needs to wait until the update has completed on the main screen.
                        CheckForSolutesOutOfRange()
                    Else
                        Beep()
                        MsgBox("Entries must be positive")
                        ' Cancelling the validation keeps the cell in edit mode with the rejected
                        ' text until the user corrects it.
                        e.Cancel = True
                    End If

            Else
                    Beep()
                    MsgBox("Entries must be numeric")
                    e.Cancel = True
            End If
            ' The labels are recomputed whether or not the entry was accepted.
            UpdateBufferCompositionCalcs()
        End If
        Catch ex As Exception
            MsgBox("Error: " & Err.Description & " during grdSolutesAdded.CellValidating event")
        End Try
    End Sub

    ''' <summary>
    ''' Rehooks handlers on the grid's editing control each time editing starts, because the control
    ''' is shared between cells.
    ''' </summary>
    Private Sub DataGridView1_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles grdSolutesAdded.EditingControlShowing

        Try
            'the EditingControlShowing event is raised when the grid view uses an editing control 
            'to facilitate cell editing.  The control that was added to a grid (a combobox in this case)
            'may be reused for other grid cells so the handler for the Selectedindexchanged event
            'may have already been added, so the handler below needs to
            'be removed and then added again to make sure that it fires.

            If grdSolutesAdded.CurrentCell.ColumnIndex = 2 Then
                ' CType raises an InvalidCastException for a control that is not a ComboBox, which
                ' the Catch reports. The Nothing test below only covers a missing control.
                Dim combo As ComboBox = CType(e.Control, ComboBox)
                If combo IsNot Nothing Then
                    ' Remove an existing event - to ensure only one association.
                    RemoveHandler combo.SelectionChangeCommitted, _
                        AddressOf ComboBox_SelectionChangeCommitted
                    ' Add the event.
                    AddHandler combo.SelectionChangeCommitted, _
                        AddressOf ComboBox_SelectionChangeCommitted
                End If
            ElseIf grdSolutesAdded.CurrentCell.ColumnIndex = 1 Then
                ' The concentration column's text box gets the grid's PreviewKeyDown handler,
                ' removed first so that it is attached only once.
                RemoveHandler e.Control.PreviewKeyDown, AddressOf grdSolutesAdded_PreviewKeyDown
                AddHandler e.Control.PreviewKeyDown, AddressOf grdSolutesAdded_PreviewKeyDown
            End If
        Catch ex As Exception
            MsgBox("Error: " & Err.Description & " during grdSolutesAdded.EditingControlShowing event")
        End Try


    End Sub

    ''' <summary>
    ''' Runs as soon as a new unit is picked, before the cell value is committed, so the unit is
    ''' read from the combo's SelectedItem and not from the cell. Unlike CellValidating, a
    ''' non-numeric or negative concentration is skipped silently with no message.
    ''' </summary>
    Private Sub ComboBox_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs)

        Try
            Dim i As Integer
            Dim Combo As ComboBox = DirectCast(sender, System.Windows.Forms.ComboBox)


            If grdSolutesAdded.CurrentCell Is Nothing Or mblnSettingButtons Then Exit Sub
            Dim NewSolute As New CSolute
            If IsNumeric(grdSolutesAdded.CurrentRow.Cells(1).FormattedValue) Then
                If NUMINPUT2.CvDbl(grdSolutesAdded.CurrentRow.Cells(1).FormattedValue) >= 0 Then
                    NewSolute = ReturnSoluteByName(grdSolutesAdded.CurrentRow.Cells(0).FormattedValue)
                    NewSolute.Concentration = NUMINPUT2.CvDbl(grdSolutesAdded.CurrentRow.Cells(1).FormattedValue)
                    ' The position in this array becomes the unit code: "molar" gives 0, "molal"
                    ' gives 3 and "% by vol" gives 5, while text not in the array gives -1.
                    NewSolute.ConcentrationUnits = Array.IndexOf({"molar", "mg/mL", "g/mL", "molal", "% by wt", "% by vol"}, CStr(Combo.SelectedItem))
                    WorkingBuffer.ConvertSoluteToMolarity(NewSolute, WorkingBuffer.Solutes)
                    If NewSolute.ConcentrationUnits <> 0 Then
                        grdSolutesAdded.CurrentRow.Cells(1).ToolTipText = "this corresponds to " & Format(NUMINPUT2.Rounded(NewSolute.Molarity, 4), "") & " molar"
                    Else
                        grdSolutesAdded.CurrentRow.Cells(1).ToolTipText = ""
                    End If

                    UpdateSolutes(NewSolute)
                    CheckForConcRecursion()

                    'This seems unnecessary, but it clears out any old tooltiptext from cells in the grid which still have old text
                    For i = 1 To WorkingBuffer.Solutes.Count
                        If WorkingBuffer.Solutes(i).ConcentrationUnits <> 0 Then
                            grdSolutesAdded.Rows(i - 1).Cells(1).ToolTipText = "this corresponds to " & Format(NUMINPUT2.Rounded(WorkingBuffer.Solutes(i).Molarity, 4), "") & " molar"
                        Else
                            grdSolutesAdded.Rows(i - 1).Cells(1).ToolTipText = ""
                        End If
                    Next
                    'These subs change property values and perform calculations, then update the buffer composition calcs.  So the message box needs to wait until the update has completed on the main screen.
                    CheckForSolutesOutOfRange()
                End If
            End If
            UpdateBufferCompositionCalcs()
        Catch ex As Exception
            MsgBox("Error: " & Err.Description & " during ComboBox.SelectionChangeCommitted event")
        End Try

    End Sub

    ''' <summary>
    ''' Re-converts solutes given in molal or % by weight, whose molarity depends on the other
    ''' solutes. One such solute is converted once, and several are iterated until their molarities
    ''' and the computed density stop changing.
    ''' </summary>
    Private Sub CheckForConcRecursion()
        'This changes the concentrations to molar that involve molality, % by weight, and estimates their volume contribution
        Try
            Dim YesOKCalc As Boolean
            Dim MolalityFound As Integer
            Dim i, j, CalcLoop As Integer
            Dim PriorVol(), NowVol(), Molality(), PreviousMolality() As Double
            Dim SolutesForCalc As CSolutes
            Dim SoluteForCalc As CSolute

            ' OKFlag is 0-based and parallel to the 1-based WorkingBuffer.Solutes, so OKFlag(k)
            ' describes Solutes(k + 1).
            Dim OKFlag(WorkingBuffer.Solutes.Count - 1) As Boolean
            Dim OtherSolutes As New CSolutes

            ' i starts at 0 and counts the position of each solute, so the flags line up with the
            ' collection order.
            For Each SoluteForCalc In WorkingBuffer.Solutes
                If SoluteForCalc.ConcentrationUnits = CSolute.bufConcentrationUnits.concMolal Or SoluteForCalc.ConcentrationUnits = CSolute.bufConcentrationUnits.concPercentByWeight Then
                    MolalityFound +=1
                    OKFlag(i) = True
                End If
                i +=1
            Next

            ' With no molal or % by weight solutes there is nothing to iterate, and the label
            ' refresh is left to the caller.
            If MolalityFound = 0 Then
                Exit Sub
            ElseIf MolalityFound = 1 Then

                ' With a single dependent solute, all the others have fixed molarities, so one
                ' conversion against them is exact and needs no loop.
                For i = 0 To UBound(OKFlag)
                    If OKFlag(i) = False Then OtherSolutes.Add(WorkingBuffer.Solutes(i + 1))
                Next

                For i = 0 To UBound(OKFlag)
                    If OKFlag(i) Then
                        WorkingBuffer.ConvertSoluteToMolarity(WorkingBuffer.Solutes(i + 1), OtherSolutes)
                        UpdateSolutes(WorkingBuffer.Solutes(i + 1))
                    End If
                Next

            Else
                'This handles the iterations if molality or % by weight is involved
                ReDim PriorVol(MolalityFound - 1)
                ReDim NowVol(MolalityFound - 1)
                ReDim Molality(MolalityFound - 1)
                ReDim PreviousMolality(MolalityFound - 1)
                ' SolutesForCalc holds the same solute objects as WorkingBuffer.Solutes, so
                ' UpdateSolutes and conversions on them change the buffer directly.
                SolutesForCalc = New CSolutes
                For i = 0 To UBound(OKFlag)
                    If OKFlag(i) Then SolutesForCalc.Add(WorkingBuffer.Solutes(i + 1))
                Next

                ' Each starting value is the solute's current molarity. Every PriorVol entry
                ' starts from the same density, computed from the unchanged buffer.
                i = 0
                For Each SoluteForCalc In SolutesForCalc
                    Molality(i) = SoluteForCalc.Molarity
                    PriorVol(i) = WorkingBuffer.CalculateRho20FromComp()
                    i += 1
                Next
                ' Each pass converts every dependent solute in turn against the fixed solutes plus
                ' the other dependent ones, so a later solute in the same pass already sees the
                ' molarities updated earlier in that pass.
                Do
                    YesOKCalc = True
                    For i = 0 To SolutesForCalc.Count - 1
                        PreviousMolality(i) = Molality(i)
                        NowVol(i) = PriorVol(i)

                        ' The context list is rebuilt for every solute, because the one being
                        ' converted must be left out of it.
                        OtherSolutes.Clear()
                        For j = 0 To UBound(OKFlag)
                            If OKFlag(j) = False Then OtherSolutes.Add(WorkingBuffer.Solutes(j + 1))
                        Next
                        For j = 0 To SolutesForCalc.Count - 1
                            If j = i Then
                            Else
                                ' The collection index is 1-based, hence j + 1.
                                OtherSolutes.Add(SolutesForCalc(j + 1))
                            End If

                        Next
                        WorkingBuffer.ConvertSoluteToMolarity(SolutesForCalc(i + 1), OtherSolutes)
                        UpdateSolutes(SolutesForCalc(i + 1))
                        Molality(i) = SolutesForCalc(i + 1).Molarity
                        PriorVol(i) = WorkingBuffer.CalculateRho20FromComp()
                        ' This is the relative change in molarity. For example, 1.0000 M moving to
                        ' 1.0002 M gives 0.0002, which is above 0.0001, so another pass is needed.
                        ' Changes in either direction larger than the limits fail the test.
                        If Math.Abs((Molality(i) - PreviousMolality(i)) / PreviousMolality(i)) > 0.0001 Then YesOKCalc = False
                        ' The density must also settle, to within 0.000001 in absolute terms,
                        ' before the pass counts as converged.
                        If Math.Abs(PriorVol(i) - NowVol(i)) > 0.000001 Then YesOKCalc = False

                    Next
                    ' The loop stops after the first pass with no change above either limit, or
                    ' once CalcLoop reaches 51.
                    CalcLoop +=1
                Loop Until YesOKCalc Or CalcLoop > 50
                If CalcLoop > 50 Then MsgBox("Conversion of % by weight and/or molality to molarity did not converge")
                ' Only the iterative case refreshes the labels itself.
                UpdateBufferCompositionCalcs()
            End If

        Catch ex As Exception
            MsgBox("Error: " & Err.Description & " during subroutine CheckForConcRecursion")
        End Try

End Sub
    ''' <summary>
    ''' Removes the selected solute, relying on the grid row order matching the collection: row
    ''' index 0 removes Solutes(1). The solute leaves the collection before its row leaves the grid,
    ''' so CurrentRow still points at it when its index is read.
    ''' </summary>
    Private Sub cmdRemoveSolute_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemoveSolute.Click
        WorkingBuffer.Solutes.Remove(grdSolutesAdded.CurrentRow.Index + 1)
        grdSolutesAdded.Rows.Remove(grdSolutesAdded.CurrentRow)
        ' Removing a solute changes the context that the remaining molal or % by weight solutes
        ' were converted against, so they are recomputed.
        CheckForConcRecursion()

        CheckMissingBufferDataStatus()
        UpdateBufferCompositionCalcs()
    End Sub

    ''' <summary>
    ''' Recomputes the three "data missing" flags from scratch and colours the labels LightSalmon
    ''' where a solute lacks data.
    ''' </summary>
    Friend Sub CheckMissingBufferDataStatus()
        Try
            Dim i, intIndex As Integer
            Dim DensReplace As Boolean

            ' Resetting first means that removing the last solute without data clears its flag.
            WorkingBuffer.RhoDataIsMissing = False
            WorkingBuffer.ViscDataIsMissing = False
            WorkingBuffer.RIDataIsMissing = False

            For i = 0 To grdSolutesAdded.Rows.Count - 1

                ' Column 3 of an added row holds the index of the solute's row in
                ' grdSolutesAvailable. Columns 1 to 3 of that grid say whether density, viscosity
                ' and refractive index data exist.
                intIndex = grdSolutesAdded.Rows(i).Cells(3).FormattedValue
                If grdSolutesAvailable.Rows(intIndex).Cells(1).Value = False Then WorkingBuffer.RhoDataIsMissing = True
                If grdSolutesAvailable.Rows(intIndex).Cells(2).Value = False Then WorkingBuffer.ViscDataIsMissing = True
                If grdSolutesAvailable.Rows(intIndex).Cells(3).Value = False Then WorkingBuffer.RIDataIsMissing = True

            Next
            If WorkingBuffer.IsHeavy Then
                ' With heavy water selected, any oxygen-18 fraction also marks the refractive
                ' index label, even when every solute has refraction data.
                If WorkingBuffer.FractionD2O18 > 0 Or WorkingBuffer.FractionH2O18 > 0 Then DensReplace = True
            End If

            If WorkingBuffer.RhoDataIsMissing Then
                lblDensity.BackColor = Color.LightSalmon
            Else
                lblDensity.BackColor = System.Drawing.SystemColors.Window
            End If
            If WorkingBuffer.ViscDataIsMissing Then
                lblViscosity.BackColor = Color.LightSalmon
            Else
                lblViscosity.BackColor = System.Drawing.SystemColors.Window
            End If
            If WorkingBuffer.RIDataIsMissing Or DensReplace Then
                lblRefractive.BackColor = Color.LightSalmon
            Else
                lblRefractive.BackColor = System.Drawing.SystemColors.Window
            End If
        Catch ex As Exception
            MsgBox("Error: " & Err.Description & " during subroutine CheckMissingBuferStatus")
        End Try
    End Sub
    ''' <summary>
    ''' Marks each solute's density, viscosity and refraction columns (4, 5 and 6) as "Checked",
    ''' "Unchecked" when its molarity exceeds the data's MaxC, or "Indeterminate" when it has no
    ''' such data. CellFormatting colours the cells from these strings. For example, a MaxC of 2.5
    ''' with a molarity of 3.0 gives "Unchecked", a tooltip and a yellow label.
    ''' </summary>
    Friend Sub CheckForSolutesOutOfRange()
        Dim i As Integer
        Dim RhoMessage, ViscMessage, RIMessage As Boolean
        Dim DoingRho, DoingVisc, DoingRI As Boolean

        Try

            For i = 1 To WorkingBuffer.Solutes.Count
                If WorkingBuffer.Solutes(i).IsDensityData Then
                    'Flag the row
                    DoingRho = True
                    If WorkingBuffer.Solutes(i).Molarity > WorkingBuffer.Solutes(i).DensityData.MaxC Then
                        grdSolutesAdded.Rows(i - 1).Cells(4).Value = "Unchecked"
                        RhoMessage = True
                        grdSolutesAdded.Rows(i - 1).Cells(4).ToolTipText = "The molar concentration of " & WorkingBuffer.Solutes(i).Name() & " is above the maximum valid value of " _
                            & Format(WorkingBuffer.Solutes(i).DensityData.MaxC, "") & " M for computing the density."
                    Else
                        grdSolutesAdded.Rows(i - 1).Cells(4).Value = "Checked"
                        grdSolutesAdded.Rows(i - 1).Cells(4).ToolTipText = ""
                    End If

                Else
                    grdSolutesAdded.Rows(i - 1).Cells(4).Value = "Indeterminate"
                End If
                If WorkingBuffer.Solutes(i).IsViscosityData Then
                    'Flag the row
                    DoingVisc = True
                    If WorkingBuffer.Solutes(i).Molarity > WorkingBuffer.Solutes(i).ViscosityData.MaxC Then
                        grdSolutesAdded.Rows(i - 1).Cells(5).Value = "Unchecked"
                        ViscMessage = True
                        grdSolutesAdded.Rows(i - 1).Cells(5).ToolTipText = "The molar concentration of " & WorkingBuffer.Solutes(i).Name() & " is above the maximum valid value of " _
                            & Format(WorkingBuffer.Solutes(i).ViscosityData.MaxC, "") & " M for computing the viscosity."
                    Else
                        grdSolutesAdded.Rows(i - 1).Cells(5).Value = "Checked"
                        grdSolutesAdded.Rows(i - 1).Cells(5).ToolTipText = ""
                    End If
                Else
                    grdSolutesAdded.Rows(i - 1).Cells(5).Value = "Indeterminate"
                End If
                If WorkingBuffer.Solutes(i).IsRefractionData Then
                    'Flag the row
                    DoingRI = True
                    If WorkingBuffer.Solutes(i).Molarity > WorkingBuffer.Solutes(i).RefractionData.MaxC Then
                        grdSolutesAdded.Rows(i - 1).Cells(6).Value = "Unchecked"
                        RIMessage = True
                        grdSolutesAdded.Rows(i - 1).Cells(6).ToolTipText = "The molar concentration of " & WorkingBuffer.Solutes(i).Name() & " is above the maximum valid value of " _
                            & Format(WorkingBuffer.Solutes(i).RefractionData.MaxC, "") & " M for computing the refractive index."
                    Else
                        grdSolutesAdded.Rows(i - 1).Cells(6).Value = "Checked"
                        grdSolutesAdded.Rows(i - 1).Cells(6).ToolTipText = ""
                    End If
                Else
                    grdSolutesAdded.Rows(i - 1).Cells(6).Value = "Indeterminate"
                End If

            Next
            ' Yellow replaces any colour set earlier. A label is reset to Window only if some
            ' solute has that kind of data, so otherwise the LightSalmon from
            ' CheckMissingBufferDataStatus stays.
            If RhoMessage Then
                lblDensity.BackColor = Color.Yellow
            Else
                If DoingRho Then lblDensity.BackColor = System.Drawing.SystemColors.Window
            End If
            If ViscMessage Then
                lblViscosity.BackColor = Color.Yellow
            Else
                If DoingVisc Then lblViscosity.BackColor = System.Drawing.SystemColors.Window
            End If
            If RIMessage Then
                lblRefractive.BackColor = Color.Yellow
            Else
                If DoingRI Then lblRefractive.BackColor = System.Drawing.SystemColors.Window
            End If

        Catch ex As Exception
            MsgBox("Error: " & Err.Description & " during subroutine CheckForSolutesOutOfRange")
        End Try

    End Sub


    Private Sub grdSolutesAdded_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles grdSolutesAdded.CellFormatting
        Try
            ' Only the status columns 4 to 6 are coloured. Any value other than the two listed
            ' strings, "Checked" included, gets the normal window colour.
            If e.ColumnIndex > 3 Then
                If e.Value = "Unchecked" Then
                    e.CellStyle.BackColor = Color.Yellow
                ElseIf e.Value = "Indeterminate" Then
                    e.CellStyle.BackColor = System.Drawing.SystemColors.ButtonFace
                Else
                    e.CellStyle.BackColor = System.Drawing.SystemColors.Window
                End If

            End If
        Catch ex As Exception
            MsgBox("Error: " & Err.Description & " during grdSolutesAdded.CellFormatting event")
        End Try

    End Sub

    Private Sub cmdComputeBuffer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdComputeBuffer.Click
        UpdateBufferCompositionCalcs()
    End Sub
    ''' <summary>
    ''' The viscosity value is scaled by 100 before display and shown with 4 decimals, while density
    ''' and refractive index use 5.
    ''' </summary>
    Friend Sub UpdateBufferCompositionCalcs()
        lblDensity.Text = Format(WorkingBuffer.CalculateRho20FromComp(), "0.00000")
        lblViscosity.Text = Format(100 * WorkingBuffer.CalculateVisc20FromComp(), "0.0000")
        lblRefractive.Text = Format(WorkingBuffer.CalculateRI20FromComp(), "0.00000")
    End Sub

    ''' <summary>
    ''' Moves the selection to the first available solute whose leading characters, as many as were
    ''' typed, are not less than the search text, compared without case. This works as a prefix
    ''' search if the rows are sorted by name. For example, typing "so" passes "Glycine" (GL &lt;
    ''' SO) and stops at "Sodium chloride". An empty search selects row 0, and the scan never goes
    ''' past the last row.
    ''' </summary>
    Private Sub txtSearch_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.TextChanged
        Dim intRow As Integer

        While UCase(Me.txtSearch.Text) > UCase(Mid(CStr(grdSolutesAvailable.Rows(intRow).Cells(0).Value), 1, Len(Me.txtSearch.Text))) And intRow < grdSolutesAvailable.Rows.Count - 1
            intRow = intRow + 1
        End While
        grdSolutesAvailable.CurrentCell = grdSolutesAvailable.Rows(intRow).Cells(0)

    End Sub

    Private Sub chkHeavy_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkHeavy.CheckedChanged

        ' Checking enables the heavy-water inputs and moves focus to the D2O field.
        If chkHeavy.Checked Then
            rtbH20.Enabled = True
            rtbD20.Enabled = True
            rtbD2018.Enabled = True
            rtbH2018.Enabled = True
            txtH2O.Enabled = True
            txtD2O.Enabled = True
            txtD2O18.Enabled = True
            txtH2O18.Enabled = True
            lblHeavy2.Enabled = True
            lblHeavy.Enabled = True
            txtD2O.Select()
        Else
            ' Unchecking zeroes the D2O, D2O18 and H2O18 inputs and the matching buffer fractions,
            ' so the labels recomputed below return to ordinary water.
            txtD2O.Value = 0
            txtD2O18.Value = 0
            txtH2O18.Value = 0
            WorkingBuffer.FractionD2O = 0
            WorkingBuffer.FractionD2O18 = 0
            WorkingBuffer.FractionH2O18 = 0
            rtbH20.Enabled = False
            rtbD20.Enabled = False
            rtbD2018.Enabled = False
            rtbH2018.Enabled = False
            txtH2O.Enabled = False
            txtD2O.Enabled = False
            txtD2O18.Enabled = False
            txtH2O18.Enabled = False
            lblHeavy2.Enabled = False
            lblHeavy.Enabled = False
        End If
        UpdateBufferCompositionCalcs()
    End Sub

    ''' <summary>
    ''' Merges an amino acid by ComponentName: a match with 0 moles is removed, otherwise the
    ''' match's Moles is updated. An unmatched entry is added through Polypeptide.Add whatever its
    ''' Moles.
    ''' </summary>
    Friend Sub UpdateAminoComponents(ByRef newAmino As CComponent)
        Dim TestAmino As CComponent
        Dim AminoFound As Boolean
        Dim i As Integer

        For i = 1 To WorkingSample.Polypeptide.AminoAcids.Count
            TestAmino = WorkingSample.Polypeptide.AminoAcids(i)
            If newAmino.ComponentName = TestAmino.ComponentName Then
                If newAmino.Moles = 0 Then
                    ' Exit For follows because removing an item shifts the indices of the ones
                    ' after it.
                    WorkingSample.Polypeptide.AminoAcids.Remove(i)
                Else
                    TestAmino.Moles = newAmino.Moles
                End If
                AminoFound = True
                Exit For
            End If
        Next
        If Not AminoFound Then WorkingSample.Polypeptide.Add(newAmino)

    End Sub
    ''' <summary>
    ''' Same merge as for amino acids, applied to WorkingSample.Conjugates: a match with 0 moles is
    ''' removed, other matches take the new Moles, and an unmatched entry is appended.
    ''' </summary>
    Friend Sub UpdateConjugateComponents(ByRef newConjugate As CComponent)
        Dim TestConjugate As CComponent
        Dim ConjugateFound As Boolean
        Dim i As Integer

        For i = 1 To WorkingSample.Conjugates.Count
            TestConjugate = WorkingSample.Conjugates(i)
            If newConjugate.ComponentName = TestConjugate.ComponentName Then
                If newConjugate.Moles = 0 Then
                    WorkingSample.Conjugates.Remove(i)
                Else
                    TestConjugate.Moles = newConjugate.Moles
                End If
                ConjugateFound = True
                Exit For
            End If
        Next
        If Not ConjugateFound Then WorkingSample.Conjugates.Add(newConjugate)

    End Sub
    ''' <summary>
    ''' Matches by Name and copies molarity, concentration and units into the existing object, so
    ''' the collection keeps its own instance and its position stays paired with the grid row. An
    ''' unmatched solute is appended as the passed object itself.
    ''' </summary>
    Friend Sub UpdateSolutes(ByRef newSolute As CSolute)
        Dim TestSolute As CSolute
        Dim SoluteFound As Boolean

        For Each TestSolute In WorkingBuffer.Solutes
            If newSolute.Name = TestSolute.Name Then
                TestSolute.Molarity = newSolute.Molarity
                TestSolute.Concentration = newSolute.Concentration
                TestSolute.ConcentrationUnits = newSolute.ConcentrationUnits
                SoluteFound = True
                Exit For
            End If
        Next
        If Not SoluteFound Then WorkingBuffer.Solutes.Add(newSolute)

    End Sub

    ''' <summary>
    ''' Clears every solute from the working buffer, recomputes the labels for plain water and
    ''' returns to the main panel.
    ''' </summary>
    Private Sub cmdBufferCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBufferCancel.Click
        WorkingBuffer.Solutes.Clear()
        UpdateBufferCompositionCalcs()
        pnlMain.BringToFront()
    End Sub


    Private Sub grdConjugate_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles grdConjugate.CellFormatting
        If e.ColumnIndex = 2 Then
            ' A False in column 2 is shown in LightSalmon, the same colour used for missing buffer
            ' data.
            If e.Value = False Then
                e.CellStyle.BackColor = Color.LightSalmon
            End If
        End If
    End Sub
End Class
