Imports System.Data.SQLite
''' <summary>
''' This form edits the reference tables and program defaults. Combo box index 0 to 8 selects amino
''' acids, conjugates, solutes, density, viscosity and refractive index series, denaturants,
''' extinction and defaults.
''' </summary>
Public Class frmDatabaseEdit
    ''' <summary>
    ''' This is set by the caller before showing the form and selects the table opened on load.
    ''' </summary>
    Friend IndexToLoad As Integer
    ''' <summary>
    ''' This is the index of the table currently bound to the grid. It lags the combo box during a
    ''' table switch; see CurrentTable.
    ''' </summary>
    Dim CurrentIndex As Integer
    Dim NextID As Long
    ''' <summary>
    ''' This is the wavelength for the next new extinction row. The extinction branch of cmdAdd
    ''' replaces it before any extinction row is added.
    ''' </summary>
    Dim NextWL As Double = 350.0
    Dim WLInterval As Double
    Dim NewExtinctionName As String
    ''' <summary>
    ''' This is False only for the defaults table (index 8), where rows are never de-activated or
    ''' re-activated here.
    ''' </summary>
    Dim IsNotDefaultsTable As Boolean
    ''' <summary>
    ''' This is set while a new row is being started. The next RowEnter clears it and skips the
    ''' activation-button update once.
    ''' </summary>
    Dim IsNewRow As Boolean
    ''' <summary>
    ''' Set when the cursor enters a cell, until the edit that entering starts.
    ''' </summary>
    Dim CellEntered As Boolean

    Dim AminoTable As New DataTable
    Dim ConjugatesTable As New DataTable
    Dim DenaturantsTable As New DataTable
    Dim ExtinctionTable As New DataTable
    Dim SolutesTable As New DataTable
    Dim RhoSeriesTable As New DataTable
    Dim ViscSeriesTable As New DataTable
    Dim RISeriesTable As New DataTable

    ' The dataset that holds the tables:
    Dim ComboDataSet As New DataSet

    ''' <summary>
    ''' Each table is filled into ComboDataSet under the same name as its database table. That
    ''' TableName is what WriteTableUpdates later receives. Solutes and the three series tables load
    ''' only rows with active = 1, so their inactive rows never appear in this grid. The other
    ''' tables load every row.
    ''' </summary>
    Private Sub FillTables()
        ' Reset to the current sample database file:
        OpenDB("")

        ' The SQL that will be used to condition the amino acid DB query:
        Dim SQLForCommand As String = "SELECT * FROM Amino ORDER BY Name"
        Using DBDataAdapter1 As New SQLiteDataAdapter(SQLForCommand, DBCon)
            DBDataAdapter1.Fill(ComboDataSet, "Amino")
        End Using
        ' And fill the dataset:
        AminoTable = ComboDataSet.Tables("Amino")
        ' The single-element array is reused for every table. Each PrimaryKey is set to that
        ' table's first column.
        Dim KeyColumns(0) As DataColumn ' One column, array starts at 0
        KeyColumns(0) = AminoTable.Columns(0)
        AminoTable.PrimaryKey = KeyColumns

        ' The SQL that will be used to condition the conjugates DB query:
        SQLForCommand = "SELECT * FROM Conjugates ORDER BY name"
        ' Make sure the table is clean:
        If Not IsNothing(ConjugatesTable) Then
            ConjugatesTable.Clear()
        End If
        Using DBDataAdapter2 As New SQLiteDataAdapter(SQLForCommand, DBCon)
            DBDataAdapter2.Fill(ComboDataSet, "Conjugates")
        End Using
        ConjugatesTable = ComboDataSet.Tables("Conjugates")
        KeyColumns(0) = ConjugatesTable.Columns(0)
        ConjugatesTable.PrimaryKey = KeyColumns

        ' The SQL that will be used to condition the denaturants DB query:
        SQLForCommand = "SELECT * FROM Denaturant ORDER BY name"
        Using DBDataAdapter3 As New SQLiteDataAdapter(SQLForCommand, DBCon)
            DBDataAdapter3.Fill(ComboDataSet, "Denaturant")
        End Using
        DenaturantsTable = ComboDataSet.Tables("Denaturant")
        KeyColumns(0) = DenaturantsTable.Columns(0)
        DenaturantsTable.PrimaryKey = KeyColumns

        ' The SQL that will be used to condition the extinction DB query:
        SQLForCommand = "SELECT * FROM Extinction ORDER BY name, nm"
        Using DBDataAdapter4 As New SQLiteDataAdapter(SQLForCommand, DBCon)
            DBDataAdapter4.Fill(ComboDataSet, "Extinction")
        End Using
        ExtinctionTable = ComboDataSet.Tables("Extinction")
        KeyColumns(0) = ExtinctionTable.Columns(0)
        ExtinctionTable.PrimaryKey = KeyColumns

        ' The SQL that will be used to condition the solutes DB query:
        SQLForCommand = "SELECT * FROM Solutes WHERE active = 1 ORDER BY name"
        Using DBDataAdapter5 As New SQLiteDataAdapter(SQLForCommand, DBCon)
            DBDataAdapter5.Fill(ComboDataSet, "Solutes")
        End Using
        SolutesTable = ComboDataSet.Tables("Solutes")
        KeyColumns(0) = SolutesTable.Columns(0)

        SolutesTable.PrimaryKey = KeyColumns

        ' The SQL that will be used to condition the Rho Series DB query:
        SQLForCommand = "SELECT * FROM RhoSeries WHERE active = 1"
        Using DBDataAdapter6 As New SQLiteDataAdapter(SQLForCommand, DBCon)
            DBDataAdapter6.Fill(ComboDataSet, "RhoSeries")
        End Using
        RhoSeriesTable = ComboDataSet.Tables("RhoSeries")
        KeyColumns(0) = RhoSeriesTable.Columns(0)
        RhoSeriesTable.PrimaryKey = KeyColumns

        ' The SQL that will be used to condition the Visc Series DB query:
        SQLForCommand = "SELECT * FROM ViscSeries WHERE active = 1"
        Using DBDataAdapter7 As New SQLiteDataAdapter(SQLForCommand, DBCon)
            DBDataAdapter7.Fill(ComboDataSet, "ViscSeries")
        End Using
        ViscSeriesTable = ComboDataSet.Tables("ViscSeries")
        KeyColumns(0) = ViscSeriesTable.Columns(0)
        ViscSeriesTable.PrimaryKey = KeyColumns

        ' The SQL that will be used to condition the RI Series DB query:
        SQLForCommand = "SELECT * FROM RISeries WHERE active = 1"
        Using DBDataAdapter8 As New SQLiteDataAdapter(SQLForCommand, DBCon)
            DBDataAdapter8.Fill(ComboDataSet, "RISeries")
        End Using
        RISeriesTable = ComboDataSet.Tables("RISeries")
        KeyColumns(0) = RISeriesTable.Columns(0)
        RISeriesTable.PrimaryKey = KeyColumns

    End Sub

    ''' <summary>
    ''' Switching tables first saves or discards the pending changes of the previous table. It then
    ''' rebinds the grid, resets the add-row state and computes the next ID for the chosen table.
    ''' The index-to-table mapping here must match CurrentTable, the validation, Apply and Help
    ''' selections.
    ''' </summary>
    Private Sub cmbTableChoice_SelectedIndexChanged(
            ByVal sender As Object,
            ByVal e As EventArgs) Handles cmbTableChoice.SelectedIndexChanged

        Dim ResultOfPriorChanges As MsgBoxResult
        Dim ChangesTable As DataTable

        ' Under Mono the grid kept a cell it could not leave, and clearing its columns threw, so
        ' the cell being edited is committed, or dropped with its message when its check refuses
        ' it, and let go.
        If Not grdRecordEdit.EndEdit() Then
            grdRecordEdit.CancelEdit()
            Label4.Text = ""
        End If
        grdRecordEdit.CurrentCell = Nothing
        ' First, check whether there are any changes from the prior table's state:
        ChangesTable = CurrentTable.GetChanges
        If IsNothing(ChangesTable) Then
            ' Do nothing
        ElseIf ChangesTable.Rows.Count > 0 Then
            ResultOfPriorChanges = MsgBox("The current table has un-saved changes. Do you want to save those changes (Yes) or discard them (No)", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.Critical, TheProgram)
            If ResultOfPriorChanges = MsgBoxResult.Yes Then
                ' The previous table is written under its own TableName, which matches the
                ' database table.
                WriteTableUpdates(CurrentTable, CurrentTable.TableName)
            Else
                ' Discarding removes added rows and restores edited ones.
                CurrentTable.RejectChanges()
            End If
        End If

        If grdRecordEdit.Columns.Count > 0 Then
            grdRecordEdit.Columns.Clear()
        End If
  
        ' Switching tables leaves add-row mode. The Add button re-enables it.
        grdRecordEdit.AllowUserToAddRows = False
        cmdAdd.Enabled = True
        Label2.Visible = True
        IsNotDefaultsTable = True

        FillIdSequenceTable()

        Select Case cmbTableChoice.SelectedIndex

            Case 0 ' amino table
                grdRecordEdit.DataSource = AminoTable
                ' The next ID is one above the highest stored ID; for example, 57 gives 58.
                NextID = GetHighestID("Amino") + 1

            Case 1 ' conjugates table
                grdRecordEdit.DataSource = ConjugatesTable
                NextID = GetHighestID("Conjugates") + 1

            Case 2 ' solutes table
                grdRecordEdit.DataSource = SolutesTable
                NextID = GetHighestID("Solutes") + 1

            Case 3 ' Density Data table
                grdRecordEdit.DataSource = RhoSeriesTable
                NextID = GetHighestID("RhoSeries") + 1

            Case 4 ' Viscosity Data table
                grdRecordEdit.DataSource = ViscSeriesTable
                NextID = GetHighestID("ViscSeries") + 1

            Case 5 ' Refractive Index Data table
                grdRecordEdit.DataSource = RISeriesTable
                NextID = GetHighestID("RISeries") + 1

            Case 6 ' Denaturants table
                grdRecordEdit.DataSource = DenaturantsTable
                NextID = GetHighestID("Denaturant") + 1

            Case 7 ' Extinctions table
                grdRecordEdit.DataSource = ExtinctionTable
                NextID = GetHighestID("Extinction") + 1

            ' The defaults table takes no new rows and hides the caution label.
            Case 8 ' Defaults, which should not have an ID or modified column, nor a new row option
                IsNotDefaultsTable = False
                grdRecordEdit.DataSource = DefaultsTable
                cmdAdd.Enabled = False
                Label2.Visible = False

        End Select

        ' CurrentIndex is updated only after the new table is bound. This is why the
        ' unsaved-changes check at the top of this handler applies to the table being left.
        CurrentIndex = cmbTableChoice.SelectedIndex
        ' The id values are assigned by the program in DefaultValuesNeeded, so the user cannot
        ' edit them.
        grdRecordEdit.Columns("id").ReadOnly = True
        grdRecordEdit.Columns("modified").ReadOnly = True

        ' The active column should be invisible except for the Defaults table
        If cmbTableChoice.SelectedIndex <> 8 Then
            ' The active flag is changed only through the de-activate and re-activate buttons,
            ' except in the defaults table, where it stays visible.
            grdRecordEdit.Columns("active").Visible = False
        End If

    End Sub

    ''' <summary>
    ''' FillTables must run before SelectedIndex is set. Setting the index fires
    ''' SelectedIndexChanged, which binds one of the filled tables. The initial index is -1, so the
    ''' event fires even when IndexToLoad is 0.
    ''' </summary>
    Private Sub frmDatabaseEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Me.Icon = frmMain.Icon
        ' Initialize fields with default values.
        FillTables()
        grdRecordEdit.ColumnHeadersDefaultCellStyle = grdRecordEdit.DefaultCellStyle

        ' Initialize the form.
        cmbTableChoice.SelectedIndex = IndexToLoad

        CenterForm(Me)
        ' This uses the same help file as the main form.
        HelpProvider1.HelpNamespace = frmMain.HelpProvider1.HelpNamespace

    End Sub

    Private Sub cmdDone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDone.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' Each click adds one row in code, gives it the values of DefaultValuesNeeded and moves the
    ''' cursor to its column 1. The notes and the extinction prompts come with the first row not yet
    ''' applied; the extinction prompts set the name, start wavelength and interval that
    ''' DefaultValuesNeeded uses for every row added afterwards.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click

        ' Mono's grid never raises DefaultValuesNeeded and can't commit its new-row placeholder, so
        ' AllowUserToAddRows stays off and the row is added to the table in code instead.
        Dim Binding As BindingManagerBase = BindingContext(CurrentTable)
        Binding.EndCurrentEdit()
        Dim FirstNewRow As Boolean = IsNothing(CurrentTable.GetChanges(DataRowState.Added))
        If FirstNewRow And CurrentTable.TableName = "Solutes" Then
            MsgBox("Note that when you want to add a new Solute, you should first add the corresponding records in the density, viscosity, and/or refractive index tables, so that you will know the ID column values for those density, viscosity, or refractive increment records, which need to be entered into the SoluteRhoID, SoluteViscID, and SoluteRefrIndexID columns of the new Solute row to connect the solute table record to the correct density, viscosity, and/or refractive index table record.", MsgBoxStyle.Information, TheProgram)
        End If

        If FirstNewRow And CurrentTable.TableName = "Extinction" Then
            MsgBox("Adding new compounds to the extinction table requires entering many new rows (the normal range is 250-320 nm with 2 nm spacing, which requires 36 rows). To make that easier, you will next be asked to input the name of the compound, the starting (lowest) wavelength, and the wavelength difference (interval) between your data points, so the program can pre-fill values into new rows for you.", MsgBoxStyle.Information, TheProgram)
            NewExtinctionName = InputBox("What is the name of the compound (which much match the name of an amino acid or conjugate). Note also that the extinction graphs cover only wavelengths for which ALL the compounds in this table have data, and only wavelength >= 250 nm. If you add compounds where the wavelength spacing differs from the default 2 nm, the graph will use the minimum spacing present in the database, and the data in the tables will be interpolated where needed.")
            NextWL = CvDbl(InputBox("What is the starting (lowest) wavelength, in nm (normally 250)?", , "250"))
            WLInterval = CvDbl(InputBox("What is the wavelength spacing, in nm (normally 2)?", , "2"))
        End If
        ' Set first, as adding the first row of an empty table enters it.
        IsNewRow = True
        ' The row joins the table with its key set, as the handler sets it again.
        Dim NewRow As DataRow = CurrentTable.NewRow()
        NewRow("id") = NextID
        CurrentTable.Rows.Add(NewRow)
        grdRecordEdit_DefaultValuesNeeded(grdRecordEdit, New DataGridViewRowEventArgs(grdRecordEdit.Rows(grdRecordEdit.Rows.Count - 1)))
        Binding.EndCurrentEdit()
        ' The new row is the last grid row.
        grdRecordEdit.CurrentCell = grdRecordEdit.Rows(grdRecordEdit.Rows.Count - 1).Cells(1)

        Label4.Text = "In the new row, columns where a text entry is required show as blank; columns where a numeric entry is required initially contain a zero; columns where no entry is absolutely required show as (null)."

    End Sub

    ''' <summary>
    ''' This is raised for each new row the user starts. Every new row is active, gets the next ID,
    ''' and gets blank text and zero numerics in its required columns, so those columns are not
    ''' null.
    ''' </summary>
    Private Sub grdRecordEdit_DefaultValuesNeeded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles grdRecordEdit.DefaultValuesNeeded

        ' Get a new ID for the new row:
        e.Row.Cells("active").Value = 1
        FillIdSequenceTable()
        e.Row.Cells("id").Value = NextID

        Select Case cmbTableChoice.SelectedIndex
            Case 0
                e.Row.Cells("name").Value = ""
                e.Row.Cells("namethree").Value = ""
                e.Row.Cells("nameone").Value = ""
                e.Row.Cells("Mr").Value = 0
                e.Row.Cells("Vbar").Value = 0
                e.Row.Cells("HasSpectrum").Value = 0
            Case 1
                e.Row.Cells("name").Value = ""
                e.Row.Cells("Mr").Value = 0
                e.Row.Cells("Vbar").Value = 0
                e.Row.Cells("HasSpectrum").Value = 0
            Case 2
                e.Row.Cells("name").Value = ""
                e.Row.Cells("SoluteRhoID").Value = DBNull.Value
                e.Row.Cells("SoluteViscID").Value = DBNull.Value
                e.Row.Cells("SoluteRefrIndexID").Value = DBNull.Value
            Case 3  ' Density Data table
                e.Row.Cells("name").Value = ""
            Case 4  ' Viscosity Data table
                e.Row.Cells("name").Value = ""
            Case 5  ' Refractive index Data table
                e.Row.Cells("name").Value = ""
            Case 6
                e.Row.Cells("name").Value = ""
                e.Row.Cells("Md").Value = 50
            Case 7
                e.Row.Cells("name").Value = NewExtinctionName
                e.Row.Cells("nm").Value = NextWL
                ' Each new extinction row advances the wavelength by the interval. For example, a
                ' start of 250 with interval 2 gives 250, 252, 254 and so on, and 36 rows reach
                ' 320.
                NextWL += WLInterval
                e.Row.Cells("extinction").Value = 0
        End Select
        ' NextID is incremented locally, so rows added in one session get consecutive IDs. For
        ' example, if the highest stored ID is 57, new rows get 58, 59 and so on.
        NextID += 1
        IsNewRow = True
    End Sub

    Private Sub grdRecordEdit_CellEndEdit(
            ByVal sender As Object,
            ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdRecordEdit.CellEndEdit

        ' This clears the message left by validation once the edit ends.
        grdRecordEdit.Rows(e.RowIndex).ErrorText = ""
        Label4.Text = ""
        ' The amino acid codes are stored in uppercase whatever case was typed. This runs once the
        ' typed text is committed, which a write during validation would not outlast.
        If CurrentIndex = 0 AndAlso (e.ColumnIndex = 2 OrElse e.ColumnIndex = 3) AndAlso Not IsDBNull(grdRecordEdit.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) Then
            grdRecordEdit.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = UCase(grdRecordEdit.Rows(e.RowIndex).Cells(e.ColumnIndex).Value)
        End If

    End Sub

    Private Sub grdRecordEdit_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdRecordEdit.CellEnter
        CellEntered = True
    End Sub

    ''' <summary>
    ''' Mono's grid edits a null cell as empty text and commits every edit, and empty text can't be
    ''' parsed into a number, so a null cell entered or clicked in edit mode could not be left. A
    ''' null cell is edited only once a key is typed in it.
    ''' </summary>
    Private Sub grdRecordEdit_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles grdRecordEdit.CellBeginEdit
        e.Cancel = IsDBNull(grdRecordEdit.CurrentCell.Value) AndAlso (CellEntered OrElse MouseButtons <> MouseButtons.None)
        CellEntered = False
    End Sub

    ''' <summary>
    ''' The columns are addressed by position, so these indexes must follow the column order
    ''' returned by SELECT *. Setting e.Cancel keeps the user in the cell until the value passes. A
    ''' check that only sets ErrorText warns but keeps the value.
    ''' </summary>
    Private Sub grdRecordEdit_CellValidating(
            ByVal sender As Object,
            ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles grdRecordEdit.CellValidating

        Dim j As Integer
        ' The checks are the shown table's: during a table switch the combo box names the next.
        Select Case CurrentIndex
            Case 0  ' Amino acid table
                Select Case e.ColumnIndex
                    Case 1      ' Name
                        ' FormattedValue is the displayed text. A DBNull cell shows the grid's
                        ' NullValue "(null)", which is not empty.
                        If String.IsNullOrEmpty(e.FormattedValue) Then
                            grdRecordEdit.Rows(e.RowIndex).ErrorText = "The amino acid name must not be null or empty."
                            Label4.Text = grdRecordEdit.Rows(e.RowIndex).ErrorText
                            e.Cancel = True
                        Else
                            For j = 0 To grdRecordEdit.Rows.Count - 1
                                If j <> e.RowIndex Then
                                    If grdRecordEdit.Rows(j).Cells(1).FormattedValue = e.FormattedValue Then
                                        grdRecordEdit.Rows(e.RowIndex).ErrorText = "The amino acid name must be unique!"
                                        Label4.Text = grdRecordEdit.Rows(e.RowIndex).ErrorText
                                        e.Cancel = True
                                    End If
                                End If
                            Next
                        End If
                    Case 2  ' NameThree
                        If String.IsNullOrEmpty(e.FormattedValue) Then
                            grdRecordEdit.Rows(e.RowIndex).ErrorText = "The amino acid 3-letter code must not be null or empty."
                            Label4.Text = grdRecordEdit.Rows(e.RowIndex).ErrorText
                            e.Cancel = True
                        Else
                            For j = 0 To grdRecordEdit.Rows.Count - 1
                                If j <> e.RowIndex Then
                                    If grdRecordEdit.Rows(j).Cells(2).FormattedValue = UCase(e.FormattedValue) Then
                                        grdRecordEdit.Rows(e.RowIndex).ErrorText = "The amino acid 3-letter code must be unique!"
                                        Label4.Text = grdRecordEdit.Rows(e.RowIndex).ErrorText
                                        e.Cancel = True
                                    End If
                                End If
                            Next
                        End If

                    Case 3  ' NameOne
                        If e.FormattedValue = "" Then
                            ' Only an explicitly empty entry is refused. A null code displays as
                            ' "(null)" and so passes this test.
                            grdRecordEdit.Rows(e.RowIndex).ErrorText = "The amino acid 1-letter code must not be empty (but it can be null)"
                            Label4.Text = grdRecordEdit.Rows(e.RowIndex).ErrorText
                            e.Cancel = True
                        Else
                            For j = 0 To grdRecordEdit.Rows.Count - 1
                                If j <> e.RowIndex Then
                                    ' Rows with a null one-letter code are skipped, so any number
                                    ' of rows may leave it null.
                                    If Not IsDBNull(grdRecordEdit.Rows(j).Cells(3).Value) Then	' Can have multiple nulls!
                                        ' The entry is uppercased before comparing, because stored
                                        ' codes are written back in uppercase. For example, "a"
                                        ' clashes with an existing "A".
                                        If grdRecordEdit.Rows(j).Cells(3).FormattedValue = UCase(e.FormattedValue) Then
                                            grdRecordEdit.Rows(e.RowIndex).ErrorText = "The amino acid 1-letter code must be unique (or null, which Is always unique)!"
                                            Label4.Text = grdRecordEdit.Rows(e.RowIndex).ErrorText
                                            e.Cancel = True
                                        End If
                                    End If
                                End If
                            Next
                        End If
                    Case 4  ' Molar mass
                        ' Value must be non-zero
                        If CvDbl(e.FormattedValue) = 0 Then
                            grdRecordEdit.Rows(e.RowIndex).ErrorText = "The amino acid molar mass must be non-zero or protein mass calculations will be incorrect"
                            Label4.Text = grdRecordEdit.Rows(e.RowIndex).ErrorText
                            e.Cancel = True
                        End If
                    Case 5  ' Vbar
                        ' Value must be non-zero
                        If CvDbl(e.FormattedValue) = 0 Then
                            grdRecordEdit.Rows(e.RowIndex).ErrorText = "The amino acid vbar must be non-zero or vbar calculations will be incorrect"
                            Label4.Text = grdRecordEdit.Rows(e.RowIndex).ErrorText
                            e.Cancel = True
                        End If
                    Case 11 ' Refractivity
                        ' Value must be non-zero
                        If CvDbl(e.FormattedValue) = 0 Then
                            grdRecordEdit.Rows(e.RowIndex).ErrorText = "The amino acid refractivity must be non-zero or dn/dc calculations will be incorrect."
                            Label4.Text = grdRecordEdit.Rows(e.RowIndex).ErrorText
                            e.Cancel = True
                        End If
                    Case 12 ' HasSpectrum
                        ' Value must not be null or empty:
                        If String.IsNullOrEmpty(e.FormattedValue) Then
                            grdRecordEdit.Rows(e.RowIndex).ErrorText = "The HasSpectrum column must not be null or empty. The usual value is 0 (false)."
                            Label4.Text = grdRecordEdit.Rows(e.RowIndex).ErrorText
                            e.Cancel = True
                        Else
                            ' Notify the user if true value entered and spectrum needed:
                            If CvDbl(e.FormattedValue) <> 0 Then
                                Label4.Text = "A non-zero (true) value indicates that extinction spectra data exists for this amino acid---be sure to add it (and that the name used in the extinction table matches this name)."
                            End If
                        End If
                End Select

            Case 1 ' Conjugates Table
                Select Case e.ColumnIndex
                    Case 1      ' Name
                        If String.IsNullOrEmpty(e.FormattedValue) Then
                            grdRecordEdit.Rows(e.RowIndex).ErrorText = "The conjugate name must not be null or empty."
                            Label4.Text = grdRecordEdit.Rows(e.RowIndex).ErrorText
                            e.Cancel = True
                        Else
                            For j = 0 To grdRecordEdit.Rows.Count - 1
                                If j <> e.RowIndex Then
                                    If grdRecordEdit.Rows(j).Cells(1).FormattedValue = e.FormattedValue Then
                                        grdRecordEdit.Rows(e.RowIndex).ErrorText = "The conjugate name must be unique!"
                                        Label4.Text = grdRecordEdit.Rows(e.RowIndex).ErrorText
                                        e.Cancel = True
                                    End If
                                End If
                            Next
                        End If
                    Case 2  ' Molar mass
                        ' Value must be non-zero
                        If CvDbl(e.FormattedValue) = 0 Then
                            grdRecordEdit.Rows(e.RowIndex).ErrorText = "The conjugate molar mass must be non-zero or protein mass calculations will be incorrect"
                            Label4.Text = grdRecordEdit.Rows(e.RowIndex).ErrorText
                            e.Cancel = True
                        End If
                    Case 3  ' Vbar
                        ' Value must be non-zero
                        If CvDbl(e.FormattedValue) = 0 Then
                            grdRecordEdit.Rows(e.RowIndex).ErrorText = "The conjugate vbar must be non-zero or vbar calculations will be incorrect"
                            Label4.Text = grdRecordEdit.Rows(e.RowIndex).ErrorText
                            e.Cancel = True
                        End If
                    Case 11 ' HasSpectrum
                        ' Value must not be null or empty:
                        If String.IsNullOrEmpty(e.FormattedValue) Then
                            grdRecordEdit.Rows(e.RowIndex).ErrorText = "The HasSpectrum column must not be null or empty. The usual value is 0 (false)."
                            Label4.Text = grdRecordEdit.Rows(e.RowIndex).ErrorText
                            e.Cancel = True
                        Else
                            ' Notify the user if true value entered and spectrum needed:
                            If CvDbl(e.FormattedValue) <> 0 Then
                                Label4.Text = "A non-zero (true) value indicates that extinction spectra data exists for this amino acid---be sure to add it (and that the name used in the extinction table matches this name)."
                            End If
                        End If
                End Select

            Case 2 ' solutes table
                Select Case e.ColumnIndex

                    Case 1      ' Name
                        If String.IsNullOrEmpty(e.FormattedValue) Then
                            grdRecordEdit.Rows(e.RowIndex).ErrorText = "The solute name must not be null or empty."
                            Label4.Text = grdRecordEdit.Rows(e.RowIndex).ErrorText
                            e.Cancel = True
                        Else
                            For j = 0 To grdRecordEdit.Rows.Count - 1
                                If j <> e.RowIndex Then
                                    If grdRecordEdit.Rows(j).Cells(1).FormattedValue = e.FormattedValue Then
                                        grdRecordEdit.Rows(e.RowIndex).ErrorText = "The solute name must be unique!"
                                        Label4.Text = grdRecordEdit.Rows(e.RowIndex).ErrorText
                                        e.Cancel = True
                                    End If
                                End If
                            Next
                        End If

                    ' Checks that the rho table ID # exists and that its solute name matches this solute:
                    Case 2      ' Rho table ID
                        If CvDbl(e.FormattedValue) = 0 Then
                            grdRecordEdit.Rows(e.RowIndex).ErrorText = "The density data table ID must be non-zero (or null)."
                            Label4.Text = grdRecordEdit.Rows(e.RowIndex).ErrorText
                            e.Cancel = True
                        Else
                            ' Only the density ID is looked up in its series table. The viscosity
                            ' and refractive index IDs are only checked for non-zero. A missing ID
                            ' or a name mismatch sets a warning without cancelling, so the entered
                            ' value is kept.
                            Dim DataRows() As DataRow = RhoSeriesTable.Select("id = " & e.FormattedValue)
                            If DataRows Is Nothing OrElse DataRows.Length = 0 Then
                                grdRecordEdit.Rows(e.RowIndex).ErrorText = "No row with that ID # exists in the density data table."
                                Label4.Text = grdRecordEdit.Rows(e.RowIndex).ErrorText
                            Else
                                ' The series row must carry the same name as this solute row.
                                If DataRows(0)("name") <> grdRecordEdit.Rows(e.RowIndex).Cells("name").FormattedValue Then
                                    grdRecordEdit.Rows(e.RowIndex).ErrorText = "That ID # in the density data table is for a solute named '" & DataRows(0)("name") & "', which does not match the name of this solute."
                                    Label4.Text = grdRecordEdit.Rows(e.RowIndex).ErrorText
                                End If
                            End If
                        End If
                    Case 3      ' Visc table ID
                        ' An empty or null ID is not numeric and passes.
                        If IsNumeric(e.FormattedValue) AndAlso CvDbl(e.FormattedValue) = 0 Then
                            grdRecordEdit.Rows(e.RowIndex).ErrorText = "The viscosity data table ID must be non-zero (or null)."
                            Label4.Text = grdRecordEdit.Rows(e.RowIndex).ErrorText
                            e.Cancel = True
                        End If
                    Case 4      ' RI table ID
                        If IsNumeric(e.FormattedValue) AndAlso CvDbl(e.FormattedValue) = 0 Then
                            grdRecordEdit.Rows(e.RowIndex).ErrorText = "The refractive index data table ID must be non-zero (or null)"
                            Label4.Text = grdRecordEdit.Rows(e.RowIndex).ErrorText
                            e.Cancel = True
                        End If
                End Select

            Case 6 ' denaturants table
                Select Case e.ColumnIndex
                    Case 1  ' Name
                        If String.IsNullOrEmpty(e.FormattedValue) Then
                            grdRecordEdit.Rows(e.RowIndex).ErrorText = "The denaturant name must not be null or empty."
                            Label4.Text = grdRecordEdit.Rows(e.RowIndex).ErrorText
                            e.Cancel = True
                        Else
                            For j = 0 To grdRecordEdit.Rows.Count - 1
                                If j <> e.RowIndex Then
                                    If grdRecordEdit.Rows(j).Cells(1).FormattedValue = e.FormattedValue Then
                                        grdRecordEdit.Rows(e.RowIndex).ErrorText = "The denaturant name must be unique!"
                                        Label4.Text = grdRecordEdit.Rows(e.RowIndex).ErrorText
                                        e.Cancel = True
                                    End If
                                End If
                            Next
                        End If
                    Case 5  ' Molar Mass
                        ' Value must be non-zero
                        If CvDbl(e.FormattedValue) = 0 Then
                            grdRecordEdit.Rows(e.RowIndex).ErrorText = "The denaturant molar mass must be non-zero or the denatured vbar calculation will fail (division by zero)."
                            Label4.Text = grdRecordEdit.Rows(e.RowIndex).ErrorText
                            e.Cancel = True
                        End If
                End Select

            Case 7 ' extinction table
                Select Case e.ColumnIndex
                    Case 1  ' Name
                        If String.IsNullOrEmpty(e.FormattedValue) Then
                            grdRecordEdit.Rows(e.RowIndex).ErrorText = "The amino acid or conjugate name must not be null or empty."
                            Label4.Text = grdRecordEdit.Rows(e.RowIndex).ErrorText
                            e.Cancel = True
                        End If
                    Case 2  ' Wavelength (should be between 250 and 320 nm)
                        If CvDbl(e.FormattedValue) = 0 Then
                            grdRecordEdit.Rows(e.RowIndex).ErrorText = "The wavelength must be non-zero (and is normally between 250 and 320 nm."
                            Label4.Text = grdRecordEdit.Rows(e.RowIndex).ErrorText
                            e.Cancel = True
                        End If
                End Select
        End Select

    End Sub

    ''' <summary>
    ''' This discards every pending change in the table shown, including added rows and activation
    ''' changes.
    ''' </summary>
    Private Sub cmdUndo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUndo.Click

        ' Under Mono the grid kept editing a cell of a removed row, so the edit is cancelled and
        ' the cell let go first.
        grdRecordEdit.CancelEdit()
        grdRecordEdit.CurrentCell = Nothing
        CurrentTable.RejectChanges()
        grdRecordEdit.AllowUserToAddRows = False
        ' The removed rows had advanced NextID; the next one is again the table's, as on a switch.
        FillIdSequenceTable()
        NextID = GetHighestID(CurrentTable.TableName) + 1

    End Sub

    ''' <summary>
    ''' Picks the table by CurrentIndex, not by the combo box. So during a table switch it still
    ''' returns the table being left. It returns Nothing for any index outside 0 to 8.
    ''' </summary>
    Private Function CurrentTable() As DataTable

        Select Case CurrentIndex

            Case 0 ' amino table
                Return AminoTable

            Case 1 ' conjugates table
                Return ConjugatesTable

            Case 2 ' solutes table
                Return SolutesTable

            Case 3  ' Density Data table
                Return RhoSeriesTable

            Case 4  ' Viscosity Data table
                Return ViscSeriesTable

            Case 5  ' Refractive index data table
                Return RISeriesTable

            Case 6 ' Denaturants table
                Return DenaturantsTable

            Case 7 ' Extinctions table
                Return ExtinctionTable

            Case 8 ' Defaults table---this one is tricky!
                Return DefaultsTable

            Case Else
                Return Nothing

        End Select

    End Function

    ''' <summary>
    ''' Before writing, this asks whether to go back if the table reports errors. Yes aborts; No
    ''' writes anyway.
    ''' </summary>
    Private Sub cmdApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdApply.Click

        Dim TheAnswer As MsgBoxResult

        If CurrentTable.HasErrors Then

            TheAnswer = MsgBox("This table currently has errors, and therefore the changes may not save correctly. Do you want to go back and try to correct those errors (Yes) or proceed with the database update (No)?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, TheProgram)
            If TheAnswer = MsgBoxResult.Yes Then
                Exit Sub
            End If

        End If

        ' Add-row mode is turned off before writing. Mono's Apply button doesn't take the focus
        ' from the grid, so the cell being edited is committed here, or the user kept in it as its
        ' check asks, and let go, as the write replaces the rows under it.
        grdRecordEdit.AllowUserToAddRows = False
        If Not grdRecordEdit.EndEdit() Then Exit Sub
        grdRecordEdit.CurrentCell = Nothing
        ' The grid's current row is still being edited (the defaults' only row can't be left), so
        ' its edit is ended first, or the table would not count it as changed.
        BindingContext(CurrentTable).EndCurrentEdit()
        WriteTableUpdates(CurrentTable, CurrentTable.TableName)

        ' Now update the relevant physical property tables (the ListBoxes and boundboxes):
        Select Case cmbTableChoice.SelectedIndex
            Case 0 ' amino acid database
                FillSampleDataSet()
            Case 1 ' conjugates database
                FillSampleDataSet()
            Case 2, 3, 4, 5 ' solute database and solute data db
                FillBufferDataSet()
                InitComponentArrays()
                frmMain.LoadSolutesGrid()
            Case 6 ' denaturant index database
                FillSampleDataSet()
                FillDenaturantList()
            Case 7 ' extinction table
                FillSampleDataSet()
            Case 8 ' defaults table
                LoadDefaults()
                ' LoadDefaults makes a new DefaultsTable; the grid shows it, as after a table
                ' switch, so that the next Apply writes what is shown.
                cmbTableChoice_SelectedIndexChanged(cmbTableChoice, EventArgs.Empty)
        End Select

    End Sub

    Private Sub grdRecordEdit_RowEnter(
            ByVal sender As Object,
            ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdRecordEdit.RowEnter

        ' The first row entry after a new row is started leaves the activation buttons as they
        ' were.
        If IsNewRow Then
            IsNewRow = False
        Else
            If IsNotDefaultsTable Then
                ' A row whose active value is 1 can be de-activated. Any other value allows
                ' re-activation only. In the defaults table, both buttons are off.
                If grdRecordEdit.Rows(e.RowIndex).Cells("active").Value = 1 Then
                    cmdDeactivate.Enabled = True
                    cmdReactivate.Enabled = False
                Else
                    cmdDeactivate.Enabled = False
                    cmdReactivate.Enabled = True
                End If
            Else
                cmdDeactivate.Enabled = False
                cmdReactivate.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' This changes only the grid cell. The database sees it on Apply, and Undo reverts it.
    ''' </summary>
    Private Sub cmdReactivate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdReactivate.Click

        grdRecordEdit.CurrentRow.Cells("active").Value = 1

    End Sub

    Private Sub cmdDeactivate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDeactivate.Click

        grdRecordEdit.CurrentRow.Cells("active").Value = 0

    End Sub

    ''' <summary>
    ''' Before the grid is resized, this scales column widths and row heights by the new-to-current
    ''' size ratio. For example, a width going from 780 to 1170 gives a ratio of 1.5, so a 100-pixel
    ''' column becomes 150. Results are rounded to whole pixels.
    ''' </summary>
    Private Sub ReSize1_PreResize(
            ByVal ControlName As String,
            ByVal ControlType As String,
            ByRef NewTop As Integer,
            ByRef NewLeft As Integer,
            ByRef NewWidth As Integer,
            ByRef NewHeight As Integer,
            ByRef NewFontSize As Single,
            ByRef IgnoreControl As Boolean,
            ByVal CurrentControl As System.Windows.Forms.Control) Handles ReSize1.PreResize

        If TypeOf CurrentControl Is DataGridView Then

            Dim dgv As DataGridView = DirectCast(CurrentControl, DataGridView)

            For Each col As DataGridViewColumn In dgv.Columns
                ' dgv.Width is still the old width here, which is what makes the ratio correct.
                col.Width = col.Width * (NewWidth / dgv.Width)
            Next

            For Each r As DataGridViewRow In dgv.Rows
                r.Height = r.Height * (NewHeight / dgv.Height)
            Next

        End If

    End Sub

    ''' <summary>
    ''' Opens the help topic for the table shown. The three solute series tables share one topic.
    ''' </summary>
    Private Sub cmdGetHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGetHelp.Click

        Select Case cmbTableChoice.SelectedIndex
            Case 0
                Help.ShowHelp(Me, HelpProvider1.HelpNamespace, HelpNavigator.Topic, "The_Amino_Acids_table.html")
            Case 1
                Help.ShowHelp(Me, HelpProvider1.HelpNamespace, HelpNavigator.Topic, "The_Conjugates_Table.html")
            Case 2
                Help.ShowHelp(Me, HelpProvider1.HelpNamespace, HelpNavigator.Topic, "The_Solutes_table.html")
            Case 3, 4, 5
                Help.ShowHelp(Me, HelpProvider1.HelpNamespace, HelpNavigator.Topic, "The_Solute_Density,_Viscosity,_and_Refractive_Index_tables.html")
            Case 6
                Help.ShowHelp(Me, HelpProvider1.HelpNamespace, HelpNavigator.Topic, "The_Defined_Denaturants_table.html")
            Case 7
                Help.ShowHelp(Me, HelpProvider1.HelpNamespace, HelpNavigator.Topic, "The_Extinction_Table.html")
            Case 8
                Help.ShowHelp(Me, HelpProvider1.HelpNamespace, HelpNavigator.Topic, "TheProgramDefaultsTable.html")
        End Select
    End Sub


End Class
