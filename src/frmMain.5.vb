' Backs the main form's composition panels, its startup and the grids where the user enters amino
' acid, conjugate and solute amounts. A lazily created shared default instance stands in for the
' form. Values computed from a working sample or buffer are copied into the current one when the
' user confirms. Some of them are then pushed into the current experiments, but only where those
' hold nothing or a default. Startup locates and opens the database, fills the data sets, closes
' the connection, then builds the lists and grids and sets LoadingComplete last. Until then the
' sort handlers do nothing. The shared flag mblnSettingButtons is raised while grids are filled by
' code, so the option and validation handlers ignore those programmatic changes.
Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    Public Shared Property DefInstance() As frmMain
        Get
            ' A new form is built when none exists or the cached one was disposed. The
            ' initializing flag reads True only while that constructor runs.
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New frmMain()
                m_InitializingDefInstance = False
            End If
            Return m_vb6FormDefInstance
        End Get
        Set(ByVal Value As frmMain)
            ' Assigning Nothing makes the next Get build a fresh form.
            m_vb6FormDefInstance = Value
        End Set
    End Property

    Private Sub _cmdMWMethod_3_Click(ByVal sender As System.Object,
                                    ByVal e As System.EventArgs) _
        Handles chkMWfromComp.Click
        ' The sample's molecular weight state is recorded as composition-based before the
        ' composition panel is set up and brought to the front.
        CurrentSample.MWState = CSample.sampMWState.sampComposition
        Call SetupCompositionPanel()
        pnlSampleComposition.BringToFront()
    End Sub

    Private Sub _cmdRhoMethod_2_Click(ByVal sender As System.Object,
                                     ByVal e As System.EventArgs) _
        Handles chkRhoFromComp.Click
        ' Same pattern for the buffer density. The composition calculations are refreshed after
        ' the panel is shown, so it displays current values.
        CurrentBuffer.RhoState = CBuffer.bufRhoState.bufComposition
        Call SetupBufferCompositionPanel()
        pnlBufferComposition.BringToFront()
        Call UpdateBufferCompositionCalcs()
    End Sub

    Private Sub cmdBufferOk_Click(ByVal sender As System.Object,
                                 ByVal e As System.EventArgs) _
        Handles cmdBufferOk.Click
        ' Each ticked box copies the 20 degree value calculated from the working buffer's
        ' composition, and records 20 as its reference temperature. Unticked properties keep
        ' whatever the current buffer already had.
        If chkUseDensity.Checked Then
            CurrentBuffer.RhoState = CBuffer.bufRhoState.bufComposition
            CurrentBuffer.RhoCalc = WorkingBuffer.CalculateRho20FromComp
            CurrentBuffer.RhoInT = 20
            Call SetBufferIsDirty()
        End If
        If chkUseViscosity.Checked Then
            CurrentBuffer.ViscosityState = CBuffer.bufRhoState.bufComposition
            CurrentBuffer.ViscosityCalc = WorkingBuffer.CalculateVisc20FromComp
            CurrentBuffer.ViscosityInT = 20
            Call SetBufferIsDirty()
        End If
        If chkUseRefractive.Checked Then
            CurrentBuffer.RIState = CBuffer.bufRhoState.bufComposition
            CurrentBuffer.RefrIndexCalc = WorkingBuffer.CalculateRI20FromComp
            CurrentBuffer.RefrIndexInT = 20
            ' The refractive index is also tagged with the 589.26 nm reference wavelength used by
            ' the composition calculation.
            CurrentBuffer.RefrIndexInLambda = 589.26
            ' The text box shows the index converted from the 20 degree value to the temperature
            ' and wavelength currently entered in the dn/dc fields, not the stored 20 degree
            ' value.
            txtBufferRI.Value = CurrentBuffer.CalculateRIAtT(CurrentBuffer.RefrIndexCalc, txtDnDcTemp.Value, txtDndcLambda.Value)
            Call SetBufferIsDirty()
        End If
        ' Solutes and pH are copied whether or not any box is ticked, so the edited composition is
        ' always kept before the buffer is applied and the main panel returns.
        CurrentBuffer.Solutes = WorkingBuffer.Solutes
        CurrentBuffer.pH = WorkingBuffer.pH
        Call ApplyBufferInfo()
        pnlMain.BringToFront()
    End Sub

    Private Sub cmdCompositionOk_Click(ByVal sender As System.Object,
                                   ByVal e As System.EventArgs) _
        Handles cmdCompositionOk.Click
        ' Molecular weight is shown, stored with its oligomer details, and then offered to the
        ' velocity experiment if that experiment has none.
        If chkReturnMr.Checked = True Then
            txtMW.Value = txtMWFromComp.Value
            CurrentSample.MW = txtMWFromComp.Value
            CurrentSample.MWState = CSample.sampMWState.sampComposition
            CurrentSample.NMer = WorkingSample.NMer
            CurrentSample.IsOligomer = WorkingSample.IsOligomer
            Call ShowMWState(CSample.sampMWState.sampComposition)
            Call CheckMWTransferToExperiments()
        End If
        If chkReturnVbar.Checked = True Then
            ' The composition vbar is treated as a 25 degree value and converted to 20 degrees.
            ' The converted number goes to the text box, the calculated value and VBar20 alike.
            txtVbar.Value = CurrentSample.CalcVBar20FromT(txtVbarFromComp.Value, 25)
            CurrentSample.VbarCalc = txtVbar.Value
            CurrentSample.VBar20 = txtVbar.Value
            CurrentSample.VBarState = CSample.sampVbarState.sampComposition
            Call ShowVbarState(CSample.sampVbarState.sampComposition)
            Call CheckVBarTransferToExperiments()
        End If
        If chkReturnHydration.Checked = True Then
            txtHydr.Value = txtDelta1FromComp.Value
            CurrentSample.Delta1 = txtDelta1FromComp.Value
            CurrentSample.Delta1State = CSample.sampDelta1State.sampComposition
            ' The low pH checkbox decides which hydration calculation state is recorded with the
            ' value.
            If chkLowpHHydration.Checked = True Then
                CurrentSample.Delta1CalcState = CSample.sampdelta1CompState.samppH_4_or_less
            Else
                CurrentSample.Delta1CalcState = CSample.sampdelta1CompState.samppH_over_4
            End If
            Call ShowDelta1State(CSample.sampDelta1State.sampComposition)
        End If
        ' Polypeptide, conjugates, dn/dc and sequence data are copied whatever the checkboxes say,
        ' then the sample is applied and marked dirty.
        CurrentSample.Polypeptide = WorkingSample.Polypeptide
        CurrentSample.Conjugates = WorkingSample.Conjugates
        CurrentSample.DndcCalc = WorkingSample.DndcCalc
        CurrentSample.AASequenceExists = WorkingSample.AASequenceExists
        CurrentSample.AASequence = WorkingSample.AASequence
        Call ApplySampleInfo()
        Call SetSampleIsDirty()
        pnlMain.BringToFront()
    End Sub

    Friend Sub CheckMWTransferToExperiments()
        ' Copies only into an experiment with no usable value (zero, or unknown state) that is not
        ' linked to a sample. For example, MW 0 with SampleID 5 is left alone, because the And
        ' needs SampleID 0.
        If (CurrentVelExp.MW = 0 Or CurrentVelExp.MWState = CSample.sampMWState.sampUnknown) And
            CurrentVelExp.SampleID = 0 Then
            CurrentVelExp.MW = CurrentSample.MW
            CurrentVelExp.MWState = CurrentSample.MWState
        End If
    End Sub

    Friend Sub CheckVBarTransferToExperiments()
        ' A vbar of 0 or the program default counts as empty. The sample's 20 degree vbar is
        ' converted to each experiment's own temperature, and the velocity and equilibrium
        ' experiments are checked independently.
        If (CurrentVelExp.Vbar = 0 Or CurrentVelExp.Vbar = DefaultVBar) And CurrentVelExp.SampleID = 0 Then
            CurrentVelExp.Vbar = CurrentSample.CalcVBarAtT(CurrentSample.VBar20, CurrentVelExp.Temperature)
        End If
        If (CurrentEqExp.Vbar = 0 Or CurrentEqExp.Vbar = DefaultVBar) And CurrentEqExp.SampleID = 0 Then
            CurrentEqExp.Vbar = CurrentSample.CalcVBarAtT(CurrentSample.VBar20, CurrentEqExp.Temperature)
        End If
    End Sub

    Friend Sub CheckKsKdTransferToExperiments()
        ' Three independent checks fill velocity Ks, velocity kD and diffusion kD. Each fills only
        ' when that value is 0 or its default and the experiment has no sample linked.
        If (CurrentVelExp.Ks = 0 Or CurrentVelExp.Ks = DefaultkS) And CurrentVelExp.SampleID = 0 Then
            CurrentVelExp.Ks = CurrentSample.Ks
            CurrentVelExp.KsState = CurrentSample.KsState
        End If
        If (CurrentVelExp.KD = 0 Or CurrentVelExp.KD = DefaultkD) And CurrentVelExp.SampleID = 0 Then
            CurrentVelExp.KD = CurrentSample.KD
            CurrentVelExp.KDState = CurrentSample.KdState
        End If
        If (CurrentDiffExp.kD = 0 Or CurrentDiffExp.kD = DefaultkD) And CurrentDiffExp.SampleID = 0 Then
            CurrentDiffExp.kD = CurrentSample.KD
            CurrentDiffExp.kDstate = CurrentSample.KdState
        End If
    End Sub

    Private Sub frmMain_Load(ByVal sender As Object,
                            ByVal e As System.EventArgs) _
        Handles MyBase.Load
        ' Rich text lets these labels show the water formulas with subscript and superscript
        ' digits, which plain labels cannot.
        rtbD20.Rtf = "{\rtf1\ansi\ansicpg1252\deff0\nouicompat\deflang1033{\fonttbl{\f0\fnil\fcharset0 Calibri;}} " &
        "{\*\generator Riched20 10.0.18362}\viewkind4\uc1 \pard\sa200\sl276\slmult1\b\f0\fs22\lang9 D\sub 2\nosupersub O\b0\par}"
        rtbH20.Rtf = "{\rtf1\ansi\ansicpg1252\deff0\nouicompat\deflang1033{\fonttbl{\f0\fnil\fcharset0 Calibri;}} " &
            "{\*\generator Riched20 10.0.18362}\viewkind4\uc1 \pard\sa200\sl276\slmult1\b\f0\fs22\lang9 H\sub 2\nosupersub O\b0\par}"
        rtbH2018.Rtf = "{\rtf1\ansi\ansicpg1252\deff0\nouicompat\deflang1033{\fonttbl{\f0\fnil\fcharset0 Calibri;}} " &
        "{\*\generator Riched20 10.0.18362}\viewkind4\uc1 \pard\sa200\sl276\slmult1\b\f0\fs22\lang9 H\sub 2\nosupersub O\super 18\nosupersub\b0\par}"
        rtbD2018.Rtf = "{\rtf1\ansi\ansicpg1252\deff0\nouicompat\deflang1033{\fonttbl{\f0\fnil\fcharset0 Calibri;}} " &
        "{\*\generator Riched20 10.0.18362}\viewkind4\uc1 \pard\sa200\sl276\slmult1\b\f0\fs22\lang9 D\sub 2\nosupersub O\super 18\nosupersub\b0\par}"
        Dim intIndex As Integer
        Dim TempStr As String = ""
        LowestOkRevisionLevel = 3.0
        TempStr = Application.ProductVersion
        intIndex = InStr(TempStr, ".")
        intIndex = InStr(intIndex + 1, TempStr, ".")
        intIndex = InStr(intIndex + 1, TempStr, ".")
        If intIndex > 0 Then
            TempStr = Strings.Left(TempStr, intIndex - 1)
        Else
        End If
        TheProgramVersion = TempStr
        TheProgramDate = "06/05/2022"
        TheProgram = "SEDNTERP"
        TheProgramExeName = "SEDNTERP"
        MainForm = Me
        LinkToHelp()
        SetFormSize(Me, ReSize1)
        ' The first command-line argument becomes the database path only when it is a valid name
        ' and the file exists. Every other case, including no arguments, falls back to
        ' CheckDBPath.
        If My.Application.CommandLineArgs.Count > 0 Then
            If IsValidFileNameOrPath(My.Application.CommandLineArgs.Item(0)) Then
                If FileIO.FileSystem.FileExists(My.Application.CommandLineArgs.Item(0)) Then
                    DBPath = My.Application.CommandLineArgs.Item(0)
                Else
                    Call CheckDBPath()
                End If
            Else
                Call CheckDBPath()
            End If
        Else
            Call CheckDBPath()
        End If
        ' The window title shows whichever path was finally chosen and opened.
        Call OpenDB("")
        Call CheckDB()
        Me.Text = "SEDNTERP - " & DBPath
        Call LoadDefaults()
        ' The default result mode follows the loaded setting, so LoadDefaults must run first.
        If UseTellerMethod = True Then
            CurrentResults.RState = CResult.rsltRState.rsltTeller
        Else
            CurrentResults.RState = CResult.rsltRState.rsltVbar
        End If
        ' Wavelength boxes start from the loaded defaults.
        txtDndcLambda.Value = DefaultDnDcWavelength
        txtLambda.Value = DefaultRIWavelength
        FillSampleDataSet()
        FillBufferDataSet()
        FillExperimentDataSet()
        Call FillIdSequenceTable()
        ' The connection is closed once the data sets and sequence table are filled; every step
        ' after this runs without it.
        DBCon.Close()
        Call FillAllLists()
        ' Component arrays are prepared before the grids that read AminoMoles and ConjugateMoles
        ' are loaded.
        Call InitComponentArrays()
        Call LoadAminoGrid()
        Call LoadConjugateGrid()
        Call LoadSolutesGrid()
        ' The New menu action runs before LoadingComplete is set, so sort-change events raised
        ' while it resets the form do not refill lists.
        Call mnuFileNew.PerformClick()
        LoadingComplete = True
        ' Size is applied again now that all grids and lists hold their content.
        SetFormSize(Me, ReSize1)
        ' Grid headers are given the same font as the cells in their first column.
        Me.grdAmino.ColumnHeadersDefaultCellStyle.Font = grdAmino.Columns(0).DefaultCellStyle.Font
        Me.grdConjugate.ColumnHeadersDefaultCellStyle.Font = grdConjugate.Columns(0).DefaultCellStyle.Font
        Me.grdSolutesAdded.ColumnHeadersDefaultCellStyle.Font = grdSolutesAdded.Columns(0).DefaultCellStyle.Font
        Me.grdSolutesAvailable.ColumnHeadersDefaultCellStyle.Font = grdSolutesAvailable.Columns(0).DefaultCellStyle.Font
        ' ShowDialog blocks, so Load does not finish until the splash closes, with its timer
        ' already running.
        frmSplash.Timer1.Enabled = True
        frmSplash.ShowDialog()
    End Sub

    Private Sub cmbSampleSort_SelectedIndexChanged(ByVal sender As Object,
                                                  ByVal e As System.EventArgs) _
        Handles cmbSampleSort.SelectedIndexChanged
        ' During startup the lists are filled by FillAllLists, so sort changes made then are
        ' ignored.
        If LoadingComplete = False Then Exit Sub
        FillSampleList()
    End Sub

    Private Sub cmbBufferSort_SelectedIndexChanged(ByVal sender As Object,
                                                  ByVal e As System.EventArgs) _
        Handles cmbBufferSort.SelectedIndexChanged
        If LoadingComplete = False Then Exit Sub
        FillBufferList()
    End Sub

    Private Sub cmbResultSort_SelectedIndexChanged(ByVal sender As Object,
                                                  ByVal e As System.EventArgs) _
        Handles cmbResultSort.SelectedIndexChanged
        If LoadingComplete = False Then Exit Sub
        FillResultList()
    End Sub

    Private Sub cmbVelExpSort_SelectedIndexChanged(ByVal sender As Object,
                                                  ByVal e As System.EventArgs) _
        Handles cmbVelExpSort.SelectedIndexChanged
        If LoadingComplete = False Then Exit Sub
        FillVelExperimentList()
    End Sub

    Friend Sub LoadAminoGrid()
        ' Loaded persists between calls, so the one-letter to three-letter mapping is built only
        ' once.
        Static Loaded As Boolean
        Dim ThreeInt As Integer
        mblnSettingButtons = True
        If Loaded = False Then
            ' OneLetTo3Let(i) holds the three-letter view row that has the same three-letter name
            ' as one-letter row i. The array is sized from the three-letter view but filled by
            ' one-letter rows, so both views must list the same amino acids.
            ReDim OneLetTo3Let(Amino3LetterCodeView.Count - 1)
            For index As Integer = 0 To Amino1LetterCodeView.Count - 1
                For index2 As Integer = 0 To Amino3LetterCodeView.Count - 1
                    If Amino3LetterCodeView.Item(index2).Row("Namethree").ToString =
                        Amino1LetterCodeView.Item(index).Row("Namethree").ToString Then
                        ' For example, if row 0 of the one-letter view matches row 4 of the
                        ' three-letter view, OneLetTo3Let(0) is 4 and that row reads its moles
                        ' from AminoMoles(4).
                        OneLetTo3Let(index) = index2
                        Exit For
                    End If
                Next
            Next
            Loaded = True
        End If
        ' AminoMoles is always indexed in three-letter view order, whichever ordering is
        ' displayed.
        grdAmino.RowCount = Amino3LetterCodeView.Count
        If opt3LetterCodes.Checked Then
            For index As Integer = 0 To Amino3LetterCodeView.Count - 1
                grdAmino.Rows(index).Cells(0).Value = Amino3LetterCodeView.Item(index).Row("Namethree").ToString
                grdAmino.Rows(index).Cells(1).Value = Amino3LetterCodeView.Item(index).Row("nameone").ToString
                ' Zero moles show as an empty cell rather than 0.
                If AminoMoles(index) > 0 Then
                    grdAmino.Rows(index).Cells(2).Value = Format(AminoMoles(index), "")
                Else
                    grdAmino.Rows(index).Cells(2).Value = ""
                End If
            Next
            ' Column 0 always holds the three-letter name and column 1 the one-letter code. Only
            ' DisplayIndex changes, so the chosen code appears first.
            grdAmino.Columns(0).DisplayIndex = 0
            grdAmino.Columns(1).DisplayIndex = 1
        Else
            For index As Integer = 0 To Amino1LetterCodeView.Count - 1
                ThreeInt = OneLetTo3Let(index)
                grdAmino.Rows(index).Cells(0).Value = Amino1LetterCodeView.Item(index).Row("Namethree").ToString
                grdAmino.Rows(index).Cells(1).Value = Amino1LetterCodeView.Item(index).Row("nameone").ToString
                If AminoMoles(ThreeInt) > 0 Then
                    grdAmino.Rows(index).Cells(2).Value = Format(AminoMoles(ThreeInt), "")
                Else
                    grdAmino.Rows(index).Cells(2).Value = ""
                End If
            Next
            grdAmino.Columns(0).DisplayIndex = 1
            grdAmino.Columns(1).DisplayIndex = 0
        End If
        ' Focus lands on the moles column of the first row, ready for typing.
        grdAmino.Item(0, 0).Selected = False
        grdAmino.CurrentCell = grdAmino.Item(2, 0)
        mblnSettingButtons = False
    End Sub

    Friend Sub LoadConjugateGrid()
        mblnSettingButtons = True
        ' Grid rows follow ConjugatesTable order, which is also the index order of ConjugateMoles.
        grdConjugate.RowCount = ConjugatesTable.Rows.Count
        For index As Integer = 0 To ConjugatesTable.Rows.Count - 1
            grdConjugate.Rows(index).Cells(0).Value = ConjugatesTable.Rows(index).Item("Name").ToString
            If ConjugateMoles(index) > 0 Then
                grdConjugate.Rows(index).Cells(1).Value = Format(ConjugateMoles(index), "")
            Else
                grdConjugate.Rows(index).Cells(1).Value = ""
            End If
            ' The third column only flags whether the conjugate has refractivity data, shown as a
            ' checkbox.
            If IsDBNull(ConjugatesTable.Rows(index).Item("Refractivity")) Then
                grdConjugate.Rows(index).Cells(2).Value = False
            Else
                grdConjugate.Rows(index).Cells(2).Value = True
            End If

        Next
        grdConjugate.Item(0, 0).Selected = False
        grdConjugate.CurrentCell = grdConjugate.Item(1, 0)
        mblnSettingButtons = False
    End Sub

    Private Sub opt3LetterCodes_Click(ByVal sender As Object,
                                     ByVal e As System.EventArgs) _
        Handles opt3LetterCodes.Click
        ' Ignored while a grid is being filled, so reloading cannot re-enter itself.
        If mblnSettingButtons Then Exit Sub
        Call LoadAminoGrid()
    End Sub

    Private Sub opt1LetterCodes_Click(ByVal sender As Object,
                                     ByVal e As System.EventArgs) _
        Handles opt1LetterCodes.Click
        If mblnSettingButtons Then Exit Sub
        Call LoadAminoGrid()
    End Sub

    Private Sub grdAmino_CellValidating(ByVal sender As System.Object,
                                       ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) _
        Handles grdAmino.CellValidating
        Dim ThreeInt As Integer
        ' Only user edits to the moles column are checked; programmatic fills pass through.
        If grdAmino.CurrentCell Is Nothing Or mblnSettingButtons Then Exit Sub
        If e.ColumnIndex <> 2 Then Exit Sub
        If opt3LetterCodes.Checked Then
            ThreeInt = e.RowIndex
        Else
            ' In one-letter order the row is mapped back to its three-letter index, so the right
            ' AminoMoles slot is updated.
            ThreeInt = OneLetTo3Let(e.RowIndex)
        End If
        ' A positive number stores the moles and updates the component. A blank cell clears an
        ' existing entry. Zero, negative or non-numeric text cancels validation, so the editor
        ' stays open; entering "0" gives the "positive" message.
        If IsNumeric(e.FormattedValue) Or e.FormattedValue = "" Then
            If e.FormattedValue <> "" Then
                Dim TempComp As CComponent
                Dim TempDble As Double
                TempDble = CvDbl(e.FormattedValue)
                If TempDble > 0 Then
                    AminoMoles(ThreeInt) = TempDble
                    TempComp = ReturnAminoComponent(ThreeInt)
                    TempComp.Moles = AminoMoles(ThreeInt)
                    Call UpdateAminoComponents(TempComp)
                Else
                    Beep()
                    MsgBox("Entries must be positive")
                    e.Cancel = True
                End If
            Else
                If AminoMoles(ThreeInt) > 0 Then
                    Dim TempComp As CComponent
                    ' The component is looked up first, then the stored moles are zeroed before
                    ' UpdateAminoComponents runs.
                    TempComp = ReturnAminoComponent(ThreeInt)
                    AminoMoles(ThreeInt) = 0
                    Call UpdateAminoComponents(TempComp)
                End If
            End If
        Else
            Beep()
            MsgBox("Entries must be numeric")
            e.Cancel = True
        End If
    End Sub

    Private Sub grdConjugate_CellValidating(ByVal sender As Object,
                                           ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) _
        Handles grdConjugate.CellValidating
        If grdConjugate.CurrentCell Is Nothing Or mblnSettingButtons Then Exit Sub
        ' Same rules as the amino grid, but rows map straight to ConjugateMoles with no code
        ' translation.
        If e.ColumnIndex <> 1 Then Exit Sub
        If IsNumeric(e.FormattedValue) Or e.FormattedValue = "" Then
            If e.FormattedValue <> "" Then
                Dim TempComp As CComponent
                Dim TempDble As Double
                TempDble = CvDbl(e.FormattedValue)
                If TempDble > 0 Then
                    ConjugateMoles(e.RowIndex) = TempDble
                    TempComp = ReturnConjugateComponent(e.RowIndex)
                    TempComp.Moles = ConjugateMoles(e.RowIndex)
                    Call UpdateConjugateComponents(TempComp)
                Else
                    Beep()
                    MsgBox("Entries must be positive")
                    e.Cancel = True
                End If
            Else
                If ConjugateMoles(e.RowIndex) > 0 Then
                    Dim TempComp As CComponent
                    ' Clearing sets both the stored moles and the component's moles to zero before
                    ' the update.
                    ConjugateMoles(e.RowIndex) = 0
                    TempComp = ReturnConjugateComponent(e.RowIndex)
                    TempComp.Moles = 0
                    Call UpdateConjugateComponents(TempComp)
                End If
            End If
        Else
            Beep()
            MsgBox("Entries must be numeric")
            e.Cancel = True
        End If
    End Sub

    Sub LoadSolutesGrid()
        mblnSettingButtons = True
        ' The three checkbox columns show whether each solute has density, viscosity and
        ' refractive index data, judged by whether the matching ID is null.
        grdSolutesAvailable.RowCount = SolutesTable.Rows.Count
        For index As Integer = 0 To SolutesTable.Rows.Count - 1
            grdSolutesAvailable.Rows(index).Cells(0).Value = SolutesTable.Rows(index).Item("Name").ToString

            If IsDBNull(SolutesTable.Rows(index).Item("SoluteRhoID")) Then
                grdSolutesAvailable.Rows(index).Cells(1).Value = False
            Else
                grdSolutesAvailable.Rows(index).Cells(1).Value = True
            End If

            If IsDBNull(SolutesTable.Rows(index).Item("SoluteViscID")) Then
                grdSolutesAvailable.Rows(index).Cells(2).Value = False
            Else
                grdSolutesAvailable.Rows(index).Cells(2).Value = True
            End If

            If IsDBNull(SolutesTable.Rows(index).Item("SoluteRefrIndexID")) Then
                grdSolutesAvailable.Rows(index).Cells(3).Value = False
            Else
                grdSolutesAvailable.Rows(index).Cells(3).Value = True
            End If
        Next
        mblnSettingButtons = False
    End Sub

    Friend Sub LoadSolutesAddedGrid()
        Dim TempSolute As CSolute
        Dim index As Integer
        mblnSettingButtons = True
        ' Rebuilds the added list from the working buffer by selecting each solute's row in the
        ' available grid and reusing the add button's handler. The raised flag stops that handler
        ' from opening an editor for each row.
        grdSolutesAdded.Rows.Clear()
        For Each TempSolute In WorkingBuffer.Solutes
            For index = 0 To grdSolutesAvailable.Rows.Count - 1
                ' Matches on the displayed solute name.
                If grdSolutesAvailable.Rows.Item(index).Cells(0).FormattedValue = TempSolute.Name Then
                    Exit For
                End If
            Next
            grdSolutesAvailable.CurrentCell = grdSolutesAvailable.Rows(index).Cells(0)
            Call cmdAddSolute.PerformClick()
            ' The row just appended by the add handler is the last one, so concentration and units
            ' are written there.
            grdSolutesAdded.Rows(grdSolutesAdded.Rows.Count - 1).Cells(1).Value = TempSolute.Concentration
            ' The stored unit is turned back into the same text shown in the units drop-down.
            Select Case TempSolute.ConcentrationUnits
                Case CSolute.bufConcentrationUnits.concMolar
                    grdSolutesAdded.Rows(grdSolutesAdded.Rows.Count - 1).Cells(2).Value = "molar"
                Case CSolute.bufConcentrationUnits.concMolal
                    grdSolutesAdded.Rows(grdSolutesAdded.Rows.Count - 1).Cells(2).Value = "molal"
                Case CSolute.bufConcentrationUnits.concMgPerMl
                    grdSolutesAdded.Rows(grdSolutesAdded.Rows.Count - 1).Cells(2).Value = "mg/mL"
                Case CSolute.bufConcentrationUnits.concGPerMl
                    grdSolutesAdded.Rows(grdSolutesAdded.Rows.Count - 1).Cells(2).Value = "g/mL"
                Case CSolute.bufConcentrationUnits.concPercentByVolume
                    grdSolutesAdded.Rows(grdSolutesAdded.Rows.Count - 1).Cells(2).Value = "% by vol"
                Case CSolute.bufConcentrationUnits.concPercentByWeight
                    grdSolutesAdded.Rows(grdSolutesAdded.Rows.Count - 1).Cells(2).Value = "% by wt"
            End Select
        Next
        mblnSettingButtons = False
    End Sub

    Private Sub grdSolutesAvailable_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles grdSolutesAvailable.CellFormatting
        ' Checkbox columns that are False get a salmon background, so solutes lacking a property
        ' stand out.
        If e.ColumnIndex > 0 Then
            If e.Value = False Then
                e.CellStyle.BackColor = Color.LightSalmon
            End If
        End If
    End Sub

    Private Sub cmdAddSolute_Click(sender As Object, e As EventArgs) Handles cmdAddSolute.Click
        Dim index As Integer
        Dim TempSolute As CSolute
        'check if solute is already added
        For index = 0 To grdSolutesAdded.Rows.Count - 1
            ' Column 3 of each added row stores the available-grid row index it came from, which
            ' is how a second add of the same solute is caught.
            If CInt(grdSolutesAdded.Rows(index).Cells(3).Value) = grdSolutesAvailable.CurrentRow.Index Then
                MsgBox("You have already added this solute!", MsgBoxStyle.Exclamation, TheProgram)
                Exit Sub
            End If
        Next
        ' The new row holds the name, an empty concentration, an empty unit cell and the source
        ' row index as text.
        index = grdSolutesAdded.Rows.Add(grdSolutesAvailable.CurrentRow.Cells(0).Value, "", "", grdSolutesAvailable.CurrentRow.Index.ToString)
        ' The concentration cell is typed as Double, so entries are parsed as numbers.
        grdSolutesAdded.Rows(index).Cells(1).ValueType = GetType(Double)
        TempSolute = ReturnSoluteByName(grdSolutesAvailable.CurrentRow.Cells(0).Value)
        Using UnitsCell As New DataGridViewComboBoxCell
            UnitsCell.Items.Add("molar")
            ' Molar is always offered. Mass-based units and molal need a solute MW above 0, and "%
            ' by vol" needs a liquid density above 0, so a solute with neither offers only molar.
            If CvDbl(SolutesTable.Rows(grdSolutesAvailable.CurrentRow.Index)("SoluteMW").ToString) > 0 Then
                UnitsCell.Items.AddRange({"mg/mL", "g/mL", "molal", "% by wt"})
            End If
            If CvDbl(SolutesTable.Rows(grdSolutesAvailable.CurrentRow.Index)("SoluteLiquidDensity").ToString) > 0 Then
                UnitsCell.Items.Add("% by vol")
            End If
            UnitsCell.DropDownWidth = 47
            UnitsCell.MaxDropDownItems = 6
            ' Molar, the first item, is the default unit.
            UnitsCell.Value = UnitsCell.Items.Item(0)
            UnitsCell.ReadOnly = False
            grdSolutesAdded.Rows(index).Cells(2) = UnitsCell
            ' Mono inserts the new cell instead of replacing the old one, which is then removed.
            If grdSolutesAdded.Rows(index).Cells.Count > grdSolutesAdded.ColumnCount Then grdSolutesAdded.Rows(index).Cells.RemoveAt(3)
        End Using
        ' The missing-data status is updated for every add. When LoadSolutesAddedGrid drives the
        ' add, the handler stops here, before focus moves.
        Call CheckMissingBufferDataStatus()
        If mblnSettingButtons Then Exit Sub
        ' For an add the user makes, the concentration cell is put straight into edit mode.
        grdSolutesAdded.CurrentCell = grdSolutesAdded.Rows(index).Cells(1)
        grdSolutesAdded.BeginEdit(True)
    End Sub
End Class
