' Holds the program's shared SQLite connection and in-memory copies of its tables, and turns those
' copies into combobox lists on frmMain. OpenDB sets up DBCon and binds DBCommand to it. The
' Fill...DataSet routines load the active rows of each database table into three DataSets
' (samples, buffers, experiments), giving each table column 0 as its primary key. The Fill...List
' routines read those in-memory tables, so they must run after the data sets are filled. Each list
' gets an id array parallel to the combobox items. InitComponentArrays builds name, component and
' id arrays from the loaded amino, conjugate and solute tables, and FillIdSequenceTable with
' GetHighestID reports the last id SQLite assigned to a table.
Imports System.Data
Imports System.Data.SQLite
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Timers

Partial Module Database_module
    ''' <summary>
    ''' Used by OpenDB only when it is called without a path and the connection is closed.
    ''' </summary>
    Public DBPath As String = "C:\Users\appuser\Documents\Visual Studio 2019\Projects\Sednterp3\sednterp3.db"
    ''' <summary>
    ''' The single connection shared by every adapter here. SQLiteDataAdapter.Fill opens a closed
    ''' connection and closes it afterwards, so the Fill routines work whether or not OpenDB left it
    ''' open.
    ''' </summary>
    Friend DBCon As New SQLiteConnection
    Friend DBCommand As New SQLiteCommand
    ''' <summary>
    ''' Each table field is replaced by the table that its Fill routine creates inside a DataSet, so
    ''' these initial empty tables only matter until that routine runs.
    ''' </summary>
    Friend SampleTable As New DataTable
    Friend AminoTable As New DataTable
    Friend PeptideCompositionTable As New DataTable
    Friend ConjugatesTable As New DataTable
    Friend ConjugateCompositionTable As New DataTable
    Friend DenaturantsTable As New DataTable
    Friend ExtinctionTable As New DataTable

    Friend SampleDataSet As New DataSet
    ''' <summary>
    ''' Set up in FillSampleDataSet over the Amino table, sorted by one-letter and three-letter
    ''' code, so DataView.Find can look rows up by code.
    ''' </summary>
    Friend Amino1LetterCodeView As New DataView
    Friend Amino3LetterCodeView As New DataView


    Friend BufferTable As New DataTable
    Friend SolutesTable As New DataTable
    Friend BufferCompositionTable As New DataTable
    Friend RhoSeriesTable As New DataTable
    Friend ViscSeriesTable As New DataTable
    Friend RISeriesTable As New DataTable

    Friend BufferDataSet As New DataSet


    Friend IDSequenceDataset As New DataSet
    Friend IDSequenceTable As New DataTable

    Friend DefaultsDataSet As New DataSet
    Friend DefaultsTable As New DataTable

    Friend VelExptTable As New DataTable
    Friend DiffExpTable As New DataTable
    Friend EqExptTable As New DataTable
    Friend ResultTable As New DataTable
    Friend DilutionSeriesTable As New DataTable
    Friend DilutionValuesTable As New DataTable

    Friend ExperimentDataSet As New DataSet


    Friend CurrentSample As New CSample
    Friend WorkingSample As New CSample
    Friend CurrentBuffer As New CBuffer
    Friend WorkingBuffer As New CBuffer
    Friend CurrentVelExp As New CVelocityExperiment
    Friend CurrentVelBuffer As New CBuffer
    Friend CurrentEqExp As New EqExperimentClass
    Friend CurrentEqBuffer As New CBuffer
    Friend CurrentDiffExp As New DiffExperimentClass
    Friend CurrentDiffBuffer As New CBuffer
    Friend CurrentResults As New CResult
    Friend CurrentDenaturant As New DenaturantClass
    Friend CurrentSDilution As New DilutionSeriesClass
    Friend CurrentDDilution As New DilutionSeriesClass
    Friend WorkingDilution As New DilutionSeriesClass

    ''' <summary>
    ''' Each array is parallel to the items of a frmMain combobox: entry i holds the database id of
    ''' item i. The Fill...List routines rebuild them.
    ''' </summary>
    Friend SampleListIds As Long() = {}
    Friend BufferListIds As Long() = {}
    Friend VelExpListIds As Long() = {}
    Friend DiffExpListIds As Long() = {}
    Friend EqExpListIds As Long() = {}
    Friend ResultListIds As Long() = {}
    ''' <summary>
    ''' Unlike the arrays above, this one is Nothing rather than empty until FillDenaturantList
    ''' runs.
    ''' </summary>
    Friend DenaturantListIds As Long()

    Friend DefaultVBar As Double = 0.73
    ''' <summary>
    ''' DefaultRho, DefaultVisc and DefaultRhoBound start from Rho20Water and Vis20Water instead of
    ''' literal values.
    ''' </summary>
    Friend DefaultRho As Double = Rho20Water
    Friend DefaultVisc As Double = Vis20Water
    Friend DefaultVelTemp As Double = 20
    Friend DefaultEqTemp As Double = 20
    Friend DefaultDiffTemp As Double = 20
    Friend DefaultpH As Double = 7
    Friend DefaultkS As Double = 0.009
    Friend DefaultkD As Double = 0.009
    Friend DefaultRI As Double = 1.333358508806104
    Friend DefaultRIWavelength As Double = 589.26
    Friend DefaultDnDcWavelength As Double = 675
    Friend DefaultpKaAmino As Double = 8.0
    Friend DefaultpKaCarboxy As Double = 3.67
    Friend DefaultDelta1 As Double = 0.3
    Friend DefaultRhoBound As Double = Rho20Water

    Friend UseTellerMethod As Boolean = True
    Friend Covolume As Double = 12.4
    Friend TerminiiVolume As Double = -6.9
    Friend TerminiiRefraction As Double = 3.73
    Friend AddCovolumeByDefault As Boolean = True
    Friend AddTerminiiVolumeByDefault As Boolean = True

    ''' <summary>
    ''' AminoNames, AminoComponents and AminoIDMap are filled by InitComponentArrays, and index i in
    ''' each refers to the same amino row. AminoMoles is only sized there, so its entries start at
    ''' zero.
    ''' </summary>
    Friend AminoNames As String()
    Friend AminoMoles As Double()
    Friend AminoComponents As AminoAcid()
    Friend AminoIDMap As Long()
    Friend OneLetTo3Let As Int32()


    ''' <summary>
    ''' Filled by InitComponentArrays in Conjugates table row order; index i in each array refers to
    ''' the same row.
    ''' </summary>
    Friend ConjugateNames As String()
    Friend ConjugateMoles As Double()
    Friend ConjugateComponents As CComponent()
    Friend ConjugateIDMap As Long()

    ''' <summary>
    ''' Filled by InitComponentArrays in Solutes table row order; index i in each array refers to
    ''' the same row.
    ''' </summary>
    Friend SoluteNames As String()
    Friend Solutes As CSolute()
    Friend SoluteIDMap As Long()


    ''' <summary>
    ''' With a path, closes any open connection and repoints it, because ADO.NET does not allow
    ''' ConnectionString to change while the connection is open. Without a path, it only sets DBPath
    ''' when closed, so an open connection to another file stays as it is. ForeignKeys=True makes
    ''' SQLite enforce foreign key constraints on this connection.
    ''' </summary>
    Friend Sub OpenDB(Optional ByVal newpath As String = "")
        If newpath <> "" Then
            If DBCon.State = ConnectionState.Open Then DBCon.Close()
            DBCon.ConnectionString = "URI=file:" & newpath & ";ForeignKeys=True"
        Else
            If DBCon.State = ConnectionState.Closed Then
                DBCon.ConnectionString = "URI=file:" & DBPath & ";ForeignKeys=True"
            End If
        End If
        ' Open the DB
        If DBCon.State = ConnectionState.Closed Or DBCon.State = ConnectionState.Broken Then
            ' Also reopens a connection in the Broken state, so later calls start from a usable
            ' connection.
            DBCon.Open()
        End If
        'Set command object to connection
        DBCommand.Connection = DBCon
    End Sub

    ''' <summary>
    ''' Reads the in-memory table, not the database, and lists only rows whose Active column is 1.
    ''' Sort index 0 puts the newest Modified first with ties by name. Any other index, including -1
    ''' when nothing is selected, sorts by name. Column 1 is shown as the name and column 0 is
    ''' stored as the id. Example: A modified later than B, date sort gives items "(dateA) A",
    ''' "(dateB) B" and idlist {idA, idB}.
    ''' </summary>
    Private Sub FillList(ByRef cmbList As ComboBox, ByRef cmbSort As ComboBox, ByRef table As DataTable, ByRef idlist As Long())
        ' Fills the cmblist combobox from all ids in the table
        ' sorted by cmbsort (sort by date or by name)
        ' return idlist() array that provides id numbers for use by GetList
        'populate combobox with names and the id numbers in a parallel array
        ' only set active samples
        Dim i As Long
        Dim chkstr As String
        Dim moddate As Date
        ' An empty table returns before the combobox is cleared, so the old items and the old
        ' idlist stay in place.
        If table.Rows.Count = 0 Then Exit Sub
        Dim selectedsamplerows As DataRow()
        If cmbSort.SelectedIndex = 0 Then ' sort by date
            selectedsamplerows = table.Select("Active = 1", "Modified DESC, Name ASC")
        Else ' sort by name
            selectedsamplerows = table.Select("Active = 1", "Name ASC, Modified DESC")
        End If
        cmbList.Items.Clear()
        ' Sizes idlist to the selection so combobox index i maps to idlist(i). When no row is
        ' active, UBound is -1 and the array becomes empty while the combobox is cleared.
        ReDim idlist(UBound(selectedsamplerows))
        For i = 0 To UBound(selectedsamplerows)
            If IsDBNull(selectedsamplerows(i)("modified")) Then
                chkstr = ""
            Else
                moddate = CDate(selectedsamplerows(i)("modified"))
                ' The date goes through ToLocalTime before Short Date formatting. A null Modified
                ' value leaves only the name with no date prefix.
                chkstr = "(" & Format(moddate.ToLocalTime, "Short Date") & ") "
            End If
            chkstr = chkstr & selectedsamplerows(i).Item(1)
            cmbList.Items.Add(chkstr)
            idlist(i) = selectedsamplerows(i).Item(0)
        Next
    End Sub

    ''' <summary>
    ''' Works the same way as FillList but sorts and labels by ExperimentDate instead of Modified.
    ''' </summary>
    Private Sub FillExpList(ByRef cmbList As ComboBox, ByRef cmbSort As ComboBox, ByRef table As DataTable, ByRef idlist As Long())
        ' Fills the cmblist combobox from all ids in the table
        ' sorted by cmbsort (sort by date or by name)
        ' return idlist() array that provides id numbers for use by GetList
        'populate combobox with names and the id numbers in a parallel array
        ' only set active samples
        Dim i As Long
        Dim chkstr As String
        Dim expdate As Date
        If table.Rows.Count = 0 Then Exit Sub
        Dim selectedrows As DataRow()
        If cmbSort.SelectedIndex = 0 Then ' sort by date
            selectedrows = table.Select("Active = 1", "ExperimentDate DESC, Name ASC")
        Else ' sort by name
            selectedrows = table.Select("Active = 1", "Name ASC, ExperimentDate DESC")
        End If
        cmbList.Items.Clear()
        ReDim idlist(UBound(selectedrows))
        For i = 0 To UBound(selectedrows)
            If IsDBNull(selectedrows(i)("ExperimentDate")) Then
                chkstr = ""
            Else
                expdate = CDate(selectedrows(i)("ExperimentDate"))
                chkstr = "(" & Format(expdate.ToLocalTime, "Short Date") & ") "
            End If
            chkstr = chkstr & selectedrows(i).Item(1)
            cmbList.Items.Add(chkstr)
            idlist(i) = selectedrows(i).Item(0)
        Next
    End Sub

    Friend Sub FillSampleList()
        FillList(frmMain.cmbSampleName, frmMain.cmbSampleSort, SampleTable, SampleListIds)
    End Sub

    Friend Sub FillBufferList()
        FillList(frmMain.cmbBufferName, frmMain.cmbBufferSort, BufferTable, BufferListIds)
    End Sub

    ''' <summary>
    ''' The three lists are independent, so their call order has no effect.
    ''' </summary>
    Friend Sub FillExperimentLists()
        FillVelExperimentList()
        FillDiffExperimentList()
        FillEqExperimentList()
    End Sub

    Friend Sub FillVelExperimentList()
        FillExpList(frmMain.cmbVelExpName, frmMain.cmbVelExpSort, VelExptTable, VelExpListIds)
    End Sub

    Friend Sub FillEqExperimentList()
        FillExpList(frmMain.cmbEquilExpName, frmMain.cmbEquilExpSort, EqExptTable, EqExpListIds)
    End Sub

    Friend Sub FillDiffExperimentList()
        FillExpList(frmMain.cmbDiffExpName, frmMain.cmbDiffExpSort, DiffExpTable, DiffExpListIds)
    End Sub

    Friend Sub FillResultList()
        FillList(frmMain.cmbResultName, frmMain.cmbResultSort, ResultTable, ResultListIds)
    End Sub

    ''' <summary>
    ''' Makes two passes over the rows in the same order: the first adds names (column 1) and the
    ''' second stores ids (column 0), so combobox item i and DenaturantListIds(i) match. It does not
    ''' re-sort, so items keep the table order, which the loading query sets by name. With no active
    ''' rows, ReDim(-1) gives an empty array.
    ''' </summary>
    Friend Sub FillDenaturantList()
        ' populate combobox with abbreviations and the id numbers in a parallel array
        ' only set active denats
        Dim chkstr As String
        Dim count As Long
        Dim i As Long
        Dim linecount As Long
        count = 0
        frmMain.cmbDenaturants.Items.Clear()
        For i = 0 To DenaturantsTable.Rows.Count - 1
            If DenaturantsTable.Rows(i)("Active") = 1 Then
                chkstr = DenaturantsTable.Rows(i).Item(1)
                frmMain.cmbDenaturants.Items.Add(chkstr)
                count = count + 1
            End If
        Next
        ReDim DenaturantListIds(count - 1)
        linecount = 0
        For i = 0 To DenaturantsTable.Rows.Count - 1
            If DenaturantsTable.Rows(i)("Active") = 1 Then
                DenaturantListIds(linecount) = DenaturantsTable.Rows(i).Item(0)
                linecount = linecount + 1
            End If
        Next
    End Sub

    ''' <summary>
    ''' Reads only the in-memory tables, so the sample, buffer and experiment data sets must be
    ''' filled first or the lists stay empty.
    ''' </summary>
    Friend Sub FillAllLists()
        FillSampleList()
        FillBufferList()
        FillExperimentLists()
        FillResultList()
        FillDenaturantList()
    End Sub

    ''' <summary>
    ''' Tables.Clear removes the old tables so each Fill below creates a new table instead of
    ''' merging into the old rows. Every table then gets its id column as primary key so Rows.Find
    ''' works by id.
    ''' </summary>
    Friend Sub FillSampleDataSet()
        ' Builds the SampleDataSet as a set of tables with the necessary data
        'first clear tables the may be present
        SampleDataSet.Tables.Clear()
        FillSampleTable()
        FillPeptideCompositionTable()
        FillConjugateCompositionTable()
        Dim sqlstring As String
        sqlstring = "SELECT * FROM Amino WHERE active = 1 ORDER BY Namethree"
        Using mydataadapter As New SQLiteDataAdapter(sqlstring, DBCon)
            mydataadapter.Fill(SampleDataSet, "Amino")
        End Using
        AminoTable = SampleDataSet.Tables("Amino")
        ' define primary key
        Dim primarykeys(0) As DataColumn
        primarykeys(0) = AminoTable.Columns(0) ' the id column
        AminoTable.PrimaryKey = primarykeys
        sqlstring = "SELECT * FROM Conjugates WHERE active = 1 ORDER BY name"
        If Not IsNothing(ConjugatesTable) Then ConjugatesTable.Clear()
        Using mydataadapter As New SQLiteDataAdapter(sqlstring, DBCon)
            mydataadapter.Fill(SampleDataSet, "Conjugates")
        End Using
        ConjugatesTable = SampleDataSet.Tables("Conjugates")
        primarykeys(0) = ConjugatesTable.Columns(0)
        ConjugatesTable.PrimaryKey = primarykeys
        sqlstring = "SELECT * FROM Denaturant WHERE active = 1 ORDER BY name"
        Using mydataadapter As New SQLiteDataAdapter(sqlstring, DBCon)
            mydataadapter.Fill(SampleDataSet, "Denaturant")
        End Using
        DenaturantsTable = SampleDataSet.Tables("Denaturant")
        primarykeys(0) = DenaturantsTable.Columns(0)
        DenaturantsTable.PrimaryKey = primarykeys

        sqlstring = "SELECT * FROM Extinction WHERE active = 1 ORDER BY name, nm"
        Using mydataadapter As New SQLiteDataAdapter(sqlstring, DBCon)
            mydataadapter.Fill(SampleDataSet, "Extinction")
        End Using
        ExtinctionTable = SampleDataSet.Tables("Extinction")
        primarykeys(0) = ExtinctionTable.Columns(0)
        ExtinctionTable.PrimaryKey = primarykeys
        ' The views are pointed at the new Amino table. After Tables.Clear, the old table they
        ' referenced is no longer part of the DataSet.
        Amino1LetterCodeView.Table = SampleDataSet.Tables("Amino")
        Amino1LetterCodeView.Sort = "nameone"
        Amino3LetterCodeView.Table = SampleDataSet.Tables("Amino")
        Amino3LetterCodeView.Sort = "Namethree"
    End Sub

    ''' <summary>
    ''' Opens the connection only if it is not already open and closes it again only in that case,
    ''' leaving a caller's open connection as it was. sqlite_sequence holds one row per
    ''' AUTOINCREMENT table, with its name and the last id it used.
    ''' </summary>
    Friend Sub FillIdSequenceTable()
        'clear preexisting tables if they exist
        IDSequenceDataset.Tables.Clear()
        Dim sqlstring As String
        Dim ConOpen As Boolean
        If DBCon.State <> ConnectionState.Open Then
            DBCon.Open()
            ConOpen = True
        End If
        sqlstring = "SELECT * FROM sqlite_sequence ORDER BY name"
        If IDSequenceTable.Rows.Count > 0 Then IDSequenceTable.Clear()
        'fill dataset of tables
        Using mydataadapter As New SQLiteDataAdapter(sqlstring, DBCon)
            mydataadapter.Fill(IDSequenceDataset, "IDSequence")
        End Using
        If ConOpen Then DBCon.Close()
        IDSequenceTable = IDSequenceDataset.Tables("IDSequence")
    End Sub

    ''' <summary>
    ''' Compares names case-insensitively in the snapshot loaded by FillIdSequenceTable, so call
    ''' that after inserts to see the current value. When no row matches, the result is 0, since
    ''' SQLite adds a row only after a table's first insert. Example: a row ("Samples", 42) makes
    ''' GetHighestID("samples") return 42.
    ''' </summary>
    Friend Function GetHighestID(ByVal tablename As String) As Long
        Dim rowno As Integer
        Dim Found As Boolean
        For rowno = 0 To IDSequenceTable.Rows.Count - 1
            With IDSequenceTable.Rows(rowno)
                If UCase(!name) = UCase(tablename) Then
                    Found = True
                    Exit For
                End If
            End With
        Next
        If Found Then
            ' Exit For leaves rowno on the matching row, so it can be reused here.
            GetHighestID = IDSequenceTable.Rows(rowno)("seq")
        End If
    End Function

    ''' <summary>
    ''' Called alone, Clear empties the table already in SampleDataSet and Fill reloads it. Called
    ''' from FillSampleDataSet after Tables.Clear, Fill creates a new "Samples" table and the field
    ''' is repointed.
    ''' </summary>
    Friend Sub FillSampleTable()
        Dim sqlstring As String = "SELECT * FROM Samples WHERE active = 1 ORDER BY name ASC"
        'clear preexisting tables if they exist
        If Not IsNothing(SampleTable) Then SampleTable.Clear()
        'fill dataset of tables
        Using mydataadapter As New SQLiteDataAdapter(sqlstring, DBCon)
            mydataadapter.Fill(SampleDataSet, "Samples")
        End Using
        SampleTable = SampleDataSet.Tables("Samples")
        ' define primary key
        Dim primarykeys(0) As DataColumn
        primarykeys(0) = SampleTable.Columns(0) ' the id column
        SampleTable.PrimaryKey = primarykeys
    End Sub

    ''' <summary>
    ''' Follows the same clear-then-fill pattern as FillSampleTable, for the PeptideComposition
    ''' table in SampleDataSet.
    ''' </summary>
    Friend Sub FillPeptideCompositionTable()
        Dim sqlstring As String = "SELECT * FROM PeptideComposition WHERE active = 1"
        If Not IsNothing(PeptideCompositionTable) Then PeptideCompositionTable.Clear()
        Using mydataadapter As New SQLiteDataAdapter(sqlstring, DBCon)
            mydataadapter.Fill(SampleDataSet, "PeptideComposition")
        End Using
        PeptideCompositionTable = SampleDataSet.Tables("PeptideComposition")
        ' define primary key
        Dim primarykeys(0) As DataColumn
        primarykeys(0) = PeptideCompositionTable.Columns(0) ' the id column
        PeptideCompositionTable.PrimaryKey = primarykeys
    End Sub

    ''' <summary>
    ''' Loads the active ConjugateComposition rows into SampleDataSet and keys them by id.
    ''' </summary>
    Friend Sub FillConjugateCompositionTable()
        Dim sqlstring As String = "SELECT * FROM ConjugateComposition WHERE active = 1"
        Using mydataadapter As New SQLiteDataAdapter(sqlstring, DBCon)
            mydataadapter.Fill(SampleDataSet, "ConjugateComposition")
        End Using
        ConjugateCompositionTable = SampleDataSet.Tables("ConjugateComposition")
        ' define primary key
        Dim primarykeys(0) As DataColumn
        primarykeys(0) = ConjugateCompositionTable.Columns(0) ' the id column
        ConjugateCompositionTable.PrimaryKey = primarykeys
    End Sub

    ''' <summary>
    ''' Fills the "Buffers" table in BufferDataSet. A fresh table relies on FillBufferDataSet having
    ''' cleared the DataSet first.
    ''' </summary>
    Friend Sub FillBufferTable()
        Dim sqlstring As String
        sqlstring = "SELECT * FROM buffers WHERE active = 1 ORDER BY Name"
        Using mydataadapter As New SQLiteDataAdapter(sqlstring, DBCon)
            mydataadapter.Fill(BufferDataSet, "Buffers")
        End Using
        BufferTable = BufferDataSet.Tables("Buffers")
        ' define primary key
        Dim primarykeys(0) As DataColumn
        primarykeys(0) = BufferTable.Columns(0)
        BufferTable.PrimaryKey = primarykeys
    End Sub
    ''' <summary>
    ''' The DataSet table is named "BufferCompositions" although the database table is
    ''' BufferComposition, so code reading BufferDataSet must use the plural name.
    ''' </summary>
    Friend Sub FillBufferCompositionTable()
        Dim sqlstring As String
        sqlstring = "SELECT * FROM BufferComposition WHERE active = 1"
        Using mydataadapter As New SQLiteDataAdapter(sqlstring, DBCon)
            mydataadapter.Fill(BufferDataSet, "BufferCompositions")
        End Using
        BufferCompositionTable = BufferDataSet.Tables("BufferCompositions")
        ' define primary key
        Dim primarykeys(0) As DataColumn
        primarykeys(0) = BufferCompositionTable.Columns(0)
        BufferCompositionTable.PrimaryKey = primarykeys
    End Sub
    ''' <summary>
    ''' Clears BufferDataSet, then loads the buffers, compositions, solutes and the Rho, Visc and RI
    ''' series tables, each keyed on its first column.
    ''' </summary>
    Friend Sub FillBufferDataSet()
        'clear preexisting tables if they exist
        BufferDataSet.Tables.Clear()
        FillBufferTable()
        FillBufferCompositionTable()
        Dim sqlstring As String
        sqlstring = "SELECT * FROM Solutes WHERE active = 1 ORDER BY name"
        Using mydataadapter As New SQLiteDataAdapter(sqlstring, DBCon)
            mydataadapter.Fill(BufferDataSet, "Solutes")
        End Using
        SolutesTable = BufferDataSet.Tables("Solutes")
        ' define primary key
        Dim primarykeys(0) As DataColumn
        primarykeys(0) = SolutesTable.Columns(0)
        SolutesTable.PrimaryKey = primarykeys
        sqlstring = "SELECT * FROM RhoSeries WHERE active = 1"
        Using mydataadapter As New SQLiteDataAdapter(sqlstring, DBCon)
            mydataadapter.Fill(BufferDataSet, "RhoSeries")
        End Using
        RhoSeriesTable = BufferDataSet.Tables("RhoSeries")
        ' define primary key
        primarykeys(0) = RhoSeriesTable.Columns(0)
        RhoSeriesTable.PrimaryKey = primarykeys
        sqlstring = "SELECT * FROM ViscSeries WHERE active = 1"
        Using mydataadapter As New SQLiteDataAdapter(sqlstring, DBCon)
            mydataadapter.Fill(BufferDataSet, "ViscSeries")
        End Using
        ViscSeriesTable = BufferDataSet.Tables("ViscSeries")
        ' define primary key
        primarykeys(0) = ViscSeriesTable.Columns(0)
        ViscSeriesTable.PrimaryKey = primarykeys
        sqlstring = "SELECT * FROM RISeries WHERE active = 1"
        Using mydataadapter As New SQLiteDataAdapter(sqlstring, DBCon)
            mydataadapter.Fill(BufferDataSet, "RISeries")
        End Using
        RISeriesTable = BufferDataSet.Tables("RISeries")
        ' define primary key
        primarykeys(0) = RISeriesTable.Columns(0)
        RISeriesTable.PrimaryKey = primarykeys
    End Sub

    ''' <summary>
    ''' The SQL orders by name then newest date. FillExpList re-sorts anyway, according to the sort
    ''' combobox.
    ''' </summary>
    Friend Sub FillVelExptTable()
        Dim sqlstring As String
        sqlstring = "SELECT * FROM VelocExperiment WHERE active = 1 ORDER BY Name ASC, ExperimentDate DESC"
        Using mydataadapter As New SQLiteDataAdapter(sqlstring, DBCon)
            mydataadapter.Fill(ExperimentDataSet, "VelocExperiment")
        End Using
        VelExptTable = ExperimentDataSet.Tables("VelocExperiment")
        ' define primary key
        Dim primarykeys(0) As DataColumn
        primarykeys(0) = VelExptTable.Columns(0)
        VelExptTable.PrimaryKey = primarykeys
    End Sub

    ''' <summary>
    ''' Loads the DiffExperiment rows into ExperimentDataSet. A fresh table relies on
    ''' FillExperimentDataSet having cleared the DataSet first.
    ''' </summary>
    Friend Sub FillDiffExptTable()
        Dim sqlstring As String
        sqlstring = "SELECT * FROM DiffExperiment WHERE active = 1 ORDER BY Name ASC, ExperimentDate DESC"
        Using mydataadapter As New SQLiteDataAdapter(sqlstring, DBCon)
            mydataadapter.Fill(ExperimentDataSet, "DiffExperiment")
        End Using
        DiffExpTable = ExperimentDataSet.Tables("DiffExperiment")
        ' define primary key
        Dim primarykeys(0) As DataColumn
        primarykeys(0) = DiffExpTable.Columns(0)
        DiffExpTable.PrimaryKey = primarykeys
    End Sub

    ''' <summary>
    ''' Loads the EquilExperiment rows into ExperimentDataSet and keys them by id.
    ''' </summary>
    Friend Sub FillEqExptTable()
        Dim sqlstring As String
        sqlstring = "SELECT * FROM EquilExperiment WHERE active = 1 ORDER BY Name ASC, ExperimentDate DESC"
        Using mydataadapter As New SQLiteDataAdapter(sqlstring, DBCon)
            mydataadapter.Fill(ExperimentDataSet, "EquilExperiment")
        End Using
        EqExptTable = ExperimentDataSet.Tables("EquilExperiment")
        ' define primary key
        Dim primarykeys(0) As DataColumn
        primarykeys(0) = EqExptTable.Columns(0)
        EqExptTable.PrimaryKey = primarykeys
    End Sub

    ''' <summary>
    ''' Loads the Results rows into ExperimentDataSet. FillResultList reads this table through
    ''' FillList.
    ''' </summary>
    Friend Sub FillResultTable()
        Dim sqlstring As String
        sqlstring = "SELECT * FROM Results WHERE active = 1 ORDER BY Name"
        Using mydataadapter As New SQLiteDataAdapter(sqlstring, DBCon)
            mydataadapter.Fill(ExperimentDataSet, "Results")
        End Using
        ResultTable = ExperimentDataSet.Tables("Results")
        ' define primary key
        Dim primarykeys(0) As DataColumn
        primarykeys(0) = ResultTable.Columns(0)
        ResultTable.PrimaryKey = primarykeys
    End Sub

    ''' <summary>
    ''' Loads DilutionSeries and then DilutionValues, ordering the values by id, into
    ''' ExperimentDataSet.
    ''' </summary>
    Friend Sub FillDilutionTables()
        Dim sqlstring As String = "SELECT * FROM DilutionSeries WHERE active = 1 ORDER BY Name"
        Using mydataadapter As New SQLiteDataAdapter(sqlstring, DBCon)
            mydataadapter.Fill(ExperimentDataSet, "DilutionSeries")
        End Using
        DilutionSeriesTable = ExperimentDataSet.Tables("DilutionSeries")
        ' define primary key
        Dim primarykeys(0) As DataColumn
        primarykeys(0) = DilutionSeriesTable.Columns(0)
        DilutionSeriesTable.PrimaryKey = primarykeys
        sqlstring = "SELECT * FROM DilutionValues WHERE active = 1 ORDER BY id"
        Using mydataadapter As New SQLiteDataAdapter(sqlstring, DBCon)
            mydataadapter.Fill(ExperimentDataSet, "DilutionValues")
        End Using
        DilutionValuesTable = ExperimentDataSet.Tables("DilutionValues")
        ' define primary key
        primarykeys(0) = DilutionValuesTable.Columns(0)
        DilutionValuesTable.PrimaryKey = primarykeys
    End Sub

    ''' <summary>
    ''' Clears ExperimentDataSet so each Fill creates a new table, then loads the velocity,
    ''' equilibrium, diffusion, result and dilution tables.
    ''' </summary>
    Friend Sub FillExperimentDataSet()
        'Clear any preexisting tables
        ExperimentDataSet.Tables.Clear()
        FillVelExptTable()
        FillEqExptTable()
        FillDiffExptTable()
        FillResultTable()
        FillDilutionTables()
    End Sub

    ''' <summary>
    ''' Needs FillSampleDataSet and FillBufferDataSet to have run, or the view is empty and the
    ''' conjugates and solutes tables are missing. Amino arrays follow Amino3LetterCodeView order
    ''' (sorted by Namethree), not table order, so ReturnAminoComponent receives a view index. An
    ''' empty source gives ReDim(-1), so the arrays are empty and the loop does not run.
    ''' </summary>
    Friend Sub InitComponentArrays()
        ReDim AminoNames(Amino3LetterCodeView.Count - 1)
        ReDim AminoMoles(Amino3LetterCodeView.Count - 1)
        ReDim AminoComponents(Amino3LetterCodeView.Count - 1)
        ReDim AminoIDMap(Amino3LetterCodeView.Count - 1)
        Dim index As Integer
        For index = 0 To Amino3LetterCodeView.Count - 1
            AminoNames(index) = Amino3LetterCodeView.Item(index).Row("Namethree").ToString()
            AminoComponents(index) = ReturnAminoComponent(index)
            AminoIDMap(index) = Amino3LetterCodeView.Item(index).Row("id")
        Next
        ' "conjugates" finds the table loaded as "Conjugates", because DataTableCollection name
        ' lookup ignores case when only one table matches.
        ReDim ConjugateNames(SampleDataSet.Tables("conjugates").Rows.Count - 1)
        ReDim ConjugateMoles(SampleDataSet.Tables("conjugates").Rows.Count - 1)
        ReDim ConjugateComponents(SampleDataSet.Tables("conjugates").Rows.Count - 1)
        ReDim ConjugateIDMap(SampleDataSet.Tables("conjugates").Rows.Count - 1)

        For index = 0 To SampleDataSet.Tables("conjugates").Rows.Count - 1
            ConjugateNames(index) = SampleDataSet.Tables("conjugates").Rows(index)("Name")
            ConjugateComponents(index) = ReturnConjugateComponent(index)
            ConjugateIDMap(index) = SampleDataSet.Tables("conjugates").Rows(index)("id")
        Next

        ' Solute arrays follow SolutesTable row order, which the loading query sets by name.
        ' ReturnSoluteByIndex gets that row index.
        ReDim Solutes(SolutesTable.Rows.Count - 1)
        ReDim SoluteNames(SolutesTable.Rows.Count - 1)
        ReDim SoluteIDMap(SolutesTable.Rows.Count - 1)
        For index = 0 To SolutesTable.Rows.Count - 1
            SoluteNames(index) = SolutesTable.Rows(index)("name")
            Solutes(index) = ReturnSoluteByIndex(index)
            SoluteIDMap(index) = SolutesTable.Rows(index)("id")
        Next
    End Sub


End Module
