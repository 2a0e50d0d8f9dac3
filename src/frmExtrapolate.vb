''' <summary>
''' Provides a dialog for fitting a concentration dilution series: either diffusion coefficients
''' (when IsKd is set) or sedimentation coefficients, whose inverses are fitted against
''' concentration. The caller's settings are read in Load. Stored series are listed in a combo box,
''' and picking one loads it into the shared WorkingDilution object. ApplyWorkingDilution copies
''' that object into the grid and option buttons. cmdFit copies the valid grid rows back into it,
''' runs its fit, and DisplayFitResults turns the slope and intercept into the extrapolated value,
''' kD or ks, and their uncertainties, then redraws the chart. blnSettingButtons is raised during
''' programmatic updates so that event handlers neither clear results nor mark the series dirty.
''' </summary>
Public Class frmExtrapolate
    ''' <summary>
    ''' Must be set before the form loads, because Load reads it to choose every label, the help
    ''' page and the series filter.
    ''' </summary>
    Friend IsKd As Boolean = False
    ''' <summary>
    ''' DoSave and DoCancel are set just before Close, so code holding the form can tell whether it
    ''' was closed by Save, Cancel or Done.
    ''' </summary>
    Friend DoSave As Boolean = False
    Friend DoCancel As Boolean = False
    ''' <summary>
    ''' Viscosity, Rho, VBar20 and Temperature are only used to convert a fitted raw intercept to
    ''' standard conditions. Temperature is in degrees Celsius, since it is added to DegKelvin and
    ''' subtracted from 20.
    ''' </summary>
    Friend Viscosity As Double
    Friend Rho As Double
    Friend VBar20 As Double

    Friend Temperature As Double

    ''' <summary>
    ''' While True, handlers skip clearing results and marking dirty, because the change comes from
    ''' code rather than the user.
    ''' </summary>
    Private blnSettingButtons As Boolean = False
    ''' <summary>
    ''' Holds the record IDs in the same order as the items of cmbDilutionSeriesName, so a selected
    ''' index maps straight to an ID.
    ''' </summary>
    Private IdList() As Long

    ''' <summary>
    ''' RTF captions for the two result labels; Load picks the pair that matches IsKd.
    ''' </summary>
    Private Const rtfS020w = "{\rtf1\ansi\ansicpg1252\deff0\nouicompat\deflang1033{\fonttbl{\f0\fnil\fcharset0 Calibri;}}{\*\generator Riched20 10.0.18362}\viewkind4\uc1 \pard\sa200\sl276\slmult1\qr\f0\fs22\lang9 s\super 0\sub 20,w\nosupersub  [S]\par}"
    Private Const rtfD020w = "{\rtf1\ansi\ansicpg1252\deff0\nouicompat\deflang1033{\fonttbl{\f0\fnil\fcharset0 Calibri;}}{\*\generator Riched20 10.0.18362}\viewkind4\uc1 \pard\sa200\sl276\slmult1\qr\f0\fs22\lang9 D\super 0\sub 20,w\nosupersub  [F]\par}"
    Private Const rtfkD = "{\rtf1\ansi\ansicpg1252\deff0\nouicompat\deflang1033{\fonttbl{\f0\fswiss\fprq2\fcharset0 Calibri;}{\f1\fnil\fcharset0 Calibri;}}{\*\generator Riched20 10.0.18362}\viewkind4\uc1 \pard\sa200\sl276\slmult1\qr\f0\fs22 k\sub D\nosupersub  [mL/g]\f1\lang9\par}"
    Private Const rtfks = "{\rtf1\ansi\ansicpg1252\deff0\nouicompat\deflang1033{\fonttbl{\f0\fswiss\fprq2\fcharset0 Calibri;}{\f1\fnil\fcharset0 Calibri;}}{\*\generator Riched20 10.0.18362}\viewkind4\uc1 \pard\sa200\sl276\slmult1\qr\f0\fs22 k\sub s\nosupersub  [mL/g]\f1\lang9\par}"

    Private Sub frmExtrapolate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        grdDataEntry.RowHeadersWidth = 38

        If IsKd Then
            Me.Text = "Evaluate kD and extrapolate to zero concentration"
            chrtDataFit.ChartAreas(0).AxisY.Title = "D [F]"
            grpDataType.Text = "Diffusion coefficient type"
            optRaw.Text = "Raw (D*) values"
            optStandard.Text = "Standardized D(20,w)"
            If optRaw.Checked Then
                grdDataEntry.Columns(1).HeaderText = "D* [F]"
            Else
                grdDataEntry.Columns(1).HeaderText = "D(20,w) [F]"
            End If
            rtbS020w.Rtf = rtfD020w
            rtbKs.Rtf = rtfkD
            cmbDilutionSeriesName.Text = "New diffusion dilution series"
            grpFitOptions.Text = "Diffusion coefficient uncertainties"
            chkReturnIntercept.Text = "Extrapolated D0(20,w)"
            chkReturnSampleKs.Text = "kD value of sample"
            chkReturnExpKs.Text = "kD value of experiment"
            Label4.Text = "r.m.s. deviation [F]"
            ToolTip1.SetToolTip(txtRMSD, "Root-mean-square deviation of the data points from the fit")
            Column3.HeaderText = "Sigma [F]"
            If chkReturnIntercept.Enabled Then ToolTip1.SetToolTip(chkReturnSampleKs, "Apply this value to the current sample and diffusion experiment")
            ToolTip1.SetToolTip(chkReturnIntercept, "Enter values not corrected for buffer viscosity or temperature. The intercept will be converted to a D(20,w) value after you fit to a line")
        Else
            Me.Text = "Evaluate ks and extrapolate to zero concentration"
            chrtDataFit.ChartAreas(0).AxisY.Title = "1/s [per S]"
            grpDataType.Text = "Sedimentation coefficient type"
            optRaw.Text = "Raw (s*) values"
            optStandard.Text = "Standardized s(20,w)"
            If optRaw.Checked Then
                grdDataEntry.Columns(1).HeaderText = "s* [S]"
            Else
                grdDataEntry.Columns(1).HeaderText = "s(20,w) [S]"
            End If
            rtbS020w.Rtf = rtfS020w
            rtbKs.Rtf = rtfks
            cmbDilutionSeriesName.Text = "New sedimentation dilution series"
            grpFitOptions.Text = "Sedimentation coefficient uncertainties"
            chkReturnIntercept.Text = "Extrapolated s0(20,w)"
            chkReturnSampleKs.Text = "ks value of sample"
            chkReturnExpKs.Text = "ks value of experiment"
            Label4.Text = "r.m.s. deviation [S]"
            ToolTip1.SetToolTip(txtRMSD, "True root-mean-square deviation of the data points from the fit (after accounting for inversion)")
            Column3.HeaderText = "Sigma [S]"
            If chkReturnIntercept.Enabled Then ToolTip1.SetToolTip(chkReturnSampleKs, "Apply this value to the current sample and velocity experiment")
            ToolTip1.SetToolTip(chkReturnIntercept, "Enter values not corrected for buffer density and viscosity or temperature. The inverse of the intercept will be converted to an s(20,w) value after you fit to a line")
        End If
        ' ApplyWorkingDilution runs before FillRecordList, and SetDilutionListToID runs last
        ' because it searches the IdList that FillRecordList builds.
        NUMINPUT2.SetFormSize(Me, ReSize1)
        CenterForm(Me)
        ApplyWorkingDilution()
        FillRecordList()
        If WorkingDilution.ID > 0 Then SetDilutionListToID(CInt(WorkingDilution.ID))
        HelpProvider1.HelpNamespace = My.Forms.frmMain.HelpProvider1.HelpNamespace
        If IsKd Then
            HelpProvider1.SetHelpKeyword(Me, "Evaluate_kD_and_Extrapolate_D0(20,w)_form.html")
        Else
            HelpProvider1.SetHelpKeyword(Me, "Evaluate_ks_and_Extrapolate_s0(20,w)_form.html")
        End If
    End Sub

    Private Sub cmdPlot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPlot.Click
        chrtDataFit.Series(0).Points.Clear()
        chrtDataFit.Series(1).Points.Clear()
        Dim row As DataGridViewRow
        For Each row In grdDataEntry.Rows
            ' Only rows whose concentration and value are both positive are plotted, which also
            ' keeps the 1/value below from dividing by zero.
            If CvDbl(row.Cells(0).Value) > 0 AndAlso CvDbl(row.Cells(1).Value) > 0 Then
                If IsKd Then
                    chrtDataFit.Series(0).Points.AddXY(CvDbl(row.Cells(0).Value), row.Cells(1).Value)
                Else
                    ' Sedimentation data are plotted as 1/s against concentration, the same form
                    ' as the fitted line.
                    chrtDataFit.Series(0).Points.AddXY(CvDbl(row.Cells(0).Value), 1 / row.Cells(1).Value)
                End If
            End If
        Next
        ' Recalculated so that the AxisX.Maximum that DisplayFitResults reads for the fit line
        ' reflects the new points.
        chrtDataFit.ChartAreas(0).RecalculateAxesScale()
    End Sub

    Private Sub cmdDone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDone.Click
        Me.Close()
    End Sub

    Private Sub cmdFit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFit.Click
        WorkingDilution.Clear()
        Dim row As DataGridViewRow
        Dim i As Integer
        For Each row In grdDataEntry.Rows
            ' Uses the same row filter as cmdPlot. The value counted as i always ends up equal to
            ' TotalPoints.
            If CvDbl(row.Cells(0).Value) > 0 AndAlso CvDbl(row.Cells(1).Value) > 0 Then
                WorkingDilution.TotalPoints += 1
                'redim arrays
                ReDim Preserve WorkingDilution.Concentrations(WorkingDilution.TotalPoints - 1)
                ReDim Preserve WorkingDilution.Values(WorkingDilution.TotalPoints - 1)
                ' Uncertainties come from the Sigma column only when per-point sigmas are chosen.
                ' Otherwise that array is left untouched.
                If Not WorkingDilution.EqualUncertainties Then ReDim Preserve WorkingDilution.Uncertainties(WorkingDilution.TotalPoints - 1)
                'transfer data
                WorkingDilution.Concentrations(WorkingDilution.TotalPoints - 1) = CvDbl(row.Cells(0).Value)
                WorkingDilution.Values(WorkingDilution.TotalPoints - 1) = CDbl(row.Cells(1).Value)
                If Not WorkingDilution.EqualUncertainties Then WorkingDilution.Uncertainties(WorkingDilution.TotalPoints - 1) = CDbl(row.Cells(2).Value)
                i += 1
            End If
        Next
        ' This check runs after WorkingDilution has already been cleared and refilled, so the grid
        ' data remain in it even when fitting is refused.
        If i < 3 Then
            MsgBox("Fitting requires at least 3 data points!", MsgBoxStyle.Critical, TheProgram)
            Exit Sub
        End If
        WorkingDilution.PerformFit()
        SetDilutionIsDirty()
        DisplayFitResults()
        cmdSaveDilutionSeries.Enabled = True
    End Sub

    Private Sub optEnterUncertainty_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optEnterUncertainty.CheckedChanged
        If optEnterUncertainty.Checked Then
            'Make the Sigma column visible
            grdDataEntry.Columns(2).Visible = True
            WorkingDilution.EqualUncertainties = False
            ' EqualUncertainties is still updated during programmatic changes, but results and the
            ' dirty flag are left alone.
            If blnSettingButtons Then Exit Sub
            cmdSaveDilutionSeries.Enabled = False
            ClearResults()
            SetDilutionIsDirty()
        End If
    End Sub

    Private Sub optEqualUncertainty_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optEqualUncertainty.CheckedChanged
        If optEqualUncertainty.Checked Then
            'Make the Sigma column not visible
            grdDataEntry.Columns(2).Visible = False
            WorkingDilution.EqualUncertainties = True
            If blnSettingButtons Then Exit Sub
            cmdSaveDilutionSeries.Enabled = False
            ClearResults()
            SetDilutionIsDirty()
        End If
    End Sub

    Private Sub grdDataEntry_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles grdDataEntry.CellValidating
        ' Cancelling keeps focus in the cell until a positive number is entered. The row error
        ' text is removed again in CellEndEdit.
        If CvDbl(e.FormattedValue) <= 0 Then
            grdDataEntry.Rows(e.RowIndex).ErrorText = "The entered value must be >= zero."
            e.Cancel = True
        End If
        If blnSettingButtons Then Exit Sub
        ' Results are cleared only when the text actually changed. The series is marked dirty for
        ' every validated cell.
        If grdDataEntry.Rows(e.RowIndex).Cells(e.ColumnIndex).FormattedValue <> e.FormattedValue Then
            ClearResults()
        End If
        SetDilutionIsDirty()
    End Sub

    Private Sub grdDataEntry_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdDataEntry.CellEndEdit
        grdDataEntry.Rows(e.RowIndex).ErrorText = ""
    End Sub

    Private Sub cmdSaveDilutionSeries_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveDilutionSeries.Click
        DoSave = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' blnSettingButtons is held True for the whole method, so the option changes below neither
    ''' clear results nor mark the series dirty. If the series has no points, the grid and results
    ''' are left as they were.
    ''' </summary>
    Private Sub ApplyWorkingDilution()
        blnSettingButtons = True
        If WorkingDilution.EqualUncertainties Then
            optEqualUncertainty.Checked = True
        Else
            optEnterUncertainty.Checked = True
        End If
        If WorkingDilution.ValuesAre20w Then
            optStandard.Checked = True
        Else
            optRaw.Checked = True
        End If
        Dim i As Integer
        Dim dblSum As Double
        If WorkingDilution.TotalPoints > 0 Then
            grdDataEntry.Rows.Clear()
            grdDataEntry.Rows.Add(WorkingDilution.TotalPoints)
            For i = 0 To WorkingDilution.TotalPoints - 1
                grdDataEntry.Rows(i).Cells(0).Value = WorkingDilution.Concentrations(i)
                ' MeanValue averages the values for diffusion but their inverses for
                ' sedimentation. For example, s values 4 and 5 give (0.25 + 0.2) / 2 = 0.225.
                If WorkingDilution.IsDiffusion Then dblSum += WorkingDilution.Values(i) Else dblSum += 1 / WorkingDilution.Values(i)
                grdDataEntry.Rows(i).Cells(1).Value = WorkingDilution.Values(i)
                If Not WorkingDilution.EqualUncertainties Then grdDataEntry.Rows(i).Cells(2).Value = WorkingDilution.Uncertainties(i)
            Next
            WorkingDilution.MeanValue = dblSum / WorkingDilution.TotalPoints
            ' Needed here because setting optRaw or optStandard above triggers
            ' optRaw_CheckedChanged, which clears the result boxes.
            DisplayFitResults()
        End If
        blnSettingButtons = False
    End Sub

    Private Sub DisplayFitResults()
        ' A zero intercept is treated as "no fit yet", which also avoids dividing by it below.
        If WorkingDilution.Intercept = 0 Then
            ClearResults()
        ElseIf WorkingDilution.IsDiffusion Then
            ' D is fitted linearly as D0 + slope·c, so kD = slope / intercept. For example,
            ' intercept 6 and slope -0.3 give kD = -0.05.
            txtKs.Value = WorkingDilution.Slope / WorkingDilution.Intercept
            txtS020w.Value = WorkingDilution.Intercept
            txtS020wSigma.Value = WorkingDilution.SigmaIntercept
            'If we entered raw values, correct the intercept and sigma
            If Not WorkingDilution.ValuesAre20w Then
                ' Raw D* is scaled by the viscosity ratio and by 293.15 K over the absolute
                ' temperature to give D(20,w).
                txtS020w.Value *= Viscosity * 293.15 / (Vis20Water * (Temperature + DegKelvin))
                txtS020wSigma.Value *= Viscosity * 293.15 / (Vis20Water * (Temperature + DegKelvin))
            End If
            txtKsSigma.Value = WorkingDilution.SigmaSlope / WorkingDilution.Intercept
            txtRMSD.Value = WorkingDilution.RMSD
        Else
            txtKs.Value = WorkingDilution.Slope / WorkingDilution.Intercept
            ' The fit is of 1/s, so intercept = 1/s0 and slope = ks/s0. For example, intercept
            ' 0.25 gives s0 = 4 S, and slope 0.0025 gives ks = 0.01.
            txtS020w.Value = 1 / WorkingDilution.Intercept
            ' Propagates the intercept error through 1/I. For example, sigma 0.005 at I = 0.25
            ' gives 0.005 / 0.0625 = 0.08 S.
            txtS020wSigma.Value = WorkingDilution.SigmaIntercept / WorkingDilution.Intercept ^ 2
            If Not WorkingDilution.ValuesAre20w Then
                ' Raw s* is corrected using the buoyancy terms, with VBar20 shifted by 0.000425
                ' per degree away from 20 °C, and the viscosity ratio.
                txtS020w.Value *= (1 - (VBar20 + 0.000425 * (20 - Temperature)) * Rho20Water) * Viscosity / ((1 - VBar20 * Rho) * Vis20Water)
                txtS020wSigma.Value *= (1 - (VBar20 + 0.000425 * (20 - Temperature)) * Rho20Water) * Viscosity / ((1 - VBar20 * Rho) * Vis20Water)
            End If
            txtKsSigma.Value = WorkingDilution.SigmaSlope / WorkingDilution.Intercept
            ' For sedimentation, the RMSD is taken from WorkingDilution.CalcInverseRMSD rather
            ' than the plain RMSD used for diffusion.
            txtRMSD.Value = WorkingDilution.CalcInverseRMSD()
        End If
        ' Replots the data points first, so the axis maximum used below matches the current data.
        cmdPlot.PerformClick()
        If WorkingDilution.Intercept <> 0 Then
            Dim dblMax As Double = chrtDataFit.ChartAreas(0).AxisX.Maximum
            Dim i As Integer
            For i = 0 To 100
                ' Draws the fitted line as 101 points from x = 0 to the axis maximum. For example,
                ' with a maximum of 10, i = 50 gives x = 5 and y = intercept + 5·slope.
                chrtDataFit.Series(1).Points.AddXY(dblMax * i / 100, WorkingDilution.Intercept + dblMax * i * WorkingDilution.Slope / 100)
            Next
            cmdSaveDilutionSeries.Enabled = True
            cmdFit.Focus()
        End If
    End Sub

    Private Sub ClearResults()
        txtKs.Value = 0
        txtKsSigma.Value = 0
        txtS020w.Value = 0
        txtS020wSigma.Value = 0
        txtRMSD.Value = 0
    End Sub

    Public Sub SetDilutionIsDirty()
        If blnSettingButtons Then Exit Sub
        WorkingDilution.IsDirty = True
        ' The asterisk is added only once, however many edits follow. SetDilutionIsNotDirty strips
        ' it again.
        If Strings.Right(Me.Text, 1) <> "*" Then Me.Text &= "*"
    End Sub

    Public Sub SetDilutionIsNotDirty()
        WorkingDilution.IsDirty = False
        If Strings.Right(Me.Text, 1) = "*" Then Me.Text = Strings.Left(Me.Text, Len(Me.Text) - 1)
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        DoCancel = True
        Me.Close()
    End Sub

    Private Sub optRaw_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optRaw.CheckedChanged
        ' Handles both directions: when optStandard is picked, this handler fires with optRaw
        ' unchecked. Either way, old results are cleared because the conversion no longer matches.
        If optRaw.Checked Then
            WorkingDilution.ValuesAre20w = False
            If IsKd Then grdDataEntry.Columns(1).HeaderText = "D* [F]" Else grdDataEntry.Columns(1).HeaderText = "s* [S]"
        Else
            WorkingDilution.ValuesAre20w = True
            If IsKd Then grdDataEntry.Columns(1).HeaderText = "D(20,w) [F]" Else grdDataEntry.Columns(1).HeaderText = "s(20,w) [S]"
        End If
        ClearResults()
    End Sub

    Private Sub ReSize1_PreResize(ByVal ControlName As String, ByVal ControlType As String, ByRef NewTop As Integer, ByRef NewLeft As Integer, ByRef NewWidth As Integer, ByRef NewHeight As Integer, ByRef NewFontSize As Single, ByRef IgnoreControl As Boolean, ByVal CurrentControl As System.Windows.Forms.Control) Handles ReSize1.PreResize
        If TypeOf CurrentControl Is DataGridView Then
            Dim TypedControl As DataGridView = CurrentControl
            Dim col As DataGridViewColumn
            Dim row As DataGridViewRow
            For Each col In TypedControl.Columns
                ' Scales each column by the grid's width ratio. For example, a grid going from 400
                ' to 600 turns a 100-wide column into a 150-wide one.
                col.Width *= NewWidth / TypedControl.Width
            Next
            For Each row In TypedControl.Rows
                row.Height *= NewHeight / TypedControl.Height
            Next
        End If
    End Sub

    Private Sub FillRecordList()
        ' With an empty table, IdList and the combo are left unchanged.
        If DilutionSeriesTable.Rows.Count = 0 Then Exit Sub
        Dim i As Long
        Dim strLineText As String
        Dim s() As DataRow
        ' Sort index 0 lists series by newest modification first, then by name. Any other index
        ' sorts by name first.
        If cmbDilutionSort.SelectedIndex = 0 Then
            If IsKd Then
                s = DilutionSeriesTable.Select("IsDiffusion = 1", "Modified DESC, Name ASC")
            Else
                s = DilutionSeriesTable.Select("IsDiffusion = 0", "Modified DESC, Name ASC")
            End If
        Else
            If IsKd Then
                s = DilutionSeriesTable.Select("IsDiffusion = 1", "Name ASC, Modified DESC")
            Else
                s = DilutionSeriesTable.Select("IsDiffusion = 0", "Name ASC, Modified DESC")
            End If
        End If
        cmbDilutionSeriesName.Items.Clear()
        ' When Select returns no rows, UBound is -1, so IdList becomes empty and the loop does not
        ' run.
        ReDim IdList(UBound(s))
        For i = 0 To UBound(s)
            If IsDBNull(s(i).Item("modified")) Then
                strLineText = ""
            Else
                strLineText = "(" & Format(s(i).Item("modified"), "Short Date") & ") "
            End If
            ' Item(1) is shown as the name and Item(0) is stored as the ID, relying on the table's
            ' column order.
            strLineText &= s(i).Item(1)
            cmbDilutionSeriesName.Items.Add(strLineText)
            IdList(i) = s(i).Item(0)
        Next i
    End Sub

    Private Sub cmbDilutionSeriesName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDilutionSeriesName.SelectedIndexChanged
        If blnSettingButtons Then Exit Sub
        chrtDataFit.Series(0).Points.Clear()
        chrtDataFit.Series(1).Points.Clear()
        ' Replaces WorkingDilution with the stored series and then refreshes the grid, options and
        ' results from it.
        LoadDilutionByID(IdList(cmbDilutionSeriesName.SelectedIndex), WorkingDilution)
        ApplyWorkingDilution()
    End Sub

    Public Sub SetDilutionListToID(ByVal newID As Integer)
        If newID = 0 Then Exit Sub
        Dim i As Integer
        For i = 0 To UBound(IdList)
            ' Leaves i at the first matching position in IdList.
            If IdList(i) = newID Then Exit For
        Next i
        ' Suppresses SelectedIndexChanged, so the combo only shows the series and does not reload
        ' WorkingDilution, which is already applied.
        blnSettingButtons = True
        cmbDilutionSeriesName.SelectedIndex = i
        blnSettingButtons = False
    End Sub

    Private Sub cmbDilutionSort_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDilutionSort.SelectedIndexChanged
        ' Rebuilds the list in the new order. The current selection is not restored.
        FillRecordList()
    End Sub

End Class
