' Copies sample, buffer and experiment objects into the in-memory DataTables, sends those edits to
' the SQLite database and reloads the tables. Every save and update routine fills a row by column
' position, calls WriteTableUpdates to send only the pending changes through a command-built
' adapter, and on success calls the matching Fill routine so the in-memory table matches the
' database. The sample and buffer routines then bring the child composition rows keyed by the
' parent ID into line, which only happens after the parent row has been written. New records take
' their ID as one above GetHighestID for their table, called after FillIdSequenceTable. CheckDB
' separately compares the stored version row with the running program.
Imports System.Data.SQLite
Imports LarcomAndYoung.Windows.Forms.ReSize

Partial Module Database_module

    ''' <summary>
    ''' Writes an edited sample back to Samples, then makes its PeptideComposition and
    ''' ConjugateComposition rows match the sample's amino acid and conjugate lists by updating,
    ''' adding and deleting rows.
    ''' </summary>
    Friend Sub UpdateSampleRecord(smpl As CSample)
        Dim R As DataRow
        Dim i As Integer
        Dim PeptCompRows() As DataRow 'Need to get the total number of amino acids in peptide composition, then update values..
        ' Looks the row up by primary key; ordinal 0 is that key and is never reassigned, so the
        ' remaining ordinals must follow the Samples column order.
        R = SampleTable.Rows.Find(smpl.ID)
        i = SampleTable.Rows.IndexOf(R)

        R(1) = smpl.SampleName
        R(2) = smpl.VbarIn
        R(3) = smpl.VbarInT
        R(4) = smpl.VbarCalc
        R(5) = smpl.VBarState
        R(6) = smpl.MW
        R(7) = smpl.MWState
        R(8) = smpl.Delta1
        R(9) = smpl.Delta1State
        R(10) = smpl.Delta1CalcState
        ' Zero or a negative value stores DBNull, so only a positive value counts as a denaturant
        ' in the database.
        If smpl.UseDenaturant > 0 Then
            R(11) = smpl.UseDenaturant
        Else
            R(11) = System.DBNull.Value
        End If
        R(12) = smpl.Polypeptide.NChains
        If smpl.IsOligomer Then
            R(13) = smpl.NMer
        Else
            R(13) = System.DBNull.Value
        End If
        R(14) = smpl.Polypeptide.AddCovolume
        R(15) = smpl.Polypeptide.AddTerminii
        R(16) = smpl.Polypeptide.pKaAmino
        R(17) = smpl.Polypeptide.pKaCarboxy
        R(18) = smpl.Polypeptide.Sequence
        R(19) = smpl.Ks
        R(20) = smpl.KsState
        R(21) = smpl.KD
        R(22) = smpl.KdState
        ' Dilution series links follow the same rule: positive IDs are stored, anything else
        ' becomes DBNull.
        If smpl.s_DilutionSeriesID > 0 Then
            R(23) = smpl.s_DilutionSeriesID
        Else
            R(23) = System.DBNull.Value
        End If
        If smpl.D_DilutionSeriesID > 0 Then
            R(24) = smpl.D_DilutionSeriesID
        Else
            R(24) = System.DBNull.Value
        End If
        ' The last two columns get 1 and the current time, the same pair new composition rows get
        ' in their Active and Modified columns.
        R(25) = 1
        R(26) = Now

        ' On failure WriteTableUpdates has not accepted the edits, so the sample row keeps its
        ' pending changes and neither composition table is touched.
        If WriteTableUpdates(SampleTable, "Samples") = False Then
            Exit Sub
        Else
            Call FillSampleTable() 'reload the samples table in default dataset to include last changes, if any
            Dim Comp As CComponent
            ' An empty amino acid list skips this block entirely, so existing peptide composition
            ' rows for the sample are left in place rather than deleted.
            If smpl.Polypeptide.AminoAcids.Count > 0 Then
                ' These are the sample's rows as they stand before this pass; the loop below
                ' updates them in place and the sweep after it deletes whichever ones no component
                ' claimed.
                PeptCompRows = PeptideCompositionTable.Select("SampleId = " & smpl.ID.ToString, "AminoID ASC") 'sort by amino ID to increase comparison speed by starting with lowest amino number soonest.
                'For an amino to exist in PeptComposition it has to be represented at least once.
                'But there may be multiple different amino rows, so find the one for this amino and if not found, update.
                R = PeptideCompositionTable.NewRow
                Dim FoundRow As Boolean
                Dim SearchRows() As DataRow
                Dim NewAminoID As Long
                Dim AminoId As Long
                Call FillIdSequenceTable()
                ' New rows are numbered upward from this value, so with a returned value of 41 and
                ' two new amino acids the rows get ids 42 and 43.
                Dim RecordID As Long = GetHighestID("PeptideComposition")

                For Each Comp In smpl.Polypeptide.AminoAcids
                    FoundRow = False
                    ' Each apostrophe in the name is doubled so it stays inside the quoted literal
                    ' of the Select filter; the first matching row supplies the Id.
                    SearchRows = AminoTable.Select("[Name] = '" & Comp.ComponentName.Replace("'", "''") & "'")
                    If SearchRows IsNot Nothing AndAlso SearchRows.Length > 0 Then
                        AminoId = SearchRows(0).Item("Id")
                    Else
                        MsgBox("Unable to locate amino acid with name =" & Comp.ComponentName & " in the amino acids table, aborting amino acid and conjugates update.", MsgBoxStyle.Exclamation, TheProgram)
                        ' An unknown name discards every composition edit made so far in this pass
                        ' and leaves the method, so the conjugate block below is not run either,
                        ' though the sample row itself is already written.
                        PeptideCompositionTable.RejectChanges()
                        Exit Sub
                    End If
                    For Each R In PeptCompRows
                        If R("AminoId") = AminoId Then
                            R("Moles") = Comp.Moles
                            ' Forcing the Modified state matters even when Moles is unchanged,
                            ' because the sweep below deletes every selected row still Unchanged,
                            ' and this row must survive it.
                            If Not R.RowState = DataRowState.Modified Then
                                R.SetModified()
                            End If
                            FoundRow = True
                            Exit For
                        End If
                    Next
                    ' No existing row carries this amino ID, so a new row in the Added state is
                    ' created and will be inserted by the next write.
                    If Not FoundRow Then 'We have a newly added amino acid type in the polypeptide
                        Dim NewRow As DataRow = PeptideCompositionTable.NewRow
                        RecordID += 1
                        NewRow.Item("id") = RecordID
                        NewRow.Item("SampleId") = smpl.ID
                        NewRow.Item("AminoId") = AminoId
                        NewRow.Item("Moles") = Comp.Moles
                        NewRow.Item("Active") = 1
                        NewRow.Item("Modified") = Now
                        PeptideCompositionTable.Rows.Add(NewRow)
                    End If
                Next
                ' Rows left Unchanged belong to amino acids no longer in the polypeptide; for
                ' example, old rows for IDs 3, 5 and 9 with components now mapping to 3 and 7
                ' update row 3, add a row for 7, and delete rows 5 and 9.
                For Each R In PeptCompRows 'For each row in Sample 
                    If R.RowState = DataRowState.Unchanged Then R.Delete() 'need to delete unfound amino acids
                Next
                ' The composition is written as one batch and then reloaded so the in-memory table
                ' reflects the stored rows.
                Call WriteTableUpdates(PeptideCompositionTable, "PeptideComposition")
                Call FillPeptideCompositionTable()
            End If

            ' Same update, add and sweep pattern as the peptide block, keyed on ConjugateId; an
            ' empty conjugate list leaves existing rows untouched.
            If smpl.Conjugates.Count > 0 Then
                Dim CompRows() As DataRow
                CompRows = ConjugateCompositionTable.Select("SampleId = " & smpl.ID.ToString, "ConjugateID ASC") 'sort by conjugate ID to increase comparison speed by starting with lowest conjugate number soonest.
                R = ConjugateCompositionTable.NewRow
                Call FillIdSequenceTable()
                Dim RecordID As Long = GetHighestID("ConjugateComposition")
                Dim FoundRow As Boolean
                Dim SearchRows() As DataRow
                Dim ConjugateId As Long

                For Each Comp In smpl.Conjugates
                    FoundRow = False
                    SearchRows = ConjugatesTable.Select("Name = '" & Comp.ComponentName.Replace("'", "''") & "'")
                    If SearchRows IsNot Nothing AndAlso SearchRows.Length > 0 Then
                        ConjugateId = SearchRows(0).Item("Id")
                    Else
                        MsgBox("Unable to locate conjugate with name =" & Comp.ComponentName & " in the conjugates table, aborting conjugates update.", MsgBoxStyle.Exclamation, TheProgram)
                        ' Rejecting here undoes only the conjugate composition edits; the sample
                        ' and any peptide composition changes written above remain in the
                        ' database.
                        ConjugateCompositionTable.RejectChanges()
                        Exit Sub
                    End If
                    For Each R In CompRows
                        If R("ConjugateId") = ConjugateId Then
                            R("Moles") = Comp.Moles
                            ' Marking the row Modified keeps it out of the deletion sweep that
                            ' follows the loop.
                            If Not R.RowState = DataRowState.Modified Then
                                R.SetModified()
                            End If
                            FoundRow = True
                            Exit For
                        End If
                    Next
                    If Not FoundRow Then 'We have a newly added conjugate type in the sample
                        Dim NewRow As DataRow = ConjugateCompositionTable.NewRow
                        RecordID += 1
                        NewRow.Item("id") = RecordID
                        NewRow.Item("SampleId") = smpl.ID
                        NewRow.Item("ConjugateId") = ConjugateId
                        NewRow.Item("Moles") = Comp.Moles
                        NewRow.Item("Active") = 1
                        NewRow.Item("Modified") = Now
                        ConjugateCompositionTable.Rows.Add(NewRow)
                    End If
                Next
                ' Any conjugate row still Unchanged matched no conjugate in the sample and is
                ' deleted before the batch write.
                For Each R In CompRows
                    If R.RowState = DataRowState.Unchanged Then R.Delete() 'need to delete unfound conjugates
                Next
                Call WriteTableUpdates(ConjugateCompositionTable, "ConjugateComposition")
                Call FillConjugateCompositionTable()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns True only when the first Version row can be read, its DatabaseVersion is at least
    ''' LowestOkRevisionLevel, and the running program version is not lower than its
    ''' ApplicationVersion; RevisionLevel is set as a side effect.
    ''' </summary>
    Public Function CheckDB() As Boolean
        ' The shared DBCommand has its text replaced here, so whatever command text it held before
        ' is lost.
        DBCommand.CommandText = "SELECT * FROM [Version] LIMIT 1" 'Should return one row
        Try
            Dim DBReader As SQLiteDataReader = DBCommand.ExecuteReader
            Dim AppVersion As Double 'Version row is formatted xxx.xxx.xx.x, but is stored as an integer.  Therefore, to compare versions convert to string and remove periods.
            Using DBReader
                ' If the table is empty, reading a column with no current row raises an exception,
                ' which the Catch turns into False.
                DBReader.Read()
                CheckDB = True
                RevisionLevel = DBReader.Item("DatabaseVersion")
                ' A database revision below the lowest accepted level fails the check, but the
                ' application version is still read and compared.
                If RevisionLevel < LowestOkRevisionLevel Then CheckDB = False
                AppVersion = DBReader.Item("ApplicationVersion")
                ' A database written by a newer program version than the one running is rejected.
                If ReturnProgVersionAsSingle() < AppVersion Then
                    CheckDB = False
                End If
            End Using
        Catch ex As Exception
            ' Any failure, such as a missing Version table or column, is reported as an
            ' incompatible database.
            CheckDB = False
        End Try


    End Function

    ''' <summary>
    ''' Pushes only the pending edits of the given DataTable to the database table of the same name
    ''' and, on success, merges them back and accepts them so every row returns to Unchanged.
    ''' </summary>
    Public Function WriteTableUpdates(ByRef table As DataTable, tablename As String) As Boolean
        Dim NewTable As New DataTable ' This holds the new or modified version
        Dim DBSelect As String
        Dim errs() As DataRow
        Dim WasOpen As Boolean

        NewTable = table.GetChanges() ' Get a new table with all the edits in it.  Don't want to accept at this point, in case of a database error.
        ' With no pending edits the database is not touched and the call counts as a success.
        If NewTable Is Nothing Then
            WriteTableUpdates = True
            Exit Function
        End If

        Try
            DBSelect = "SELECT * FROM " & tablename
            ' Remembers whether the caller already had the connection open, so the Finally block
            ' closes it only when this call opened it.
            WasOpen = DBCon.State = ConnectionState.Open
            Call OpenDB("")
            Using DBAdapter As New SQLiteDataAdapter(DBSelect, DBCon)
                ' The command builder derives INSERT, UPDATE and DELETE from the SELECT;
                ' SetAllValues False makes updates set only changed columns, and OverwriteChanges
                ' matches rows on the key alone, so a concurrent change elsewhere is simply
                ' overwritten.
                Using CB = New SQLiteCommandBuilder(DBAdapter)
                    CB.SetAllValues = False
                    CB.ConflictOption = ConflictOption.OverwriteChanges
                    ' The adapter sends each Added, Modified and Deleted row in the change set as
                    ' the matching statement.
                    DBAdapter.Update(NewTable)
                End Using
            End Using
        Catch ex As Exception
            ' The first row error, if any, gives a more specific message than the exception;
            ' either way the original table keeps its unaccepted edits and False is returned.
            errs = NewTable.GetErrors()
            If UBound(errs) > -1 Then
                MsgBox("Error: " & errs(0).RowError & " during " & tablename & " update routine.", MsgBoxStyle.Exclamation, TheProgram)
            Else
                MsgBox("Error: " & Err.Description & " during " & tablename & " update routine.", MsgBoxStyle.Exclamation, TheProgram)
            End If
            WriteTableUpdates = False
            Exit Function
        Finally
            ' A connection the caller opened (the import, with its transactions) stays open.
            If Not WasOpen Then DBCon.Close()
        End Try

        Application.DoEvents() 'we have time here to look for changes.  Just for fun
        ' Merging the written change set back before AcceptChanges brings in any values the
        ' adapter set on those rows, then every row in the source table is marked Unchanged, which
        ' the composition sweeps elsewhere depend on.
        table.Merge(NewTable)
        table.AcceptChanges()
        NewTable.Dispose()
        WriteTableUpdates = True
    End Function

    ''' <summary>
    ''' Inserts a new buffer and its BufferComposition rows; returns the new ID, or 0 when any step
    ''' fails, in which case the buffer row is removed again if it was written.
    ''' </summary>
    Friend Function SaveBufferRecord(buffr As CBuffer) As Long
        'This always returns a new Id
        Dim R As DataRow
        R = BufferTable.NewRow()
        Dim ID As Long
        Dim VALS(21) As Object
        Call FillIdSequenceTable()
        ' For example, a returned value of 17 gives the new buffer ID 18.
        ID = GetHighestID("Buffers") + 1 'sets auto incr field value
        VALS(0) = ID
        VALS(1) = buffr.BufferName
        VALS(2) = buffr.RhoIn
        VALS(3) = buffr.RhoInT
        VALS(4) = buffr.RhoCalc
        VALS(5) = buffr.RhoState
        VALS(6) = buffr.ViscosityIn
        VALS(7) = buffr.ViscosityInT
        VALS(8) = buffr.ViscosityCalc
        VALS(9) = buffr.ViscosityState
        VALS(10) = buffr.RefrIndexIn
        VALS(11) = buffr.RefrIndexInT
        VALS(12) = buffr.RefrIndexInLambda
        VALS(13) = buffr.RefrIndexCalc
        VALS(14) = buffr.RIState
        VALS(15) = buffr.pH
        VALS(16) = buffr.IsHeavy
        VALS(17) = buffr.FractionD2O
        VALS(18) = buffr.FractionD2O18
        VALS(19) = buffr.FractionH2O18
        VALS(20) = 1
        VALS(21) = Now

        Try
            BufferTable.BeginLoadData()
            ' Upsert keeps the loaded row in the Added state when it is new, so GetChanges in
            ' WriteTableUpdates picks it up for insertion; an option that marked it Unchanged
            ' would never reach the database.
            R = BufferTable.LoadDataRow(VALS, LoadOption.Upsert)
            BufferTable.EndLoadData()
        Catch ex As Exception
            MsgBox("Error: " & Err.Description & " during Buffer record write routine.", MsgBoxStyle.Exclamation, TheProgram)
            ' Reloading the table drops whatever the failed load left behind, and Exit Function
            ' returns 0 because no result was assigned.
            Call FillBufferTable() 'To protect from CBuffer ID updates so that the table doesn't update.
            Exit Function
        End Try

        If WriteTableUpdates(BufferTable, "Buffers") = False Then
            Dim errs() As DataRow
            errs = BufferTable.GetErrors()
            If UBound(errs) > -1 Then
                MsgBox("Error: " & errs(0).RowError & " during Buffer record write routine.", MsgBoxStyle.Exclamation, TheProgram)
            End If
            Call FillBufferTable()
            Exit Function
        Else 'Buffer table sucessfully updated, now update Buffer Composition table
            ' A buffer with no solutes is saved with no composition rows at all.
            If buffr.Solutes.Count > 0 Then
                Dim solute As CSolute
                Dim ID1 As Long
                Dim i As Integer
                Dim SoluteMissing As Boolean = False

                ' Composition ids run upward from this value, one per solute, in the order of the
                ' Solutes collection.
                ID1 = GetHighestID("BufferComposition")
                For Each solute In buffr.Solutes
                    R = BufferCompositionTable.NewRow
                    ID1 = ID1 + 1
                    R.Item("id") = ID1
                    R.Item("BufferId") = ID
                    ' A linear scan by name; when no row matches, the loop ends with i equal to
                    ' the row count.
                    For i = 0 To SolutesTable.Rows.Count - 1
                        If SolutesTable.Rows(i)("Name") = solute.Name Then Exit For
                    Next
                    ' With five solute rows and no match i is 5, which is past the last index 4,
                    ' so the solute is treated as missing.
                    If i > SolutesTable.Rows.Count - 1 Then
                        MsgBox("Unable to locate solute with name =" & solute.Name & " in the solutes table, aborting buffer composition write.", MsgBoxStyle.Exclamation, TheProgram)
                        SoluteMissing = True
                        Exit For
                    End If
                    R.Item("SoluteId") = SolutesTable.Rows(i)("id")
                    R.Item("Concentration") = solute.Concentration
                    R.Item("Units") = solute.ConcentrationUnits
                    R.Item("Molarity") = solute.Molarity
                    R.Item("Active") = 1
                    R.Item("Modified") = Now
                    BufferCompositionTable.Rows.Add(R)
                Next
                ' A missing solute skips the write entirely; otherwise a failed composition write
                ' takes the same rollback path.
                If SoluteMissing OrElse WriteTableUpdates(BufferCompositionTable, "BufferComposition") = False Then
                    Dim errs() As DataRow
                    errs = BufferCompositionTable.GetErrors()
                    If UBound(errs) > -1 Then
                        MsgBox("Error: " & errs(0).RowError & " during buffer composition records writing routine.", MsgBoxStyle.Exclamation, TheProgram)
                    End If
                    ' Discards the composition rows added in this pass before the parent buffer
                    ' row is removed.
                    BufferCompositionTable.RejectChanges()
                    'Need to back out the previously stored Buffer record for this solution, since something went wrong.
                    Dim Index As Integer
                    ' Finds the just-inserted buffer row by its key, stepping over rows whose key
                    ' is DBNull.
                    For Index = 0 To BufferTable.Rows.Count - 1
                        If Not IsDBNull(BufferTable.Rows(Index).ItemArray(0)) Then
                            If BufferTable.Rows(Index).ItemArray(0) = ID Then Exit For
                        End If
                    Next
                    ' Deleting the row and writing the table again removes the buffer from the
                    ' database, so a buffer is not left without its composition.
                    If BufferTable.Rows(Index).ItemArray(0) = ID Then BufferTable.Rows(Index).Delete()
                    Index = WriteTableUpdates(BufferTable, "Buffers")
                    Call FillBufferTable()
                    Exit Function
                End If
            Else
                'There are no solutes?  Not sure how this can happen, but if it does None should be active solute in table (or created).
            End If
        End If

        ' The object receives its ID only after both the buffer and its composition have been
        ' written.
        buffr.ID = ID
        SaveBufferRecord = ID
        Call FillBufferTable() 'and reload the table again.
    End Function

    ''' <summary>
    ''' Writes an edited buffer back to Buffers, then updates, adds and deletes its
    ''' BufferComposition rows so they match the buffer's solute list.
    ''' </summary>
    Friend Sub UpdateBufferRecord(bufr As CBuffer)
        Dim R As DataRow
        Dim i As Integer
        Dim SoluteCompRows() As DataRow

        R = BufferTable.Rows.Find(bufr.ID)
        i = BufferTable.Rows.IndexOf(R)
        R(1) = bufr.BufferName
        R(2) = bufr.RhoIn
        R(3) = bufr.RhoInT
        R(4) = bufr.RhoCalc
        R(5) = bufr.RhoState
        R(6) = bufr.ViscosityIn
        R(7) = bufr.ViscosityInT
        R(8) = bufr.ViscosityCalc
        R(9) = bufr.ViscosityState
        R(10) = bufr.RefrIndexIn
        R(11) = bufr.RefrIndexInT
        R(12) = bufr.RefrIndexInLambda
        R(13) = bufr.RefrIndexCalc
        R(14) = bufr.RIState
        R(15) = bufr.pH
        R(16) = bufr.IsHeavy
        R(17) = bufr.FractionD2O
        R(18) = bufr.FractionD2O18
        R(19) = bufr.FractionH2O18
        R(20) = 1
        R(21) = Now

        If WriteTableUpdates(BufferTable, "Buffers") = False Then
            Exit Sub
        Else
            Call FillBufferTable() 'reload the buffer table in default dataset to include last update
            'Now time to add the composition records
            If bufr.Solutes.Count > 0 Then
                Dim Comp As CSolute
                ' The buffer's existing composition rows, which are updated in place and then
                ' swept for deletion if no solute claimed them.
                SoluteCompRows = BufferCompositionTable.Select("BufferId = " & bufr.ID.ToString, "SoluteID ASC") 'sort by solute ID to increase br comparison speed by starting with lowest solute ndex number soonest.
                R = BufferCompositionTable.NewRow
                Call FillIdSequenceTable()
                Dim RecordID As Long = GetHighestID("BufferComposition")
                Dim FoundRow As Boolean
                Dim SearchRows() As DataRow
                Dim NewSoluteID As Long
                Dim SoluteID As Long


                For Each Comp In bufr.Solutes
                    FoundRow = False
                    ' Apostrophes in the solute name are doubled so the Select filter literal
                    ' stays intact; an unknown name rejects all composition edits and leaves the
                    ' method, with the buffer row already written.
                    SearchRows = SolutesTable.Select("[Name] = '" & Comp.Name.Replace("'", "''") & "'")
                    If SearchRows IsNot Nothing AndAlso SearchRows.Length > 0 Then
                        SoluteID = SearchRows(0).Item("Id")
                    Else
                        MsgBox("Unable to locate solute with name =" & Comp.Name & " in the solutes table, aborting solutes update.", MsgBoxStyle.Exclamation, TheProgram)
                        BufferCompositionTable.RejectChanges()
                        Exit Sub
                    End If
                    For Each R In SoluteCompRows
                        If R("SoluteId") = SoluteID Then
                            R("Concentration") = Comp.Concentration
                            R("Units") = Comp.ConcentrationUnits
                            R("Molarity") = Comp.Molarity
                            ' Forcing Modified keeps a matched row out of the deletion sweep even
                            ' when concentration, units and molarity are unchanged.
                            If Not R.RowState = DataRowState.Modified Then
                                R.SetModified()
                            End If
                            FoundRow = True
                            Exit For
                        End If
                    Next
                    If Not FoundRow Then 'We have a newly added Solute type in the buffer
                        Dim NewRow As DataRow = BufferCompositionTable.NewRow
                        RecordID += 1
                        NewRow.Item("id") = RecordID
                        NewRow.Item("BufferId") = bufr.ID
                        NewRow.Item("SoluteId") = SoluteID
                        NewRow.Item("Concentration") = Comp.Concentration
                        NewRow.Item("Units") = Comp.ConcentrationUnits
                        NewRow.Item("Molarity") = Comp.Molarity
                        NewRow.Item("Active") = 1
                        NewRow.Item("Modified") = Now
                        BufferCompositionTable.Rows.Add(NewRow)
                    End If
                Next
                ' Any composition row still Unchanged belongs to a solute no longer in the buffer
                ' and is deleted before the write.
                For Each R In SoluteCompRows 'For each row in Buffer 
                    If R.RowState = DataRowState.Unchanged Then R.Delete() 'need to delete unfound solutes
                Next
                Call WriteTableUpdates(BufferCompositionTable, "BufferComposition")
                Call FillBufferCompositionTable()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Inserts a new velocity experiment row and returns its ID, or 0 if loading or writing fails;
    ''' no composition rows are involved.
    ''' </summary>
    Friend Function SaveVelExptRecord(expt As CVelocityExperiment) As Long
        Dim R As DataRow
        R = VelExptTable.NewRow()
        Dim ID, NewExptID As Long
        Dim VALS(36) As Object
        Call FillIdSequenceTable()
        ID = GetHighestID("VelocExperiment") + 1 'sets auto incr field value
        VALS(0) = ID
        VALS(1) = expt.ExperimentName
        VALS(2) = expt.ExpDate
        VALS(3) = expt.Temperature
        VALS(4) = expt.Concentration
        VALS(5) = expt.ExperimentType
        VALS(6) = expt.Sstar
        VALS(7) = expt.SState
        VALS(8) = expt.S20w
        VALS(9) = expt.S20wState
        VALS(10) = expt.S020wState
        VALS(11) = expt.Ks
        VALS(12) = expt.KsState
        VALS(13) = expt.Dstar
        VALS(14) = expt.DState
        VALS(15) = expt.D20w
        VALS(16) = expt.D20wState
        VALS(17) = expt.D020wState
        VALS(18) = expt.KD
        VALS(19) = expt.KDState
        VALS(20) = expt.MW
        VALS(21) = expt.MWState
        VALS(22) = expt.Mb
        VALS(23) = expt.MbState
        VALS(24) = expt.RStokes
        VALS(25) = expt.RStokesState
        VALS(26) = expt.Vbar
        VALS(27) = expt.Rho
        VALS(28) = expt.Viscosity
        ' Only positive link IDs are stored; otherwise the slot gets Nothing, marking the link as
        ' absent.
        If expt.SampleID > 0 Then
            VALS(29) = expt.SampleID
        Else
            VALS(29) = Nothing
        End If
        If expt.BufferID > 0 Then
            VALS(30) = expt.BufferID
        Else
            VALS(30) = Nothing
        End If
        If expt.EquilibriumExptID > 0 Then
            VALS(31) = expt.EquilibriumExptID
        Else
            VALS(31) = Nothing
        End If
        If expt.DiffusionExptID > 0 Then
            VALS(32) = expt.DiffusionExptID
        Else
            VALS(32) = Nothing
        End If
        If expt.s_DilutionSeriesID > 0 Then
            VALS(33) = expt.s_DilutionSeriesID
        Else
            VALS(33) = Nothing
        End If
        If expt.D_DilutionSeriesID > 0 Then
            VALS(34) = expt.D_DilutionSeriesID
        Else
            VALS(34) = Nothing
        End If

        VALS(35) = 1
        VALS(36) = Now

        Try
            VelExptTable.BeginLoadData()
            ' Upsert leaves a new row in the Added state so the following WriteTableUpdates call
            ' inserts it.
            R = VelExptTable.LoadDataRow(VALS, LoadOption.Upsert)
            VelExptTable.EndLoadData()
        Catch ex As Exception
            MsgBox("Error: " & Err.Description & " during Velocity Experiment record write routine.", MsgBoxStyle.Exclamation, TheProgram)
            Call FillVelExptTable() 'To protect from CBuffer ID updates so that the table doesn't update.
            ' Returns 0 after reloading the table, discarding the partially loaded row.
            Exit Function
        End Try

        If WriteTableUpdates(VelExptTable, "VelocExperiment") = False Then
            Dim errs() As DataRow
            errs = VelExptTable.GetErrors()
            If UBound(errs) > -1 Then
                MsgBox("Error: " & errs(0).RowError & " during Velocity Experiment record write routine.", MsgBoxStyle.Exclamation, TheProgram)
            End If
            Call FillVelExptTable()
            Exit Function
        End If

        ' The object's ID is set only after the database write has succeeded.
        expt.ID = ID
        SaveVelExptRecord = ID
        Call FillVelExptTable() 'and reload the table again.
    End Function

    ''' <summary>
    ''' Copies an edited velocity experiment back into its row by column position and writes the
    ''' change; the table is reloaded only when the write succeeds.
    ''' </summary>
    Friend Sub UpdateVelExptRecord(expt As CVelocityExperiment)
        'Note - composition table does not need to be updated for experimental data recorsd.
        Dim R As DataRow
        Dim i As Integer

        R = VelExptTable.Rows.Find(expt.ID)
        i = VelExptTable.Rows.IndexOf(R)
        R(1) = expt.ExperimentName
        R(2) = expt.ExpDate
        R(3) = expt.Temperature
        R(4) = expt.Concentration
        R(5) = expt.ExperimentType
        R(6) = expt.Sstar
        R(7) = expt.SState
        R(8) = expt.S20w
        R(9) = expt.S20wState
        R(10) = expt.S020wState
        R(11) = expt.Ks
        R(12) = expt.KsState
        R(13) = expt.Dstar
        R(14) = expt.DState
        R(15) = expt.D20w
        R(16) = expt.D20wState
        R(17) = expt.D020wState
        R(18) = expt.KD
        R(19) = expt.KDState
        R(20) = expt.MW
        R(21) = expt.MWState
        R(22) = expt.Mb
        R(23) = expt.MbState
        R(24) = expt.RStokes
        R(25) = expt.RStokesState
        R(26) = expt.Vbar
        R(27) = expt.Rho
        R(28) = expt.Viscosity
        ' Zero or negative link IDs are stored as DBNull, so only positive values link the
        ' experiment to another record.
        If expt.SampleID > 0 Then
            R(29) = expt.SampleID
        Else
            R(29) = System.DBNull.Value
        End If
        If expt.BufferID > 0 Then
            R(30) = expt.BufferID
        Else
            R(30) = System.DBNull.Value
        End If
        If expt.EquilibriumExptID > 0 Then
            R(31) = expt.EquilibriumExptID
        Else
            R(31) = System.DBNull.Value
        End If
        If expt.DiffusionExptID > 0 Then
            R(32) = expt.DiffusionExptID
        Else
            R(32) = System.DBNull.Value
        End If
        If expt.s_DilutionSeriesID > 0 Then
            R(33) = expt.s_DilutionSeriesID
        Else
            R(33) = System.DBNull.Value
        End If
        If expt.D_DilutionSeriesID > 0 Then
            R(34) = expt.D_DilutionSeriesID
        Else
            R(34) = System.DBNull.Value
        End If
        R(35) = 1
        R(36) = Now

        If WriteTableUpdates(VelExptTable, "VelocExperiment") = False Then
            Exit Sub
        Else
            Call FillVelExptTable() 'reload the Expt table in default dataset to include last update
        End If
    End Sub
    ''' <summary>
    ''' Inserts a new equilibrium experiment row and returns its ID, or 0 when the load or the write
    ''' fails.
    ''' </summary>
    Friend Function SaveEqExptRecord(expt As EqExperimentClass) As Long
        Dim R As DataRow
        R = EqExptTable.NewRow()
        Dim ID, NewExptID As Long
        Dim VALS(14) As Object
        Call FillIdSequenceTable()
        ID = GetHighestID("EquilExperiment") + 1 'sets auto incr field value
        VALS(0) = ID
        VALS(1) = expt.ExperimentName
        VALS(2) = expt.ExpDate
        VALS(3) = expt.Temperature
        VALS(4) = expt.RPM
        VALS(5) = expt.EquilibriumData
        VALS(6) = expt.EquilibriumUnits
        VALS(7) = expt.Vbar
        VALS(8) = expt.Rho
        ' Each link to a sample, buffer or other experiment is stored only when positive;
        ' otherwise the slot gets Nothing.
        If expt.SampleID > 0 Then
            VALS(9) = expt.SampleID
        Else
            VALS(9) = Nothing
        End If
        If expt.BufferID > 0 Then
            VALS(10) = expt.BufferID
        Else
            VALS(10) = Nothing
        End If
        If expt.VelocityExptID > 0 Then
            VALS(11) = expt.VelocityExptID
        Else
            VALS(11) = Nothing
        End If
        If expt.DiffusionExptID > 0 Then
            VALS(12) = expt.DiffusionExptID
        Else
            VALS(12) = Nothing
        End If
        VALS(13) = 1
        VALS(14) = Now


        Try
            EqExptTable.BeginLoadData()
            ' As in the other save routines, Upsert keeps a new row Added so it is inserted by the
            ' next write.
            R = EqExptTable.LoadDataRow(VALS, LoadOption.Upsert)
            EqExptTable.EndLoadData()
        Catch ex As Exception
            MsgBox("Error: " & Err.Description & " during Equilibrium Experiment record write routine.", MsgBoxStyle.Exclamation, TheProgram)
            Call FillEqExptTable() 'To protect from CBuffer ID updates so that the table doesn't update.
            Exit Function
        End Try

        If WriteTableUpdates(EqExptTable, "EquilExperiment") = False Then
            Dim errs() As DataRow
            errs = EqExptTable.GetErrors()
            If UBound(errs) > -1 Then
                MsgBox("Error: " & errs(0).RowError & " during Equilibrium Experiment record write routine.", MsgBoxStyle.Exclamation, TheProgram)
            End If
            Call FillEqExptTable()
            Exit Function
        End If

        expt.ID = ID
        SaveEqExptRecord = ID
        Call FillEqExptTable() 'and reload the table again.
    End Function

    ''' <summary>
    ''' Copies an edited equilibrium experiment back into its row by column position and writes the
    ''' change, storing DBNull for any link ID that is not positive.
    ''' </summary>
    Friend Sub UpdateEqExptRecord(expt As EqExperimentClass)
        'Note - composition table does not need to be updated for experimental data recorsd.
        Dim R As DataRow
        Dim i As Integer

        R = EqExptTable.Rows.Find(expt.ID)
        i = EqExptTable.Rows.IndexOf(R)
        R(1) = expt.ExperimentName
        R(2) = expt.ExpDate
        R(3) = expt.Temperature
        R(4) = expt.RPM
        R(5) = expt.EquilibriumData
        R(6) = expt.EquilibriumUnits
        R(7) = expt.Vbar
        R(8) = expt.Rho
        If expt.SampleID > 0 Then
            R(9) = expt.SampleID
        Else
            R(9) = System.DBNull.Value
        End If
        If expt.BufferID > 0 Then
            R(10) = expt.BufferID
        Else
            R(10) = System.DBNull.Value
        End If
        If expt.VelocityExptID > 0 Then
            R(11) = expt.VelocityExptID
        Else
            R(11) = System.DBNull.Value
        End If
        If expt.DiffusionExptID > 0 Then
            R(12) = expt.DiffusionExptID
        Else
            R(12) = System.DBNull.Value
        End If
        R(13) = 1
        R(14) = Now

        ' A failed write leaves the row's edits pending and skips the reload.
        If WriteTableUpdates(EqExptTable, "EquilExperiment") = False Then
            Exit Sub
        Else
            Call FillEqExptTable() 'reload the Expt table in default dataset to include last update
        End If
    End Sub

End Module
