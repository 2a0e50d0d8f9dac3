Imports System.Data.OleDb
Imports System.Data.SQLite

Partial Public Class frmDbImport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Imports phyconst.mdb and sednterp.mdb from OldDBPath into the current database in a
    ''' fixed order: amino acids, conjugates, denaturants, extinction, solute density and
    ''' viscosity, new solutes, samples with their compositions, buffers with their
    ''' compositions, experiments, results, and then program defaults. Later steps find their
    ''' parents by name in tables filled by earlier steps, so the order must stay. Each old row
    ''' is flagged Imported once it has been handled.
    ''' </summary>
    Friend Sub ImportVersion1Database()

        ' oldds holds the phyconst.mdb tables, and newds holds the sednterp.mdb tables.
        Dim oldds As New DataSet
        Dim newds As New DataSet

        Dim oldamino As DataTable
        Dim oldconjugates As DataTable
        Dim olddenaturants As DataTable
        Dim oldextinctions As DataTable
        Dim oldrhos As DataTable
        Dim oldviscs As DataTable

        Dim oldbuffers As DataTable
        Dim oldbuffercompositions As DataTable
        Dim oldsamples As DataTable
        Dim oldpeptidecompositions As DataTable
        Dim oldconjugatecompositions As DataTable
        Dim oldexperiments As DataTable
        Dim oldresults As DataTable

        Dim strSelect As String = ""
        Dim currentrow As DataRow = Nothing

        Dim id As Long
        Dim i, rows, j As Integer
        Dim found As Boolean
        Dim counter As Integer

        Dim dbtransaction As SQLiteTransaction = Nothing
        Dim olddbtransaction As OleDbTransaction = Nothing

        Dim TableBase As String = ""

        Try
            'first check to make sure that the old database exists in the folder named after it
            If Dir$(OldDBPath & "\phyconst.mdb") = "" Then
                MsgBox("Did not find the file phyconst.mdb in the folder " & OldDBPath, MsgBoxStyle.Critical, TheProgram)
                Exit Sub
            End If

            'next open the current database
            OpenDB("")

            'Start with the physical constants database tables. 
            If chkImportNewPhyConsts.Checked Or chkKeepAmino.Checked Or chkKeepConjugates.Checked Or chkKeepDenaturants.Checked _
                    Or chkKeepDensity.Checked Or chkKeepExtinction.Checked Or chkKeepViscosity.Checked Then

                rtbLog.AppendBoldTextLine("Reading tables from the old physical constants database (phyconst.mdb)...")
                rtbLog.AppendTextLine("")

                ' Create an OleDb data adapter
                OldDBCon.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & OldDBPath & "\phyconst.mdb"

                ' Open the connection if needed.
                If OldDBCon.State = ConnectionState.Closed Or OldDBCon.State = ConnectionState.Broken Then OldDBCon.Open()
                OldDBCommand.Connection = OldDBCon

                ' Query database for amino acid info
                strSelect = "SELECT * FROM Amino ORDER BY Namethree"
                Using oleDA As OleDbDataAdapter = New OleDbDataAdapter(strSelect, OldDBCon)
                    ' Fill a table in the DataSet
                    oleDA.Fill(oldds, "amino")
                    oldamino = oldds.Tables("amino")
                End Using 'the end of the update adapter usage block disposes of it...

                ' Query database for conjugates info
                strSelect = "SELECT * FROM conjugates ORDER BY Name"
                Using oleDA As OleDbDataAdapter = New OleDbDataAdapter(strSelect, OldDBCon)
                    ' Fill a table in the DataSet
                    oleDA.Fill(oldds, "conjugates")
                    oldconjugates = oldds.Tables("conjugates")
                End Using 'the end of the update adapter usage block disposes of it...

                ' Query database for denaturants info
                strSelect = "SELECT * FROM denature ORDER BY Name"
                Using oleDA As OleDbDataAdapter = New OleDbDataAdapter(strSelect, OldDBCon)
                    ' Fill a table in the DataSet
                    oleDA.Fill(oldds, "denature")
                    olddenaturants = oldds.Tables("denature")
                End Using 'the end of the update adapter usage block disposes of it...

                ' Query database for extinction info
                strSelect = "SELECT * FROM extinction ORDER BY Name, nm"
                Using oleDA As OleDbDataAdapter = New OleDbDataAdapter(strSelect, OldDBCon)
                    ' Fill a table in the DataSet
                    oleDA.Fill(oldds, "extinction")
                    oldextinctions = oldds.Tables("extinction")
                End Using 'the end of the update adapter usage block disposes of it...

                ' Query database for solute density info
                strSelect = "SELECT * FROM rhoseries ORDER BY Name"
                Using oleDA As OleDbDataAdapter = New OleDbDataAdapter(strSelect, OldDBCon)
                    ' Fill a table in the DataSet
                    oleDA.Fill(oldds, "rhoseries")
                    oldrhos = oldds.Tables("rhoseries")
                End Using 'the end of the update adapter usage block disposes of it...

                ' Query database for solute viscosity info
                strSelect = "SELECT * FROM viscseries ORDER BY Name"
                Using oleDA As OleDbDataAdapter = New OleDbDataAdapter(strSelect, OldDBCon)
                    ' Fill a table in the DataSet
                    oleDA.Fill(oldds, "viscseries")
                    oldviscs = oldds.Tables("viscseries")
                End Using 'the end of the update adapter usage block disposes of it...

                ' start a transaction to speed up the multiple updates
                olddbtransaction = OldDBCon.BeginTransaction()
                ' The OLE DB provider refuses to run a command on a connection that has a
                ' pending local transaction unless the command carries that transaction.
                ' OldDBCommand must therefore be enlisted before the table structure changes
                ' run.
                OldDBCommand.Transaction = olddbtransaction

                ' next update the table structures to include a new logical column
                AddImportedColumn(oldamino, "amino")
                AddImportedColumn(oldconjugates, "conjugates")
                AddImportedColumn(olddenaturants, "denature")
                AddImportedColumn(oldextinctions, "extinction")
                AddImportedColumn(oldrhos, "rhoseries")
                AddImportedColumn(oldviscs, "viscseries")

                ' Commit the transaction
                olddbtransaction.Commit()
                olddbtransaction.Dispose()

            End If

            ' Populate the highest id table
            FillIdSequenceTable()

            ' now add the tables from the two dataset into the current database, making note of any columns in the old table
            ' that no longer exist in the new table, and vice versa. If the tables are empty just add the table data without 
            ' checking for name conflicts

            ' First amino acids
            '-------------------------------------------------------------------------------------------------------------------------------
            rtbLog.SelectionHangingIndent = LogIndent
            If chkImportNewPhyConsts.Checked Or chkKeepAmino.Checked Then
                rtbLog.AppendBoldTextLine("Working on old amino acid table...")
                rtbLog.SelectionIndent = LogIndent

                rows = AminoTable.Rows.Count    'the number of rows in the current database
                ' New keys start one above the highest existing id and advance only when a row
                ' is added.
                id = GetHighestID("Amino") + 1  'the next unique primary key/id number for possible imports
                currentrow = oldamino.NewRow
                counter = 0

                For Each currentrow In oldamino.Rows ' cycle through all of the old amino acid records

                    ' if the record has already been imported, then skip it, otherwise import it
                    If IsDBNull(currentrow("Imported")) Then currentrow("Imported") = False

                    If chkIgnore.Checked And currentrow("Imported") <> 0 Then ' check to see if indicated as already imported
                        rtbLog.AppendTextLine("Amino acid '" & currentrow("namethree") & "' has already been imported and therefore will be skipped.")
                    Else ' see if it already exists in the current database
                        found = False 'tracks whether or not the amino acid of interest already exists in the current database

                        ' rows was counted before this loop, so matching covers only the rows
                        ' that were in the current table when the step started. Rows added by
                        ' this pass are never searched.
                        For i = 0 To rows - 1 'loop over extant amino acid names
                            If UCase$(AminoTable.Rows(i)("namethree")) = UCase$(currentrow("namethree")) Then
                                found = True : Exit For
                            End If
                        Next i

                        ' After Exit For, i keeps the index of the matched row, and the update
                        ' branch writes through Rows(i). Nothing may reuse i between the
                        ' search and those writes.
                        If found Then ' Update data for the current amino acid using the old values

                            ' With chkKeepAmino the matched row is overwritten with the old
                            ' values; without it the current values stay.
                            If chkKeepAmino.Checked Then
                                ' check for nulls
                                If Not IsDBNull(currentrow("name")) Then AminoTable.Rows(i)("name") = currentrow("name")
                                AminoTable.Rows(i)("nameone") = currentrow("nameone")
                                AminoTable.Rows(i)("Mr") = currentrow("Mr")
                                AminoTable.Rows(i)("vbar") = currentrow("vbar")
                                AminoTable.Rows(i)("Hiph7") = currentrow("Hiph7")
                                AminoTable.Rows(i)("Hiph4") = currentrow("Hiph4")
                                AminoTable.Rows(i)("extinction280") = currentrow("extinction")
                                AminoTable.Rows(i)("charge") = currentrow("charge")
                                AminoTable.Rows(i)("pKa") = currentrow("pKa")
                                ' Only these four codes get HasSpectrum 1. The same four are
                                ' renamed when extinction rows are matched.
                                If currentrow("namethree") = "PHE" Or currentrow("namethree") = "TYR" Or _
                                   currentrow("namethree") = "TRP" Or currentrow("namethree") = "CY2" Then
                                    AminoTable.Rows(i)("HasSpectrum") = 1
                                Else
                                    AminoTable.Rows(i)("HasSpectrum") = 0
                                End If
                                ' Forces the row into the update batch even if the assignments
                                ' left it Unchanged. The guard skips rows that are already
                                ' Modified.
                                If AminoTable.Rows(i).RowState <> DataRowState.Modified Then AminoTable.Rows(i).SetModified()

                                rtbLog.AppendBoldTextLine("Amino acid '" & currentrow("namethree") & "' exists in the current database, but will be updated to match the old database.")
                                currentrow("Imported") = True
                                counter = counter + 1

                            Else
                                ' The old row is flagged even though nothing is written, so a
                                ' later run with chkIgnore skips it.
                                currentrow("Imported") = True
                                rtbLog.AppendTextLine("Amino acid '" & currentrow("namethree") & "' exists in the current database and therefore will not be imported.")
                            End If

                        ElseIf chkImportNewPhyConsts.Checked Then 'add the old amino acid record to the current database

                            ' create a new data row object
                            Dim CurrentTableRow As DataRow = AminoTable.NewRow()

                            ' populate the fields. Note that an exception will be thrown if a violation of the primary key or unique constraints
                            CurrentTableRow("name") = currentrow("name")
                            CurrentTableRow("namethree") = currentrow("namethree")
                            CurrentTableRow("nameone") = currentrow("nameone")
                            CurrentTableRow("Mr") = currentrow("Mr")
                            CurrentTableRow("vbar") = currentrow("vbar")
                            CurrentTableRow("Hiph7") = currentrow("Hiph7")
                            CurrentTableRow("Hiph4") = currentrow("Hiph4")
                            CurrentTableRow("extinction280") = currentrow("extinction")
                            CurrentTableRow("charge") = currentrow("charge")
                            CurrentTableRow("pKa") = currentrow("pKa")
                            CurrentTableRow("active") = 1
                            CurrentTableRow("modified") = Now()

                            ' next write the unique primary key/identification number in the row
                            CurrentTableRow("ID") = id

                            ' add the row to the current table
                            AminoTable.Rows.Add(CurrentTableRow)

                            ' mark the imported record as imported
                            currentrow("Imported") = True

                            ' next write to the log file
                            rtbLog.AppendBoldTextLine("Amino acid '" & currentrow("namethree") & "' does not exist in the current database and therefore will be imported.")

                            id = id + 1 'increment to the next unique primary key
                            counter = counter + 1 'increment to the number of rows added to the table

                        End If

                    End If

                Next 'next amino acid to be imported

                LogTableUpdates("Amino Acids", counter)
                ' finally update the Amino Acids table from the current database
                If WriteTableUpdates(AminoTable, "Amino") Then
                    WriteOldTableUpdates(oldamino, "Amino")
                Else ' it failed resync available data tables
                    FillSampleDataSet()
                End If

            End If
            '-------------------------------------------------------------------------------------------------------------------------------

            ' Next do the conjugates data table
            '-------------------------------------------------------------------------------------------------------------------------------
            If chkImportNewPhyConsts.Checked Or chkKeepConjugates.Checked Then
                rtbLog.SelectionIndent = 0
                rtbLog.AppendTextLine("")
                rtbLog.AppendBoldTextLine("Working on old conjugates table...")
                rtbLog.SelectionIndent = LogIndent

                rows = ConjugatesTable.Rows.Count
                id = GetHighestID("Conjugates") + 1
                currentrow = oldconjugates.NewRow
                counter = 0

                For Each currentrow In oldconjugates.Rows ' cycle through all of the old conjugate records
                    ' Noncovalent conjugates are no longer supported!!
                    If currentrow("covalent") = 0 Then
                        rtbLog.AppendTextLine("Conjugate '" & currentrow("name") & "' is a 'non-covalent' conjugate, which is no longer supported, so it will not be imported.")
                        currentrow("Imported") = False

                    Else ' Covalent conjugate...
                        ' if the record has already been imported, then skip it, otherwise import it
                        If IsDBNull(currentrow("Imported")) Then currentrow("Imported") = False

                        If chkIgnore.Checked And currentrow("Imported") <> 0 Then ' check to see if indicated as already imported
                            rtbLog.AppendTextLine("Conjugate '" & currentrow("name") & "' has already been imported and therefore will be skipped.")
                        Else
                            found = False 'tracks whether or not the name of interest already exists in the current database

                            For i = 0 To rows - 1 'loop over extant conjugate names
                                If RTrim$(UCase$(ConjugatesTable.Rows(i)("name"))) = RTrim$(UCase$(currentrow("name"))) Then
                                    found = True : Exit For
                                End If
                            Next i

                            If found Then ' Update data for the current database using the old values

                                If chkKeepConjugates.Checked Then
                                    ' check for nulls
                                    If Not IsDBNull(currentrow("Mr")) Then ConjugatesTable.Rows(i)("Mr") = currentrow("Mr")
                                    If Not IsDBNull(currentrow("vbar")) Then ConjugatesTable.Rows(i)("vbar") = currentrow("vbar")
                                    ConjugatesTable.Rows(i)("Hiph7") = currentrow("Hiph7")
                                    ConjugatesTable.Rows(i)("Hiph4") = currentrow("Hiph4")
                                    ConjugatesTable.Rows(i)("extinction280") = currentrow("extinction")
                                    ConjugatesTable.Rows(i)("charge") = currentrow("charge")
                                    ConjugatesTable.Rows(i)("pKa") = currentrow("pKa")
                                    ConjugatesTable.Rows(i)("carbo") = currentrow("carbo")
                                    If ConjugatesTable.Rows(i).RowState <> DataRowState.Modified Then ConjugatesTable.Rows(i).SetModified()

                                    rtbLog.AppendBoldTextLine("Conjugate '" & currentrow("name") & "' exists in the current database, but will be updated to match the old database.")
                                    currentrow("Imported") = True
                                    counter = counter + 1

                                Else ' keep current data, and log that old database record was not imported
                                    currentrow("Imported") = True 'mark as imported
                                    rtbLog.AppendTextLine("Conjugate '" & currentrow("name") & "' exists in the current database and therefore will not be imported.")
                                End If

                            ElseIf chkImportNewPhyConsts.Checked Then 'add the old record to the current database

                                ' create a new data row object
                                Dim CurrentTableRow As DataRow = ConjugatesTable.NewRow()

                                ' populate the fields. Note that an exception will be thrown if a violation of the primary key or unique constraints
                                CurrentTableRow("id") = id
                                CurrentTableRow("name") = currentrow("name")
                                CurrentTableRow("mr") = currentrow("Mr")
                                CurrentTableRow("vbar") = currentrow("vbar")
                                CurrentTableRow("Hiph7") = currentrow("Hiph7")
                                CurrentTableRow("Hiph4") = currentrow("Hiph4")
                                CurrentTableRow("Extinction280") = currentrow("extinction")
                                CurrentTableRow("charge") = currentrow("charge")
                                CurrentTableRow("pKa") = currentrow("pKa")
                                CurrentTableRow("carbo") = currentrow("carbo")
                                CurrentTableRow("HasSpectrum") = 0
                                CurrentTableRow("active") = 1
                                CurrentTableRow("modified") = Now()

                                ' add the row to the current table
                                ConjugatesTable.Rows.Add(CurrentTableRow)

                                ' mark the old database record as having been imported
                                currentrow("Imported") = True

                                ' next write to the log file
                                rtbLog.AppendBoldTextLine("Conjugate '" & currentrow("name") & "' does not exist in the current database and therefore will be imported.")

                                id = id + 1 'increment to the next unique primary key
                                counter = counter + 1 'increment to the number of rows added to the table

                            End If

                        End If
                    End If

                Next

                LogTableUpdates("Conjugates", counter)

                ' finally update the Conjugates table from the current database
                If WriteTableUpdates(ConjugatesTable, "Conjugates") Then
                    WriteOldTableUpdates(oldconjugates, "Conjugates")
                Else ' it failed resync available data tables
                    FillSampleDataSet()
                End If

            End If
            '-------------------------------------------------------------------------------------------------------------------------------

            ' Next denaturants data table
            '-------------------------------------------------------------------------------------------------------------------------------

            If chkImportNewPhyConsts.Checked Or chkKeepDenaturants.Checked Then
                rtbLog.SelectionIndent = 0
                rtbLog.AppendTextLine("")
                rtbLog.AppendBoldTextLine("Working on old denaturants table...")
                rtbLog.SelectionIndent = LogIndent

                rows = DenaturantsTable.Rows.Count
                id = GetHighestID("Denaturant") + 1

                currentrow = olddenaturants.NewRow
                counter = 0

                For Each currentrow In olddenaturants.Rows ' cycle through all of the old denaturant records

                    ' if the record has already been imported, then skip it, otherwise import it
                    If IsDBNull(currentrow("Imported")) Then currentrow("Imported") = False

                    If chkIgnore.Checked And currentrow("Imported") <> 0 Then ' check to see if indicated as already imported
                        rtbLog.AppendTextLine("Denaturant '" & currentrow("name") & "' has already been imported and therefore will be skipped.")
                    Else
                        found = False 'tracks whether or not the denaturant name of interest already exists in the current database

                        For i = 0 To rows - 1 'loop over extant denaturant names
                            If RTrim$(UCase$(DenaturantsTable.Rows(i)("name"))) = RTrim$(UCase$(currentrow("name"))) Then
                                found = True : Exit For
                            End If
                        Next i

                        If found Then ' Update data for the current database using the old values

                            If chkKeepDenaturants.Checked Then
                                ' note that none of these fields can be null so no need to check for null values
                                DenaturantsTable.Rows(i)("Rhomin") = currentrow("Rhomin")
                                DenaturantsTable.Rows(i)("v3") = currentrow("v3")
                                DenaturantsTable.Rows(i)("g3") = currentrow("g3")
                                DenaturantsTable.Rows(i)("Md") = currentrow("Md")
                                DenaturantsTable.Rows(i)("carbo") = currentrow("carbo")
                                If DenaturantsTable.Rows(i).RowState <> DataRowState.Modified Then DenaturantsTable.Rows(i).SetModified()

                                rtbLog.AppendBoldTextLine("Denaturant '" & currentrow("name") & "' exists in the current database, but will be updated to match the old database.")
                                currentrow("Imported") = True
                                counter = counter + 1

                            Else ' keep current data, and log that old database record was not imported
                                currentrow("Imported") = True 'mark as imported
                                rtbLog.AppendTextLine("Denaturant '" & currentrow("name") & "' exists in the current database and therefore will not be imported.")
                            End If

                        ElseIf chkImportNewPhyConsts.Checked Then 'add the old denaturant record to the current database

                            ' create a new data row object
                            Dim CurrentTableRow As DataRow = DenaturantsTable.NewRow()

                            ' populate the fields. Note that an exception will be thrown if a violation of the primary key or unique constraints
                            CurrentTableRow("name") = currentrow("name")
                            CurrentTableRow("rhomin") = currentrow("rhomin")
                            CurrentTableRow("v3") = currentrow("v3")
                            CurrentTableRow("g3") = currentrow("g3")
                            CurrentTableRow("Md") = currentrow("Md")
                            CurrentTableRow("carbo") = currentrow("carbo")
                            CurrentTableRow("active") = 1
                            CurrentTableRow("modified") = Now()

                            ' next write the unique primary key/identification number in the row
                            CurrentTableRow("ID") = id

                            ' add the denaturant row to the current database
                            DenaturantsTable.Rows.Add(CurrentTableRow)

                            ' mark the imported record as imported
                            currentrow("Imported") = True

                            ' next write to the log file
                            rtbLog.AppendBoldTextLine("Denaturant '" & currentrow("name") & "' does not exist in the current database and therefore will be imported.")

                            id = id + 1 'increment to the next unique primary key
                            counter = counter + 1 'increment to the number of rows added to the table

                        End If

                    End If

                Next 'next denaturant row in the old database

                rtbLog.AppendBoldTextLine("Writing updates to the Denaturants table...")

                ' finally update the Denaturants table from the current database
                If WriteTableUpdates(DenaturantsTable, "Denaturant") Then
                    WriteOldTableUpdates(olddenaturants, "denature")
                Else ' it failed resync available data tables
                    FillSampleDataSet()
                End If

            End If
            '-------------------------------------------------------------------------------------------------------------------------------

            ' Now extinction data table
            '-------------------------------------------------------------------------------------------------------------------------------
            Dim ExtinctionExists As Boolean = False

            If chkImportNewPhyConsts.Checked Or chkKeepExtinction.Checked Then
                rtbLog.SelectionIndent = 0
                rtbLog.AppendTextLine("")
                rtbLog.AppendBoldTextLine("Working on old extinction table...")
                rtbLog.SelectionIndent = LogIndent

                rows = ExtinctionTable.Rows.Count
                id = GetHighestID("Extinction") + 1
                currentrow = oldextinctions.NewRow
                counter = 0
                Dim strLastCompound As String = ""
                Dim WaveLengthsOutOfRange As Boolean = False
                Dim ImportedName As String = ""

                For Each currentrow In oldextinctions.Rows ' cycle through all of the old extinction records

                    ' Old extinction rows come ordered by Name and then nm, so a change of
                    ' name marks the start of the next compound. ExtinctionExists is reset
                    ' here so that one message is logged per compound, not one per wavelength.
                    If currentrow("name") <> strLastCompound Then
                        strLastCompound = currentrow("name")
                        ExtinctionExists = False
                    End If

                    ' if the record has already been imported, then skip it, otherwise import it
                    If IsDBNull(currentrow("Imported")) Then currentrow("Imported") = False

                    If chkIgnore.Checked And currentrow("Imported") <> 0 Then ' check to see if indicated as already imported
                        If Not ExtinctionExists Then
                            rtbLog.AppendTextLine("At least some extinction values for compound '" & currentrow("name") & "' have already been imported; those imported extinction records will be skipped.")
                            ExtinctionExists = True
                        End If
                        ' Jumps to the label at the end of the loop body, which acts as
                        ' Continue For for this row.
                        GoTo SkipOldExtinctionEntry
                    End If

                    ' make name compatible from version 1 to version 3 compound names
                    Select Case CStr(currentrow("name"))
                        Case = "CY2"
                            ImportedName = "Disulfide"
                        Case = "TYR"
                            ImportedName = "Tyrosine"
                        Case = "PHE"
                            ImportedName = "Phenylalanine"
                        Case = "TRP"
                            ImportedName = "Tryptophan"
                        Case Else
                            ImportedName = currentrow("name")
                    End Select

                    'look for the extinction name in the current database
                    found = False

                    For i = 0 To rows - 1 'loop over extant extinction names
                        ' A current extinction row matches only when both the compound name
                        ' (ignoring case and trailing blanks) and the wavelength agree. For
                        ' example, Tyrosine at 280 nm does not match Tyrosine at 276 nm.
                        If RTrim$(UCase$(ExtinctionTable.Rows(i)("name"))) = RTrim$(UCase$(ImportedName)) _
                                And ExtinctionTable.Rows(i)("nm") = currentrow("nm") Then
                            found = True : Exit For
                        End If
                    Next i

                    If found Then ' Update data for the current database using the old values

                        If chkKeepExtinction.Checked Then
                            If Not IsDBNull(currentrow("ext")) Then ExtinctionTable.Rows(i)("Extinction") = currentrow("ext")
                            If ExtinctionTable.Rows(i).RowState <> DataRowState.Modified Then ExtinctionTable.Rows(i).SetModified()

                            counter = counter + 1
                            If Not ExtinctionExists Then
                                ExtinctionExists = True
                                rtbLog.AppendBoldTextLine("Extinction records for compound '" & currentrow("name") & "' already exist in the current database, but they will be updated to match the old database.")
                            End If
                            currentrow("Imported") = True

                        Else
                            currentrow("Imported") = True
                            If Not ExtinctionExists Then
                                rtbLog.AppendTextLine("Extinction records for compound '" & currentrow("name") & "' already exist in the current database and therefore those records will not be imported.")
                                ExtinctionExists = True
                            End If
                        End If

                    ElseIf chkImportNewPhyConsts.Checked Then ' add the old extinction record to the current database

                        ' check the wavelength value before we do the import. Version one of sednterp included values lower than 250 nm, as an oversight. Those values are never needed,
                        ' so we will just ignore them during the import process

                        If currentrow("nm") >= 250 Then
                            ' create a new data row object
                            Dim CurrentTableRow As DataRow = ExtinctionTable.NewRow()

                            ' populate the fields. Note that an exception will be thrown if a violation of the primary key or unique constraints
                            CurrentTableRow("name") = ImportedName
                            CurrentTableRow("nm") = currentrow("nm")
                            CurrentTableRow("Extinction") = currentrow("ext")
                            CurrentTableRow("active") = 1
                            CurrentTableRow("modified") = Now()

                            ' next write the unique primary key/identification number in the row
                            CurrentTableRow("ID") = id

                            ' add the extinction row to the current database
                            ExtinctionTable.Rows.Add(CurrentTableRow)

                            ' mark the imported record as imported
                            currentrow("Imported") = True

                            ' next write to the log file
                            If Not ExtinctionExists Then
                                rtbLog.AppendBoldTextLine("Extinction records for compound '" & currentrow("name") & "' do not exist in the current database and therefore will be imported.")
                                ExtinctionExists = True
                            End If

                            counter = counter + 1 'increment to the number of rows added to the table
                            id = id + 1 'increment to the next unique primary key
                        Else
                            ' WaveLengthsOutOfRange makes this message appear once per run
                            ' instead of once per skipped row.
                            If Not WaveLengthsOutOfRange Then
                                rtbLog.AppendTextLine("The old database contains data for wavelengths below 250 nm which are never used and therefore will not be imported.")
                                WaveLengthsOutOfRange = True
                            End If
                        End If


                    End If

SkipOldExtinctionEntry:

                Next 'next extinction row in the old database

                LogTableUpdates("Extinction", counter)

                ' finally update the Extinction table from the current database
                If WriteTableUpdates(ExtinctionTable, "Extinction") Then
                    WriteOldTableUpdates(oldextinctions, "extinction")
                Else ' it failed resync available data tables
                    FillSampleDataSet()
                End If

            End If
            '-------------------------------------------------------------------------------------------------------------------------------

            ' Now solute density data table
            '-------------------------------------------------------------------------------------------------------------------------------
            ' create an array to hold the names of any new solutes that are being added. A later step will search for them in the
            ' solute table and add references to those solutes to the new density and/or viscosity tables
            Dim arrTmpSoluteNames() As String = Nothing
            Dim tmpcounter = 0

            If chkImportNewPhyConsts.Checked Or chkKeepDensity.Checked Then
                rtbLog.SelectionIndent = 0
                rtbLog.AppendTextLine("")
                rtbLog.AppendBoldTextLine("Working on the old solute density table...")
                rtbLog.SelectionIndent = LogIndent

                rows = RhoSeriesTable.Rows.Count
                id = GetHighestID("RhoSeries") + 1
                currentrow = oldrhos.NewRow
                counter = 0

                For Each currentrow In oldrhos.Rows ' cycle through all of the old solute density records

                    ' if the record has already been imported, then skip it, otherwise import it
                    If IsDBNull(currentrow("Imported")) Then currentrow("Imported") = False

                    If chkIgnore.Checked And currentrow("Imported") <> 0 Then ' check to see if indicated as already imported
                        rtbLog.AppendTextLine("Solute " & currentrow("name") & "'s density data has already been imported and therefore will be skipped.")
                    Else
                        found = False 'tracks whether or not the solute name of interest already exists in the current database

                        For i = 0 To rows - 1 'loop over extant solute names
                            If RTrim$(UCase$(RhoSeriesTable.Rows(i)("name"))) = RTrim$(UCase$(currentrow("name"))) Then
                                found = True : Exit For
                            End If
                        Next i

                        If found Then ' Update data for the current database using the old values

                            If chkKeepDensity.Checked Then
                                RhoSeriesTable.Rows(i)("a") = currentrow("a")
                                RhoSeriesTable.Rows(i)("b") = currentrow("b")
                                RhoSeriesTable.Rows(i)("c") = currentrow("c")
                                RhoSeriesTable.Rows(i)("d") = currentrow("d")
                                RhoSeriesTable.Rows(i)("e") = currentrow("e")
                                RhoSeriesTable.Rows(i)("f") = currentrow("f")
                                RhoSeriesTable.Rows(i)("Cmax") = currentrow("Cmax")
                                RhoSeriesTable.Rows(i)("ErrorMax") = currentrow("ErrorMax")
                                If RhoSeriesTable.Rows(i).RowState <> DataRowState.Modified Then RhoSeriesTable.Rows(i).SetModified()

                                rtbLog.AppendBoldTextLine("Solute " & currentrow("name") & "'s density data exists in the current database, but will be updated to match the old database.")
                                currentrow("Imported") = True
                                counter = counter + 1

                            Else ' keep current data, and log that old database record was not imported
                                currentrow("Imported") = True 'mark as imported
                                rtbLog.AppendTextLine("Solute " & currentrow("name") & "'s density data exists in the current database and therefore will not be imported.")
                            End If

                        ElseIf chkImportNewPhyConsts.Checked Then 'add the old solute density record to the current database

                            ' first record the solute name for later conversion in the solutes table
                            ReDim Preserve arrTmpSoluteNames(tmpcounter)
                            arrTmpSoluteNames(tmpcounter) = currentrow("name")
                            tmpcounter = tmpcounter + 1

                            ' create a new data row object
                            Dim CurrentTableRow As DataRow = RhoSeriesTable.NewRow()

                            ' populate the fields. Note that an exception will be thrown if a violation of the primary key or unique constraints
                            CurrentTableRow("name") = currentrow("name")
                            CurrentTableRow("a") = currentrow("a")
                            CurrentTableRow("b") = currentrow("b")
                            CurrentTableRow("c") = currentrow("c")
                            CurrentTableRow("d") = currentrow("d")
                            CurrentTableRow("e") = currentrow("e")
                            CurrentTableRow("f") = currentrow("f")
                            CurrentTableRow("Cmax") = currentrow("Cmax")
                            CurrentTableRow("ErrorMax") = currentrow("ErrorMax")
                            CurrentTableRow("Source") = ""
                            CurrentTableRow("active") = 1
                            CurrentTableRow("modified") = Now()

                            ' next write the unique primary key/identification number in the row
                            CurrentTableRow("ID") = id

                            ' add the solute density row to the current database
                            RhoSeriesTable.Rows.Add(CurrentTableRow)

                            ' mark the imported record as imported
                            currentrow("Imported") = True

                            ' next write to the log file
                            rtbLog.AppendBoldTextLine("Solute " & currentrow("name") & "'s density data does not exist in the current database and therefore will be imported.")

                            counter = counter + 1 'increment to the number of rows added to the table
                            id = id + 1 'increment to the next unique primary key

                        End If

                    End If

                Next 'next row in the old rho series table

                LogTableUpdates("Solute Density", counter)

                ' finally update the table from the current database
                If WriteTableUpdates(RhoSeriesTable, "RhoSeries") Then
                    WriteOldTableUpdates(oldrhos, "rhoseries")
                Else ' it failed resync available data tables
                    ' Failures in the density and viscosity steps resync the buffer data set
                    ' instead of the sample data set.
                    FillBufferDataSet()
                End If

            End If

            '-------------------------------------------------------------------------------------------------------------------------------

            ' Now solute viscosity data table
            '-------------------------------------------------------------------------------------------------------------------------------
            If chkImportNewPhyConsts.Checked Or chkKeepViscosity.Checked Then
                Dim pre3version As Boolean = False

                rtbLog.SelectionIndent = 0
                rtbLog.AppendTextLine("")
                rtbLog.AppendBoldTextLine("Working on the old solute viscosity table...")
                rtbLog.SelectionIndent = LogIndent

                rows = ViscSeriesTable.Rows.Count
                id = GetHighestID("ViscSeries") + 1
                currentrow = oldviscs.NewRow
                counter = 0

                For Each currentrow In oldviscs.Rows ' cycle through all of the old solute viscosity records

                    ' if the record has already been imported, then skip it, otherwise import it
                    If IsDBNull(currentrow("Imported")) Then currentrow("Imported") = False

                    If chkIgnore.Checked And currentrow("Imported") <> 0 Then ' check to see if indicated as already imported
                        rtbLog.AppendTextLine("Solute " & currentrow("name") & "'s viscosity data has already been imported and therefore will be skipped.")
                    Else
                        found = False 'tracks whether or not the solute name of interest already exists in the current database

                        For i = 0 To rows - 1 'loop over extant solute names
                            If RTrim$(UCase$(ViscSeriesTable.Rows(i)("name"))) = RTrim$(UCase$(currentrow("name"))) Then
                                found = True : Exit For
                            End If
                        Next i

                        If found Then ' Update data for the current database using the old values

                            If chkKeepViscosity.Checked Then
                                ViscSeriesTable.Rows(i)("a") = currentrow("a")
                                ViscSeriesTable.Rows(i)("b") = currentrow("b")
                                ViscSeriesTable.Rows(i)("c") = currentrow("c")
                                ViscSeriesTable.Rows(i)("d") = currentrow("d")
                                ViscSeriesTable.Rows(i)("e") = currentrow("e")
                                ViscSeriesTable.Rows(i)("Cmax") = currentrow("Cmax")
                                ViscSeriesTable.Rows(i)("ErrorMax") = currentrow("ErrorMax")
                                If ViscSeriesTable.Rows(i).RowState <> DataRowState.Modified Then ViscSeriesTable.Rows(i).SetModified()

                                rtbLog.AppendBoldTextLine("Solute " & currentrow("name") & "'s viscosity data exists in the current database, but will be updated to match the old database.")
                                currentrow("Imported") = True
                                counter = counter + 1

                            Else ' keep current data, and log that old database record was not imported
                                currentrow("Imported") = True 'mark as imported
                                rtbLog.AppendTextLine("Solute " & currentrow("name") & "'s viscosity data exists in the current database and therefore will not be imported.")
                            End If

                        ElseIf chkImportNewPhyConsts.Checked Then 'add the old solute viscosity record to the current database

                            ' A solute that just got a new density series is not listed again,
                            ' so a solute with both series yields a single Solutes row. The
                            ' comparison is exact, including case.
                            pre3version = False
                            For i = 0 To tmpcounter - 1
                                If arrTmpSoluteNames(i) = currentrow("name") Then
                                    pre3version = True
                                    Exit For
                                End If
                            Next

                            If Not pre3version Then 'record the solute name for later conversion in the solutes table
                                ReDim Preserve arrTmpSoluteNames(tmpcounter)
                                arrTmpSoluteNames(tmpcounter) = currentrow("name")
                                tmpcounter = tmpcounter + 1
                            End If

                            ' create a new data row object
                            Dim CurrentTableRow As DataRow = ViscSeriesTable.NewRow()

                            ' populate the fields. Note that an exception will be thrown if a violation of the primary key or unique constraints
                            CurrentTableRow("name") = currentrow("name")
                            CurrentTableRow("a") = currentrow("a")
                            CurrentTableRow("b") = currentrow("b")
                            CurrentTableRow("c") = currentrow("c")
                            CurrentTableRow("d") = currentrow("d")
                            CurrentTableRow("e") = currentrow("e")
                            CurrentTableRow("Cmax") = currentrow("Cmax")
                            CurrentTableRow("ErrorMax") = currentrow("ErrorMax")
                            CurrentTableRow("Source") = ""
                            CurrentTableRow("active") = 1
                            CurrentTableRow("modified") = Now()

                            ' next write the unique primary key/identification number in the row
                            CurrentTableRow("ID") = id

                            ' add the solute viscosity row to the current database
                            ViscSeriesTable.Rows.Add(CurrentTableRow)

                            ' mark the imported record as imported
                            currentrow("Imported") = True

                            ' next write to the log file
                            rtbLog.AppendBoldTextLine("Solute " & currentrow("name") & "'s viscosity data does not exist in the current database and therefore will be imported.")

                            id = id + 1 'increment to the next unique primary key
                            counter = counter + 1 'increment to the number of rows added to the table

                        End If

                    End If

                Next 'next row in the old viscseries table

                LogTableUpdates("Solute Viscosity", counter)

                ' finally update the table from the current database
                If WriteTableUpdates(ViscSeriesTable, "ViscSeries") Then
                    WriteOldTableUpdates(oldviscs, "Viscseries")
                Else ' it failed resync available data tables
                    FillBufferDataSet()
                End If

            End If

            ' if any buffers records are missing in the current database check the temporary solute name array to see if the solute
            ' can be found by name (skipping the id that was used in version 1 and 2 of sednterp). If it's found add the id, if it's
            ' not found then add a new record to the solutes table linking it to the viscseries table and thus needing a nonzero molar mass
            'First solutes
            '-------------------------------------------------------------------------------------------------------------------------------
            If tmpcounter > 0 Then ' adding both new solute names and record id's to the solutes table

                rtbLog.AppendTextLine("")
                rtbLog.AppendBoldTextLine("Adding " & tmpcounter.ToString & " new solutes to the Solutes table")

                MsgBox("Note that importing the solute density and viscosity tables resulted in the addition of " & tmpcounter.ToString & " new solutes." & _
                       " Those new solute names will now be added to the Solutes table, and linked to the density or viscosity data, but you will now" & _
                       " be asked to provide the molar mass for each new solute, and if the solute is a liquid then its density is also needed." & _
                       " (These values are needed to convert between different concentration scales.)", MsgBoxStyle.Information, TheProgram)

                Dim strVal As String
                Dim newrow As DataRow

                Dim rhoid, viscid As Long
                For i = 0 To tmpcounter - 1
                    ' search for the new solute in the various tables and add id's where applicable
                    rhoid = 0
                    viscid = 0
                    ' Series ids are looked up by exact name after both series tables were
                    ' written. An id of 0 means there is no series of that kind, and the
                    ' matching link field is then left unset.
                    For j = 0 To RhoSeriesTable.Rows.Count - 1
                        If RhoSeriesTable.Rows(j)("name") = arrTmpSoluteNames(i) Then
                            rhoid = RhoSeriesTable.Rows(j)("id") : Exit For
                        End If
                    Next
                    For j = 0 To ViscSeriesTable.Rows.Count - 1
                        If ViscSeriesTable.Rows(j)("name") = arrTmpSoluteNames(i) Then
                            viscid = ViscSeriesTable.Rows(j)("id") : Exit For
                        End If
                    Next

                    newrow = SolutesTable.NewRow
                    newrow("name") = arrTmpSoluteNames(i)
                    newrow("id") = GetHighestID("Solutes") + 1 + i
                    If rhoid > 0 Then newrow("SoluteRhoID") = rhoid
                    If viscid > 0 Then newrow("SoluteViscID") = viscid

                    ' Asks again until a positive molar mass is given. The message above
                    ' explains that it is needed to convert between concentration scales.
                    Do
                        strVal = InputBox("Input the molar mass (Da) for solute '" & arrTmpSoluteNames(i) & "'.", "0")
                        If CvDbl(strVal) > 0 Then
                            newrow("SoluteMW") = CvDbl(strVal)
                            Exit Do
                        Else
                            Beep()
                            MsgBox("Not a valid input", MsgBoxStyle.Critical, TheProgram)
                        End If
                    Loop

                    'next check to see if the solute is a liquid
                    If MsgBox("Is solute '" & arrTmpSoluteNames(i) & "' a liquid?", MsgBoxStyle.Information Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
                        Do
                            strVal = InputBox("Input the density (g/mL) for solute '" & arrTmpSoluteNames(i) & "'.", "0")
                            If CvDbl(strVal) > 0 Then
                                newrow("SoluteLiquidDensity") = CvDbl(strVal)
                                Exit Do
                            Else
                                Beep()
                                MsgBox("Not a valid input", MsgBoxStyle.Critical, TheProgram)
                            End If
                        Loop
                    End If

                    newrow("active") = 1
                    newrow("modified") = Now()

                    SolutesTable.Rows.Add(newrow)
                Next

                LogTableUpdates("Solutes", tmpcounter)

                If WriteTableUpdates(SolutesTable, "Solutes") Then
                Else ' it likely failed reload available datatables
                    FillBufferDataSet()
                End If

            End If
            '-------------------------------------------------------------------------------------------------------------------------------

            'now do the userdatabase tables
            OldDBCon.Close()

            rtbLog.SelectionIndent = 0
            rtbLog.AppendTextLine("")
            rtbLog.AppendTextLine("")
            rtbLog.AppendBoldTextLine("Reading tables from the old user database (sednterp.mdb)...")
            rtbLog.AppendTextLine("")

            ' point the closed database handle at the old user database so that it can
            ' be reopened
            OldDBCon.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & OldDBPath & "\sednterp.mdb"

            ' Open the connection if needed.
            If OldDBCon.State = ConnectionState.Closed Or OldDBCon.State = ConnectionState.Broken Then OldDBCon.Open()
            OldDBCommand.Connection = OldDBCon

            ' Query database for samples info
            strSelect = "SELECT * FROM Sample ORDER BY Name"
            Using oleDA As OleDbDataAdapter = New OleDbDataAdapter(strSelect, OldDBCon)
                ' Fill a table in the DataSet
                oleDA.Fill(newds, "Sample")
                oldsamples = newds.Tables("Sample")
            End Using 'the end of the update adapter usage block disposes of it...

            ' Query database for peptide compositions
            strSelect = "SELECT * FROM AminoAcidCompositions ORDER BY SampleName, Entry"
            Using oleDA As OleDbDataAdapter = New OleDbDataAdapter(strSelect, OldDBCon)
                ' Fill a table in the DataSet
                oleDA.Fill(newds, "AminoAcidCompositions")
                oldpeptidecompositions = newds.Tables("AminoAcidCompositions")
            End Using 'the end of the update adapter usage block disposes of it...

            ' Query database for conjugate compositions
            strSelect = "SELECT * FROM ConjugateCompositions ORDER BY SampleName, Entry"
            Using oleDA As OleDbDataAdapter = New OleDbDataAdapter(strSelect, OldDBCon)
                ' Fill a table in the DataSet
                oleDA.Fill(newds, "ConjugateCompositions")
                oldconjugatecompositions = newds.Tables("ConjugateCompositions")
            End Using 'the end of the update adapter usage block disposes of it...

            ' Query database for buffer info
            strSelect = "SELECT * FROM Buffer ORDER BY NAME"
            Using oleDA As OleDbDataAdapter = New OleDbDataAdapter(strSelect, OldDBCon)
                ' Fill a table in the DataSet
                oleDA.Fill(newds, "Buffer")
                oldbuffers = newds.Tables("Buffer")
            End Using 'the end of the update adapter usage block disposes of it...

            ' Query database for buffer compositions
            strSelect = "SELECT * FROM BufferCompositions ORDER BY BufferName, Entry"
            Using oleDA As OleDbDataAdapter = New OleDbDataAdapter(strSelect, OldDBCon)
                ' Fill a table in the DataSet
                oleDA.Fill(newds, "BufferCompositions")
                oldbuffercompositions = newds.Tables("BufferCompositions")
            End Using 'the end of the update adapter usage block disposes of it...

            ' Query database for experiment info
            strSelect = "SELECT * FROM Experiment ORDER BY NAME, Date"
            Using oleDA As OleDbDataAdapter = New OleDbDataAdapter(strSelect, OldDBCon)
                ' Fill a table in the DataSet
                oleDA.Fill(newds, "Experiment")
                oldexperiments = newds.Tables("Experiment")
            End Using 'the end of the update adapter usage block disposes of it...

            ' Query database for result info
            strSelect = "SELECT * FROM Results ORDER BY NAME"
            Using oleDA As OleDbDataAdapter = New OleDbDataAdapter(strSelect, OldDBCon)
                ' Fill a table in the DataSet
                oleDA.Fill(newds, "Results")
                oldresults = newds.Tables("Results")
            End Using 'the end of the update adapter usage block disposes of it...

            ' start a transaction to speed up the multiple updates
            olddbtransaction = OldDBCon.BeginTransaction()
            ' The command is enlisted for the same reason as in the physical constants step:
            ' the ALTER TABLE statements below run inside this transaction.
            OldDBCommand.Transaction = olddbtransaction

            ' next update the table structures to include a new logical column
            AddImportedColumn(oldsamples, "sample")
            AddImportedColumn(oldpeptidecompositions, "AminoAcidCompositions")
            AddImportedColumn(oldconjugatecompositions, "ConjugateCompositions")
            AddImportedColumn(oldbuffers, "Buffer")
            AddImportedColumn(oldbuffercompositions, "BufferCompositions")
            AddImportedColumn(oldexperiments, "Experiment")
            AddImportedColumn(oldresults, "Results")

            ' kluge add for two new experiment table field names...
            If Not oldexperiments.Columns.Contains("NewVelocityName") Then
                strSelect = "ALTER TABLE [Experiment] ADD COLUMN [NewVelocityName] TEXT;"
                OldDBCommand.CommandText = strSelect
                OldDBCommand.ExecuteNonQuery()
                'Requery fields
                oldexperiments.Columns.Add("NewVelocityName", GetType(System.String))
            End If
            If Not oldexperiments.Columns.Contains("NewEquilName") Then
                strSelect = "ALTER TABLE [Experiment] ADD COLUMN [NewEquilName] TEXT;"
                OldDBCommand.CommandText = strSelect
                OldDBCommand.ExecuteNonQuery()
                oldexperiments.Columns.Add("NewEquilName", GetType(System.String))
            End If

            ' Commit the transaction
            olddbtransaction.Commit()
            olddbtransaction.Dispose()

            ' Now the samples table
            '-------------------------------------------------------------------------------------------------------------------------------
            If chkImportSamples.Checked Then

                rtbLog.SelectionIndent = 0
                rtbLog.AppendBoldTextLine("Working on the old Samples table...")
                rtbLog.SelectionIndent = LogIndent

                ' As in the other steps, only samples present before this step are matched by
                ' name.
                rows = SampleTable.Rows.Count
                id = GetHighestID("Samples") + 1

                ' keep track of any samples which we actually import so that we only add their peptide/conjugate composition
                ' records when/if they are imported
                Dim arrSamples() As String = Nothing ' an array of the samples which already exist or were already imported
                Dim arrSamplescounter As Integer = 0 'length of the arrSamples array

                currentrow = oldsamples.NewRow
                counter = 0

                For Each currentrow In oldsamples.Rows ' cycle through all of the old samples

                    ' if the record has already been imported, then skip it, otherwise import it
                    If IsDBNull(currentrow("Imported")) Then currentrow("Imported") = False

                    If chkIgnore.Checked And currentrow("Imported") <> 0 Then ' check to see if indicated as already imported
                        rtbLog.AppendTextLine("Sample '" & currentrow("NAME") & "' has already been imported and therefore will be skipped.")
                        'record that the sample has already been imported so that we don't try to import its peptide composition data
                        ReDim Preserve arrSamples(arrSamplescounter)
                        arrSamples(arrSamplescounter) = currentrow("NAME")
                        arrSamplescounter = arrSamplescounter + 1
                    Else
                        'first check to see if the sample is already in the database
                        found = False
                        For i = 0 To rows - 1 'loop over extant sample names
                            If RTrim$(UCase$(SampleTable.Rows(i)("NAME"))) = RTrim$(UCase$(currentrow("NAME"))) Then
                                found = True : Exit For
                            End If
                        Next i

                        ' A sample already in the current database is never updated, only
                        ' flagged and listed in arrSamples.
                        If found Then
                            'record that the sample has already been imported so that we don't try to import its peptide composition data
                            ReDim Preserve arrSamples(arrSamplescounter)
                            arrSamples(arrSamplescounter) = currentrow("NAME")
                            arrSamplescounter = arrSamplescounter + 1
                            currentrow("Imported") = True
                            ' the sample has already been imported
                            rtbLog.AppendTextLine("Sample '" & currentrow("NAME") & "' exists in the current database and therefore will not be imported.")

                        Else

                            ' create a new data row object
                            Dim CurrentTableRow As DataRow = SampleTable.NewRow()

                            ' populate the fields. Note that an exception will be thrown if a violation of the primary key or unique constraints
                            CurrentTableRow("name") = currentrow("name")

                            ' figure out what the correct vbar state is to use
                            Select Case CInt(currentrow("avbarin"))
                                Case 0 ' buffer/Teller state: no vbarstandardT, 
                                    CurrentTableRow("vbarstandard") = currentrow("vbarin")
                                    CurrentTableRow("vbarstandardT") = currentrow("Texact")
                                    CurrentTableRow("vbarstate") = 0
                                Case -1 ' Use experiment temp
                                    CurrentTableRow("vbarstandard") = currentrow("vbarin")
                                    CurrentTableRow("vbarstandardT") = LogIndent
                                    CurrentTableRow("vbarstate") = -1
                                Case 1 ' standard, user-supplied vbarin value
                                    CurrentTableRow("vbarstandard") = currentrow("vbarin")
                                    CurrentTableRow("vbarstandardT") = currentrow("Texact")
                                    CurrentTableRow("vbarstate") = 1
                                Case 2 ' calculated vbarin value, time to compute
                                    CurrentTableRow("vbarcalc") = currentrow("vbarin")
                                    CurrentTableRow("vbarstandardT") = currentrow("Texact")
                                    CurrentTableRow("vbarstate") = 2
                            End Select

                            ' use current molar mass state to decide which to write to database
                            CurrentTableRow("MW") = currentrow("Mr")
                            CurrentTableRow("MWState") = currentrow("aMr")

                            ' aDelta1in values -1 and 0 take Delta1 from Delta1c, with
                            ' Delta1State 3 and 0. A value of 1 takes Delta1in with state 2.
                            ' Any other value leaves the Delta1 fields unset.
                            Select Case CInt(currentrow("aDelta1in"))
                                Case -1 ' Compute diffusional correction, use the database value as first guess 
                                    CurrentTableRow("Delta1") = currentrow("Delta1c")
                                    CurrentTableRow("Delta1State") = 3
                                    CurrentTableRow("Delta1CalcState") = currentrow("aDelta1c")
                                Case 0 ' Compute diffusional correction 
                                    CurrentTableRow("Delta1") = currentrow("Delta1c")
                                    CurrentTableRow("Delta1State") = 0
                                    CurrentTableRow("Delta1CalcState") = currentrow("aDelta1c")
                                Case 1 ' not computed, derived from a separate sedimentation velocity data analysis
                                    CurrentTableRow("Delta1") = currentrow("Delta1in")
                                    CurrentTableRow("Delta1State") = 2
                                    CurrentTableRow("Delta1CalcState") = currentrow("aDelta1c")
                            End Select

                            CurrentTableRow("UseDenaturant") = DBNull.Value
                            CurrentTableRow("NMer") = currentrow("NMer")
                            CurrentTableRow("pKaamino") = currentrow("pKaamino")
                            CurrentTableRow("pKacarboxyl") = currentrow("pKacarboxyl")
                            CurrentTableRow("AminoSequence") = currentrow("AASequence")

                            CurrentTableRow("ks") = currentrow("sk")
                            ' A missing ks state defaults to 1 on the old row before it is
                            ' copied.
                            If IsDBNull(currentrow("ask")) Then currentrow("ask") = 1
                            CurrentTableRow("ksstate") = currentrow("ask")
                            ' Imported samples start with kdstate 0, while imported velocity
                            ' experiments get -1.
                            CurrentTableRow("kdstate") = 0

                            CurrentTableRow("active") = 1
                            CurrentTableRow("modified") = Now()

                            ' next write the unique primary key/identification number in the row
                            CurrentTableRow("ID") = id

                            ' add the current row to the current database
                            SampleTable.Rows.Add(CurrentTableRow)

                            ' mark the imported record as imported
                            currentrow("Imported") = True

                            ' next write to the log file
                            rtbLog.AppendBoldTextLine("Sample '" & currentrow("NAME") & "' does not exist in the current database and therefore will be imported.")

                            id = id + 1 'increment to the next unique primary key
                            counter = counter + 1 'increment to the number of rows added to the table

                        End If

                    End If

                Next 'Processing samples, next sample

                Dim blnErrorOcurred As Boolean = False
                LogTableUpdates("Samples", counter)
                ' in case we need to abort the sample, peptide composition, and conjugate composition table updates in case of error
                dbtransaction = DBCon.BeginTransaction()
                DBCommand.Transaction = dbtransaction

                ' start a transaction to speed up the multiple updates
                olddbtransaction = OldDBCon.BeginTransaction()
                OldDBCommand.Transaction = olddbtransaction

                ' TableBase names the tables whose pending changes the error handler reports
                ' as rolled back.
                TableBase = "Sample, Amino Acid Composition, & Conjugate Composition"

                ' finally update the samples table from the current database
                If WriteTableUpdates(SampleTable, "Samples") Then
                    WriteOldTableUpdates(oldsamples, "Sample")
                Else ' it failed, -- resync available data tables & rollback others
                    FillSampleDataSet()
                    blnErrorOcurred = True
                    dbtransaction.Rollback()
                    olddbtransaction.Rollback()
                    rtbLog.AppendBoldTextLine("Error during Sample table update, aborting importing amino acid and conjugate composition data.")
                End If

                ' Now the peptide compositions table
                '-------------------------------------------------------------------------------------------------------------------------------
                Dim strlastsample As String = ""
                Dim sampleid As Long = 0
                Dim skipthissample As Boolean = False

                If Not blnErrorOcurred Then
                    rtbLog.SelectionIndent = 0
                    rtbLog.AppendTextLine("")
                    rtbLog.AppendBoldTextLine("Working on the old amino acid composition table...")
                    rtbLog.SelectionIndent = LogIndent

                    rows = PeptideCompositionTable.Rows.Count
                    id = GetHighestID("PeptideComposition") + 1
                    currentrow = oldpeptidecompositions.NewRow
                    counter = 0

                    For Each currentrow In oldpeptidecompositions.Rows ' cycle through all old peptide composition records

                        ' Composition rows are ordered by SampleName and Entry, so each
                        ' sample's rows are contiguous. The sample lookup and the skip
                        ' decision are therefore made once for each run of equal names.
                        If currentrow("samplename") <> strlastsample Then 'don't reevaluate the sample name for every record which has the same sample name
                            'first need to lookup the sample id for the current sample name
                            strlastsample = currentrow("samplename")
                            found = False
                            skipthissample = False 'start by assuming that we are looking at a valid sample name in the peptide composition table, not a hitchhiker single composition of a shared entry
                            ' ExtinctionExists is reused here as a once-per-sample flag. It
                            ' keeps the import or skip message from repeating for every
                            ' composition row of the same sample.
                            ExtinctionExists = False
                            For i = 0 To SampleTable.Rows.Count - 1
                                If RTrim$(UCase$(SampleTable.Rows(i)("name"))) = RTrim$(UCase$(strlastsample)) Then
                                    found = True : sampleid = SampleTable.Rows(i)("id") : Exit For
                                End If
                            Next i
                            If Not found Then 'oops!
                                rtbLog.AppendBoldTextLine("Unable to locate sample record corresponding to the name '" & currentrow("samplename") & "', which appears in the amino acid composition table. Therefore these amino acid composition records will not be imported.")
                                skipthissample = True
                            End If

                            ' next check to see if this sample has already been imported 
                            For i = 0 To arrSamplescounter - 1
                                If arrSamples(i) = currentrow("samplename") Then 'yes it has
                                    skipthissample = True
                                    rtbLog.AppendTextLine("The amino acid composition for Sample '" & currentrow("samplename") & "' already exists in the database and therefore will not be imported.")
                                    Exit For
                                End If
                            Next i
                        End If

                        ' check whether this row has already been imported
                        If IsDBNull(currentrow("Imported")) Then currentrow("Imported") = False

                        ' The already-imported test comes before skipthissample, so a flagged
                        ' row is passed over without touching its flag. Rows of a skipped
                        ' sample are flagged, so later runs with chkIgnore pass over them
                        ' silently.
                        If chkIgnore.Checked And currentrow("Imported") <> 0 Then ' check to see if indicated as already imported
                            If Not skipthissample And Not ExtinctionExists Then
                                rtbLog.AppendTextLine("The amino acid composition for Sample '" & currentrow("samplename") & "' has already been imported and therefore will be skipped.")
                                ExtinctionExists = True 'keep from printing out the same information for every amino acid in the sample
                            End If
                        ElseIf skipthissample Then
                            currentrow("Imported") = True
                        Else 'import the amino acid composition record
                            ' create a new data row object
                            Dim CurrentTableRow As DataRow = PeptideCompositionTable.NewRow()

                            CurrentTableRow("SampleID") = sampleid

                            ' lookup the corresponding amino acid id
                            found = False
                            For i = 0 To AminoTable.Rows.Count - 1
                                If UCase$(AminoTable.Rows(i)("namethree")) = UCase$(currentrow("Name3")) Then
                                    found = True : Exit For
                                End If
                            Next i

                            ' A composition row whose three-letter code is not in the amino
                            ' acid table is logged and left unflagged. It is tried again on a
                            ' later run, for example after the amino acid table has been
                            ' imported.
                            If found Then 'OK, save the amino acid id and moles value, otherwise it can't be imported
                                CurrentTableRow("AminoID") = AminoTable.Rows(i)("id")
                                CurrentTableRow("Moles") = currentrow("moles")
                                CurrentTableRow("active") = 1
                                CurrentTableRow("modified") = Now()

                                ' next write the unique primary key/identification number in the row
                                CurrentTableRow("ID") = id

                                ' add the current row to the current database
                                PeptideCompositionTable.Rows.Add(CurrentTableRow)

                                ' mark the imported record as imported
                                currentrow("Imported") = True

                                ' next write to the log file
                                If Not ExtinctionExists Then
                                    rtbLog.AppendBoldTextLine("The amino acid composition records for Sample '" & currentrow("samplename") & "' will be imported.")
                                    ExtinctionExists = True 'keep from printing out the same information for every amino acid in the sample
                                End If

                                id = id + 1 'increment to the next unique primary key
                                counter = counter + 1 'increment to the number of rows added to the table
                            Else
                                rtbLog.AppendBoldTextLine("The amino acid composition records for Sample '" & currentrow("samplename") & "' include an amino acid with a 3-letter code = '" & _
                                                          currentrow("Name3") & "', which does not exist in the current database, and thus cannot be imported. Perhaps you need to first import the amino acid table from your old database.")
                            End If
                        End If

                    Next 'next amino acid composition record

                    LogTableUpdates("Amino Acid Composition", counter)

                    ' finally update the peptide compositions table from the current database
                    If WriteTableUpdates(PeptideCompositionTable, "PeptideComposition") Then
                        WriteOldTableUpdates(oldpeptidecompositions, "AminoAcidCompositions")
                    Else ' it failed, -- resync available data tables & rollback other updates
                        FillSampleDataSet()
                        dbtransaction.Rollback()
                        olddbtransaction.Rollback()
                        blnErrorOcurred = True
                        rtbLog.AppendBoldTextLine("Rolling back both Sample and Amino Acid Composition table updates due to error during amino acid composition table import.")
                    End If

                End If
                '-------------------------------------------------------------------------------------------------------------------------------

                ' Now the conjugate compositions table
                '-------------------------------------------------------------------------------------------------------------------------------
                rtbLog.SelectionIndent = 0
                rtbLog.AppendTextLine("")
                rtbLog.AppendBoldTextLine("Working on the old conjugate composition table...")
                rtbLog.SelectionIndent = LogIndent

                rows = ConjugateCompositionTable.Rows.Count
                id = GetHighestID("ConjugateComposition") + 1
                currentrow = oldconjugatecompositions.NewRow
                counter = 0

                For Each currentrow In oldconjugatecompositions.Rows ' cycle through all old conjugate composition records

                    ' strlastsample, sampleid and skipthissample carry over from the amino
                    ' acid composition loop. When the first conjugate composition row names
                    ' the same sample as the last amino acid composition row, that earlier
                    ' lookup is reused.
                    If currentrow("samplename") <> strlastsample Then 'don't reevaluate the sample name for every record which has the same sample name
                        'first need to lookup the sample id for the current sample name
                        strlastsample = currentrow("samplename")
                        found = False
                        skipthissample = False 'start by assuming that we are looking at a valid sample name in the conjugate composition table, not a hitchhiker single composition of a shared entry
                        ExtinctionExists = False
                        For i = 0 To SampleTable.Rows.Count - 1
                            If SampleTable.Rows(i)("name") = strlastsample Then
                                found = True : sampleid = SampleTable.Rows(i)("id") : Exit For
                            End If
                        Next i
                        If Not found Then 'oops!
                            rtbLog.AppendBoldTextLine("Unable to locate sample record corresponding to the name '" & currentrow("samplename") & "' in the conjugate composition table. Therefore these conjugate composition records will not be imported.")
                            skipthissample = True
                        End If

                        ' next check to see if this sample has already been imported 
                        For i = 0 To arrSamplescounter - 1
                            If arrSamples(i) = currentrow("samplename") Then 'yes it has
                                skipthissample = True
                                rtbLog.AppendTextLine("The conjugate composition for Sample '" & currentrow("samplename") & "' already exists in the database and therefore will not be imported.")
                                Exit For
                            End If
                        Next i
                    End If

                    ' check whether this row has already been imported
                    If IsDBNull(currentrow("Imported")) Then currentrow("Imported") = False

                    If chkIgnore.Checked And currentrow("Imported") <> 0 Then ' check to see if indicated as already imported
                        If Not skipthissample And Not ExtinctionExists Then
                            rtbLog.AppendTextLine("The conjugate composition for Sample '" & currentrow("samplename") & "' has already been imported and therefore will be skipped.")
                            ExtinctionExists = True 'keep from printing out the same information for every conjugate in the sample
                        End If
                    ElseIf skipthissample Then
                        currentrow("Imported") = True
                    Else 'import the conjugate composition record
                        ' create a new data row object
                        Dim CurrentTableRow As DataRow = ConjugateCompositionTable.NewRow()

                        CurrentTableRow("SampleID") = sampleid

                        ' lookup the corresponding conjugate id
                        found = False
                        For i = 0 To ConjugatesTable.Rows.Count - 1
                            If UCase$(RTrim$(ConjugatesTable.Rows(i)("name"))) = UCase$(RTrim$(currentrow("conjugatename"))) Then
                                found = True : Exit For
                            End If
                        Next i

                        ' As with amino acids, a row naming an unknown conjugate is logged and
                        ' left unflagged, so a later run can import it once the conjugate
                        ' exists.
                        If found Then 'OK, save the conjugate id and moles value, otherwise it can't be imported
                            CurrentTableRow("ConjugateID") = ConjugatesTable.Rows(i)("id")
                            CurrentTableRow("Moles") = currentrow("moles")
                            CurrentTableRow("active") = 1
                            CurrentTableRow("modified") = Now()

                            ' next write the unique primary key/identification number in the row
                            CurrentTableRow("ID") = id

                            ' add the current row to the current database
                            ConjugateCompositionTable.Rows.Add(CurrentTableRow)

                            ' mark the imported record as imported
                            currentrow("Imported") = True

                            ' next write to the log file
                            If Not ExtinctionExists Then
                                rtbLog.AppendBoldTextLine("The conjugate composition records for Sample '" & currentrow("samplename") & "' will be imported.")
                                ExtinctionExists = True 'keep from printing out the same information for every conjugate in the sample
                            End If

                            id = id + 1 'increment to the next unique primary key
                            counter = counter + 1 'increment to the number of rows added to the table
                        Else
                            rtbLog.AppendBoldTextLine("The conjugate composition records for Sample '" & currentrow("samplename") & "' include a conjugate named '" & _
                                                      currentrow("ConjugateName") & "', which does not exist in the current database, and thus cannot be imported. Perhaps you need to first import the conjugates table from your old database.")
                        End If
                    End If

                Next 'next conjugate composition record

                LogTableUpdates("Conjugate Composition", counter)

                ' finally update the tables from the current database
                If WriteTableUpdates(ConjugateCompositionTable, "ConjugateComposition") Then
                    WriteOldTableUpdates(oldconjugatecompositions, "ConjugateCompositions")
                    'commit the sample, peptide/conjugate composition tables due to lack of error
                    dbtransaction.Commit()
                    olddbtransaction.Commit()
                Else ' it failed, -- resync available data tables & rollback all updates
                    FillSampleDataSet()
                    dbtransaction.Rollback()
                    olddbtransaction.Rollback()
                    rtbLog.AppendBoldTextLine("Rolling back Sample, Amino Acid Composition, and Conjugate Composition table updates due to error during amino acid composition table import.")
                End If

                ' The sample data set is resynced whether this step succeeded or failed.
                FillSampleDataSet()
            End If

            '-------------------------------------------------------------------------------------------------------------------------------

            ' Now the buffers table and the buffer composition table. The main trick here is to notice
            ' when the importing of a buffer with a given name fails, as it will then likely fail for all of the subsequent rows in the
            ' buffer composition table that have the same buffer name
            'First buffers

            If chkImportBuffers.Checked Then
                rtbLog.SelectionIndent = 0
                rtbLog.AppendBoldTextLine("Working on the old buffers table...")
                rtbLog.SelectionIndent = LogIndent

                rows = BufferTable.Rows.Count
                id = GetHighestID("Buffers") + 1
                ' arrBuffers plays the same role as arrSamples: compositions of buffers that
                ' were already flagged or already present are not imported again.
                Dim arrBuffers() As String = Nothing ' an array of the buffers which already exist or were already imported
                Dim arrBufferscounter As Integer = 0 'length of the arrBuffers array
                currentrow = oldbuffers.NewRow
                counter = 0

                For Each currentrow In oldbuffers.Rows ' cycle through all of the old buffer records

                    ' if the record has already been imported, then skip it, otherwise import it
                    If IsDBNull(currentrow("Imported")) Then currentrow("Imported") = False

                    If chkIgnore.Checked And currentrow("Imported") <> 0 Then ' check to see if indicated as already imported
                        rtbLog.AppendTextLine("Buffer '" & currentrow("NAME") & "' has already been imported and therefore will be skipped.")
                        'record that the buffer has already been imported so that we don't try to import its solute composition data
                        ReDim Preserve arrBuffers(arrBufferscounter)
                        arrBuffers(arrBufferscounter) = currentrow("NAME")
                        arrBufferscounter = arrBufferscounter + 1
                    Else
                        'first check to see if the buffer is already in the database
                        found = False
                        For i = 0 To rows - 1 'loop over extant buffer names
                            If RTrim$(UCase$(BufferTable.Rows(i)("NAME"))) = RTrim$(UCase$(currentrow("NAME"))) Then
                                found = True : Exit For
                            End If
                        Next i

                        If found Then
                            'record that the buffer has already been imported so that we don't try to import its solute composition data
                            ReDim Preserve arrBuffers(arrBufferscounter)
                            arrBuffers(arrBufferscounter) = currentrow("NAME")
                            arrBufferscounter = arrBufferscounter + 1
                            currentrow("Imported") = True
                            ' the buffer has already been imported
                            rtbLog.AppendTextLine("Buffer '" & currentrow("NAME") & "' exists in the current database and therefore will not be imported.")

                        Else

                            ' create a new data row object
                            Dim CurrentTableRow As DataRow = BufferTable.NewRow()

                            ' populate the fields. Note that an exception will be thrown if a violation of the primary key or unique constraints
                            ' occur during the write operation
                            CurrentTableRow("name") = currentrow("name")

                            ' figure out what the correct density state is to use
                            CurrentTableRow("Densitystandard") = currentrow("rhoin")
                            CurrentTableRow("DensitystandardT") = currentrow("rhoinT")
                            ' A missing density state becomes -1, both on the old row and in
                            ' Densitystate, so the comparisons with 0 and 2 below never meet
                            ' DBNull.
                            If IsDBNull(currentrow("arhoin")) Then currentrow("arhoin") = -1
                            CurrentTableRow("Densitystate") = currentrow("arhoin")

                            ' With state 2 the standard density is also copied into
                            ' ComputedDensity.
                            If currentrow("arhoin") = 2 Then CurrentTableRow("ComputedDensity") = CurrentTableRow("Densitystandard")

                            ' aexact and Texact are defaulted before the temperature tests
                            ' below read them.
                            If IsDBNull(currentrow("aexact")) Then currentrow("aexact") = 0
                            If IsDBNull(currentrow("Texact")) Then currentrow("Texact") = LogIndent

                            ' aexact works as two flags. Values 1 and 3 move the density
                            ' reference temperature to Texact, but only when the density state
                            ' is 0.
                            If currentrow("arhoin") = 0 And (currentrow("aexact") = 1 Or currentrow("aexact") = 3) Then CurrentTableRow("DensitystandardT") = currentrow("Texact")

                            CurrentTableRow("Viscositystandard") = currentrow("visin")
                            CurrentTableRow("ViscositystandardT") = currentrow("visinT")
                            ' Like density, a missing viscosity state becomes -1 so the tests
                            ' with 0 and 2 never meet DBNull.
                            If IsDBNull(currentrow("avisin")) Then currentrow("avisin") = -1
                            CurrentTableRow("Viscositystate") = currentrow("avisin")

                            If currentrow("avisin") = 2 Then CurrentTableRow("ComputedViscosity") = CurrentTableRow("Viscositystandard")

                            ' Viscosity takes Texact for aexact 2 or 3 when its state is 0. A
                            ' value of 3 therefore sets both reference temperatures.
                            If currentrow("avisin") = 0 And currentrow("aexact") > 1 Then CurrentTableRow("ViscositystandardT") = currentrow("Texact")
                            CurrentTableRow("RIstate") = -1

                            CurrentTableRow("pH") = currentrow("pH")
                            CurrentTableRow("IsHeavyWater") = currentrow("aheavy")
                            ' The old percent columns map out of index order: percent0 goes to
                            ' FractionD2O, percent2 to FractionH2O18 and percent1 to
                            ' FractionD2O18.
                            CurrentTableRow("FractionD2O") = currentrow("percent0")
                            CurrentTableRow("FractionH2O18") = currentrow("percent2")
                            CurrentTableRow("FractionD2O18") = currentrow("percent1")
                            CurrentTableRow("active") = 1
                            CurrentTableRow("modified") = Now()

                            ' next write the unique primary key/identification number in the row
                            CurrentTableRow("ID") = id

                            ' add the current row to the current database
                            BufferTable.Rows.Add(CurrentTableRow)

                            ' mark the imported record as imported
                            currentrow("Imported") = True

                            ' next write to the log file
                            rtbLog.AppendBoldTextLine("Buffer '" & currentrow("NAME") & "' does not exist in the current database and therefore will be imported.")

                            id = id + 1 'increment to the next unique primary key
                            counter = counter + 1 'increment to the number of rows added to the table

                        End If

                    End If

                Next 'next buffer row in the old database

                Dim blnErrorOcurred As Boolean = False
                LogTableUpdates("Buffers", counter)
                ' in case we need to abort the buffer and composition table updates in case of error
                dbtransaction = DBCon.BeginTransaction()
                DBCommand.Transaction = dbtransaction

                ' start a transaction to speed up the multiple updates
                olddbtransaction = OldDBCon.BeginTransaction()
                OldDBCommand.Transaction = olddbtransaction

                ' TableBase is switched so that an error from here on is reported against the
                ' buffer tables.
                TableBase = "Buffer & Buffer Composition"

                ' finally update the buffer table from the current database
                If WriteTableUpdates(BufferTable, "buffers") Then
                    WriteOldTableUpdates(oldbuffers, "buffer")
                Else ' it failed, -- resync available data tables & rollback others
                    FillBufferDataSet()
                    blnErrorOcurred = True
                    dbtransaction.Rollback()
                    olddbtransaction.Rollback()
                    rtbLog.AppendBoldTextLine("Error during buffer table update, aborting importing solute composition data.")
                End If

                'Now the buffer compositions table
                '-------------------------------------------------------------------------------------------------------------------------------
                Dim strlastbuffer As String = ""
                Dim bufferid As Long = 0
                Dim skipthisbuffer As Boolean = False

                If Not blnErrorOcurred Then
                    rtbLog.SelectionIndent = 0
                    rtbLog.AppendTextLine("")
                    rtbLog.AppendBoldTextLine("Working on the old buffer composition table...")
                    rtbLog.SelectionIndent = LogIndent

                    rows = BufferCompositionTable.Rows.Count
                    id = GetHighestID("BufferComposition") + 1
                    currentrow = oldbuffercompositions.NewRow
                    counter = 0

                    For Each currentrow In oldbuffercompositions.Rows ' cycle through all old buffer composition records
                        ' Composition rows with no component name are skipped without being
                        ' flagged.
                        If Not IsDBNull(currentrow("ComponentName")) Then ' skip dummy entries with no component name

                            If currentrow("buffername") <> strlastbuffer Then 'don't reevaluate the buffer name for every record which has the same buffer name
                                'first need to lookup the buffer id for the current buffer name
                                strlastbuffer = currentrow("buffername")
                                found = False
                                skipthisbuffer = False 'start by assuming that we are looking at a valid buffer name in the buffer composition table, not a hitchhiker single composition of a shared entry
                                ExtinctionExists = False
                                For i = 0 To BufferTable.Rows.Count - 1
                                    If RTrim$(UCase$(BufferTable.Rows(i)("name"))) = RTrim$(UCase$(strlastbuffer)) Then
                                        found = True : bufferid = BufferTable.Rows(i)("id") : Exit For
                                    End If
                                Next i
                                If Not found Then 'oops!
                                    rtbLog.AppendBoldTextLine("Unable to locate Buffer table record corresponding to the name '" & currentrow("buffername") & "' in the buffer composition table. Therefore these buffer composition records will not be imported.")
                                    skipthisbuffer = True
                                End If

                                ' next check to see if this buffer has already been imported 
                                For i = 0 To arrBufferscounter - 1
                                    ' Exact comparison, including case and trailing blanks,
                                    ' unlike the name lookup in the current Buffer table
                                    ' above.
                                    If arrBuffers(i) = currentrow("buffername") Then 'yes it has
                                        skipthisbuffer = True
                                        rtbLog.AppendTextLine("The solute composition for buffer '" & currentrow("buffername") & "' already exists in the database and therefore will not be imported.")
                                        Exit For
                                    End If
                                Next i
                            End If

                            ' check whether this row has already been imported
                            If IsDBNull(currentrow("Imported")) Then currentrow("Imported") = False

                            If chkIgnore.Checked And currentrow("Imported") <> 0 Then ' check to see if indicated as already imported
                                If Not skipthisbuffer And Not ExtinctionExists Then
                                    rtbLog.AppendTextLine("The buffer composition for buffer '" & currentrow("buffername") & "' has already been imported and therefore will be skipped.")
                                    ExtinctionExists = True 'keep from printing out the same information for every component in the buffer
                                End If
                            ElseIf skipthisbuffer Then
                                currentrow("Imported") = True
                            Else 'import the solute composition record
                                ' create a new data row object
                                Dim CurrentTableRow As DataRow = BufferCompositionTable.NewRow()

                                CurrentTableRow("bufferID") = bufferid

                                ' lookup the corresponding solute id
                                found = False
                                For i = 0 To SolutesTable.Rows.Count - 1
                                    If RTrim$(UCase$(SolutesTable.Rows(i)("name"))) = RTrim$(UCase$(currentrow("ComponentName"))) Then
                                        found = True : Exit For
                                    End If
                                Next i

                                ' A component that is not found in the Solutes table is logged
                                ' and left unflagged, so it is retried on a later run. The new
                                ' solutes added earlier in this import are already in that
                                ' table.
                                If found Then 'OK, save the solute id and molarity values, otherwise it can't be imported
                                    CurrentTableRow("SoluteID") = SolutesTable.Rows(i)("id")
                                    CurrentTableRow("Molarity") = currentrow("molarity")
                                    CurrentTableRow("Concentration") = currentrow("molarity")
                                    CurrentTableRow("Units") = 0
                                    CurrentTableRow("active") = 1
                                    CurrentTableRow("modified") = Now()

                                    ' next write the unique primary key/identification number in the row
                                    CurrentTableRow("ID") = id

                                    ' add the current row to the current database
                                    BufferCompositionTable.Rows.Add(CurrentTableRow)

                                    ' mark the imported record as imported
                                    currentrow("Imported") = True

                                    ' next write to the log file
                                    If Not ExtinctionExists Then
                                        rtbLog.AppendBoldTextLine("The buffer composition records for buffer '" & currentrow("buffername") & "' will be imported.")
                                        ExtinctionExists = True 'keep from printing out the same information for every component in the buffer
                                    End If

                                    id = id + 1 'increment to the next unique primary key
                                    counter = counter + 1 'increment to the number of rows added to the table
                                Else
                                    rtbLog.AppendBoldTextLine("The buffer composition records for buffer '" & currentrow("buffername") & "' include a solute with name '" & _
                                                              currentrow("ComponentName") & "', which does not exist in the current database, and thus cannot be imported. Perhaps you need to first import the solute table from your old database.")
                                End If
                            End If
                        End If

                    Next 'next buffer composition row

                    LogTableUpdates("Buffer Composition", counter)

                    ' finally update the buffer composition table from the current database
                    If WriteTableUpdates(BufferCompositionTable, "BufferComposition") Then
                        WriteOldTableUpdates(oldbuffercompositions, "BufferCompositions")
                        'commit the buffer and composition tables due to lack of error
                        dbtransaction.Commit()
                        olddbtransaction.Commit()
                    Else ' it failed, -- resync available data tables & rollback other updates
                        FillBufferDataSet()
                        dbtransaction.Rollback()
                        olddbtransaction.Rollback()
                        rtbLog.AppendBoldTextLine("Rolling back both Buffer and Buffer Composition table updates due to error during buffer composition table import.")
                    End If

                End If
            End If

            ' Finally the Experiments and Results Tables
            '-------------------------------------------------------------------------------------------------------------------------------
            'To import experiments and results from V1 databases we need to know if we need 
            ' to split examples having both archived Sigma and Sstar values into two separate
            ' experiments with different names and different temperatures and express the difference between
            ' the velocity experiment partial specific volume with calculated using either temp
            ' archived Sigma (equilibrium) experiments need to be linked to the new version 2 or 3
            ' velocity experiments that are derived from the archived Sstar experiments if there is a link

            ' Now experiments table
            '-------------------------------------------------------------------------------------------------------------------------------
            If chkImportExperiments.Checked Then
                rtbLog.SelectionIndent = 0
                rtbLog.AppendBoldTextLine("Working on the old experiments table...")
                rtbLog.SelectionIndent = LogIndent

                rows = VelExptTable.Rows.Count
                id = GetHighestID("VelocExperiment") + 1
                ' Velocity and equilibrium experiments draw keys from separate sequences: id
                ' for velocity rows and eqid for equilibrium rows.
                Dim eqid As Long = GetHighestID("EquilExperiment") + 1
                currentrow = oldexperiments.NewRow
                counter = 0
                ' Counts the equilibrium rows added, for the log.
                Dim blnUpdateEqExpts As Integer = 0
                Dim EqIDs(,) As Long = Nothing
                Dim EqIDCounter As Integer = 0
                Dim blnSplitNames As Boolean
                ' The id of the record's velocity experiment, new or matched, and the velocity row
                ' made for it, if one was.
                Dim PairVelID As Long
                Dim PairVelRow As DataRow
                Dim blnUseVelsigma, blnUseVelsstar As Boolean
                Dim strNewVelName, strNewEqName As String
                Dim NewVelTempDate, NewEqTempDate As Date

                For Each currentrow In oldexperiments.Rows ' cycle through all of the old experiment records

                    ' if the record has already been imported, then skip it, otherwise import it
                    If IsDBNull(currentrow("Imported")) Then currentrow("Imported") = False

                    If chkIgnore.Checked And currentrow("Imported") <> 0 Then ' check to see if indicated as already imported
                        rtbLog.AppendTextLine("Experiment '" & currentrow("NAME") & "' has already been imported and therefore will be skipped.")
                    Else
                        blnUseVelsstar = False
                        blnUseVelsigma = False
                        blnSplitNames = False
                        PairVelID = 0
                        PairVelRow = Nothing
                        strNewVelName = ""
                        strNewEqName = ""
                        ' These Now() values are always replaced by one of the two branches
                        ' below.
                        NewVelTempDate = Now()
                        NewEqTempDate = Now()

                        ' equilibrium
                        If CBool(currentrow("arpm")) And CBool(currentrow("asigma")) Then blnUseVelsigma = True
                        ' velocity
                        If currentrow("asstar") Then blnUseVelsstar = True
                        blnSplitNames = blnUseVelsigma And blnUseVelsstar

                        If blnSplitNames Then
                            ' The dialog starts with the old name and date for both halves.
                            ' Whatever it holds when it closes becomes the new names and
                            ' dates.
                            Using DBCommandsList As New frmExperimentSplit
                                DBCommandsList.txtOldName.Text = currentrow("name")
                                DBCommandsList.txtNewVelExptName.Text = DBCommandsList.txtOldName.Text
                                DBCommandsList.txtNewEqExptName.Text = DBCommandsList.txtOldName.Text
                                DBCommandsList.EqExpDatePicker.Value = currentrow("date")
                                DBCommandsList.VelExpDatePicker.Value = currentrow("date")

                                DBCommandsList.ShowDialog()

                                strNewVelName = DBCommandsList.txtNewVelExptName.Text
                                strNewEqName = DBCommandsList.txtNewEqExptName.Text
                                NewVelTempDate = DBCommandsList.VelExpDatePicker.Value
                                NewEqTempDate = DBCommandsList.EqExpDatePicker.Value
                                DBCommandsList.HelpProvider1.SetHelpKeyword(DBCommandsList, "ImportingDatabasesfromEarlierVersions.html#SplitFormVersion1")
                            End Using
                        Else
                            ' Without a split, both halves keep the old name and date.
                            strNewVelName = currentrow("name")
                            strNewEqName = currentrow("name")
                            NewVelTempDate = currentrow("Date")
                            NewEqTempDate = NewVelTempDate
                        End If

                        ' first the velocity experiments
                        '---------------------------------------------------------------
                        If blnUseVelsstar Then 'want to import the velocity experiment from this record
                            found = False
                            For i = 0 To rows - 1 'loop over extant velocity experiment names
                                ' An existing velocity experiment matches only when both the
                                ' name (ignoring case and trailing blanks) and the exact
                                ' ExperimentDate agree. The same name on another date is
                                ' imported as a new row.
                                If RTrim$(UCase$(VelExptTable.Rows(i)("NAME"))) = RTrim$(UCase$(strNewVelName)) And VelExptTable.Rows(i)("ExperimentDate") = NewVelTempDate Then
                                    found = True : Exit For
                                End If
                            Next i

                            ' Existing experiments are never updated, only flagged.
                            If found Then ' velocity experiment record already exists in the database

                                'for now just skip trying to update older experiment records
                                'but mark the imported remains true, so that future reimports will also just skip them
                                currentrow("Imported") = True
                                PairVelID = VelExptTable.Rows(i)("id")
                                rtbLog.AppendTextLine("Velocity experiment '" & strNewVelName & " dated " & FormatDateTime(NewVelTempDate, DateFormat.ShortDate) & "' exists in the current database and therefore will not be imported.")
                            Else 'need to import the data from the old record

                                ' record the new velocity experiment name here which will get exchanged for the old name when the velocity experiment is loaded
                                ' in the frmImportVSU1 sub
                                currentrow("NewVelocityName") = strNewVelName

                                ' sufficient to search for sample and buffer names in just the newer tables
                                Dim SampleRow, BufferRow As Integer
                                Dim SampleID, BufferID As Long
                                SampleRow = -1
                                SampleID = 0
                                BufferID = 0
                                BufferRow = -1

                                ' A blank sample or buffer name skips the lookup. The id then
                                ' stays 0, and sample_id or buffer_id is left unset.
                                If currentrow("samplename") <> "" Then
                                    For i = 0 To SampleTable.Rows.Count - 1
                                        If RTrim$(UCase$(SampleTable.Rows(i)("Name"))) = RTrim$(UCase$(currentrow("samplename"))) Then
                                            SampleID = SampleTable.Rows(i)("id") : SampleRow = i : Exit For
                                        End If
                                    Next i
                                End If

                                If currentrow("buffername") <> "" Then
                                    For i = 0 To BufferTable.Rows.Count - 1
                                        If RTrim$(UCase$(BufferTable.Rows(i)("Name"))) = RTrim$(UCase$(currentrow("buffername"))) Then
                                            BufferID = BufferTable.Rows(i)("id") : BufferRow = i : Exit For
                                        End If
                                    Next i
                                End If

                                Dim CurrentTableRow As DataRow = VelExptTable.NewRow()

                                ' create a new data row object
                                If blnSplitNames Then
                                    CurrentTableRow("name") = strNewVelName
                                    CurrentTableRow("ExperimentDate") = NewVelTempDate
                                Else
                                    CurrentTableRow("name") = currentrow("name")
                                    CurrentTableRow("ExperimentDate") = currentrow("date")
                                End If

                                'populate the tables state fields (and alternate temperature
                                If IsDBNull(currentrow("asstart")) Then currentrow("asstart") = 0
                                ' With an alternate temperature, Temp becomes sstart. Each
                                ' property whose flag is non-zero is converted back to 20 C
                                ' from Tc and then forward to sstart. Properties flagged 0 are
                                ' copied unconverted.
                                If currentrow("asstart") Then
                                    CurrentTableRow("Temp") = currentrow("sstart")

                                    'need to also compute the vbar, rho, and viscosity at the indicated alternate temperature
                                    If currentrow("avbar") = 0 Then
                                        CurrentTableRow("vbar") = currentrow("vbar")
                                    Else
                                        CurrentTableRow("vbar") = CurrentSample.CalcVBarAtT(CurrentSample.CalcVBar20FromT(currentrow("vbar"), currentrow("Tc")), currentrow("sstart"))
                                    End If

                                    If currentrow("arho") = 0 Then
                                        CurrentTableRow("rho") = currentrow("rho")
                                    Else
                                        CurrentTableRow("rho") = CurrentBuffer.CalculateRhoAtT(CurrentBuffer.CalculateRho20FromT(currentrow("rho"), currentrow("Tc")), currentrow("sstart"))
                                    End If

                                    If currentrow("avis") = 0 Then
                                        CurrentTableRow("viscosity") = currentrow("vis")
                                    Else
                                        CurrentTableRow("viscosity") = CurrentBuffer.CalculateViscAtT(CurrentBuffer.CalculateVisc20FromT(currentrow("vis"), currentrow("Tc")), currentrow("sstart"))
                                    End If
                                Else
                                    CurrentTableRow("Temp") = currentrow("Tc")
                                    CurrentTableRow("vbar") = currentrow("vbar")
                                    CurrentTableRow("rho") = currentrow("rho")
                                    CurrentTableRow("viscosity") = currentrow("vis")
                                End If

                                CurrentTableRow("Concentration") = currentrow("mgml")
                                CurrentTableRow("ExperimentType") = 0
                                CurrentTableRow("Sstar") = currentrow("sstar")
                                ' S_state is 1 only for a positive Sstar; zero or a negative
                                ' value gives 0.
                                If CurrentTableRow("Sstar") > 0 Then
                                    CurrentTableRow("S_state") = 1 'true
                                Else
                                    CurrentTableRow("S_state") = 0 'false
                                End If
                                CurrentTableRow("s20wstate") = 0
                                CurrentTableRow("s020wstate") = 0

                                ' SampleRow is valid only when SampleID > 0, which is why ks,
                                ' ksstate and mw_state are copied only inside these guards.
                                If SampleID > 0 Then
                                    CurrentTableRow("ks") = SampleTable.Rows(SampleRow)("ks")
                                    CurrentTableRow("ksstate") = SampleTable.Rows(SampleRow)("ksstate")
                                End If
                                'make these values consistent with older versions of the program which did not
                                ' support concentration dependence correction
                                CurrentTableRow("kdstate") = -1

                                'get the molar mass state for the sample
                                If SampleID > 0 Then
                                    CurrentTableRow("mw_state") = SampleTable.Rows(SampleRow)("mwstate")
                                End If

                                'record the sample and buffer id's from the sample and buffer table
                                If SampleID > 0 Then
                                    CurrentTableRow("sample_id") = SampleID
                                End If
                                If BufferID > 0 Then
                                    CurrentTableRow("buffer_id") = BufferID
                                End If

                                ' if this is an experiment from which both a linked sigma and sstar value were used 
                                ' to make corresponding velocity and equilibrium experiments then add in
                                ' the eqid of the corresponding Equilibrium experiment from the Equilibrium experiment table
                                ' (replaced below by the id of the stored experiment it matches, if it does)
                                If blnSplitNames Then CurrentTableRow("equil_expt_id") = eqid

                                CurrentTableRow("active") = 1
                                CurrentTableRow("modified") = Now()

                                ' next write the unique primary key/identification number in the row
                                CurrentTableRow("ID") = id

                                ' add the current row to the current database
                                VelExptTable.Rows.Add(CurrentTableRow)
                                PairVelID = id
                                PairVelRow = CurrentTableRow

                                ' mark the imported record as imported
                                currentrow("Imported") = True

                                ' next write to the log file
                                rtbLog.AppendBoldTextLine("Velocity experiment '" & strNewVelName & " dated " & FormatDateTime(NewVelTempDate, DateFormat.ShortDate) & "' does not exist in the current database and therefore will be imported.")

                                id = id + 1 'increment to the next unique primary key
                                counter = counter + 1 'increment to the number of rows added to the table

                            End If
                        End If

                        ' Next: the equilibrium experiments
                        '---------------------------------------------------------------

                        If blnUseVelsigma Then 'want to import the equilibrium experiment from this record
                            found = False
                            ' This search uses the live row count, so equilibrium rows added
                            ' earlier in this pass are matched as well.
                            For i = 0 To EqExptTable.Rows.Count - 1 'loop over extant equilibrium experiment names
                                If RTrim$(UCase$(EqExptTable.Rows(i)("NAME"))) = RTrim$(UCase$(strNewEqName)) And EqExptTable.Rows(i)("ExperimentDate") = NewEqTempDate Then
                                    found = True : Exit For
                                End If
                            Next i

                            If found Then ' equilibrium experiment record already exists in the database

                                'for now just skip trying to update older experiment records
                                'but mark the imported remains true, so that future reimports will also just skip them
                                currentrow("Imported") = True
                                If Not PairVelRow Is Nothing Then PairVelRow("equil_expt_id") = EqExptTable.Rows(i)("id")
                                rtbLog.AppendTextLine("Equilibrium experiment '" & strNewEqName & " dated " & FormatDateTime(NewEqTempDate, DateFormat.ShortDate) & "' exists in the current database and therefore will not be imported.")
                            Else 'need to import the data from the old record

                                ' record the new equil experiment name here which will get exchanged for the old name when the equil experiment is loaded
                                ' in the frmImportVSU1 sub
                                currentrow("NewEquilName") = strNewEqName

                                ' sufficient to search for sample and buffer names in just the newer tables
                                Dim SampleRow, BufferRow As Integer
                                Dim SampleID, BufferID As Long
                                SampleRow = -1
                                SampleID = 0
                                BufferID = 0
                                BufferRow = -1

                                If currentrow("samplename") <> "" Then
                                    For i = 0 To SampleTable.Rows.Count - 1
                                        If RTrim$(UCase$(SampleTable.Rows(i)("Name"))) = RTrim$(UCase$(currentrow("samplename"))) Then
                                            SampleID = SampleTable.Rows(i)("id") : SampleRow = i : Exit For
                                        End If
                                    Next i
                                End If

                                If currentrow("buffername") <> "" Then
                                    For i = 0 To BufferTable.Rows.Count - 1
                                        If RTrim$(UCase$(BufferTable.Rows(i)("Name"))) = RTrim$(UCase$(currentrow("buffername"))) Then
                                            BufferID = BufferTable.Rows(i)("id") : BufferRow = i : Exit For
                                        End If
                                    Next i
                                End If

                                Dim CurrentTableRow As DataRow = EqExptTable.NewRow()

                                ' create a new data row object
                                If blnSplitNames Then
                                    CurrentTableRow("name") = strNewEqName
                                    CurrentTableRow("ExperimentDate") = NewEqTempDate
                                Else
                                    CurrentTableRow("name") = currentrow("name")
                                    CurrentTableRow("ExperimentDate") = currentrow("date")
                                End If

                                ' populate the equilibrium experiment table specific fields.
                                ' Note that an exception will be thrown if a violation of the primary key
                                ' or unique constraints occur during the write operation
                                CurrentTableRow("Temp") = currentrow("Tc")
                                CurrentTableRow("vbar") = currentrow("vbar")
                                CurrentTableRow("rho") = currentrow("rho")
                                CurrentTableRow("rpm") = currentrow("rpm")
                                CurrentTableRow("Data") = currentrow("sigma")
                                ' The old sigma value goes into Data, with DataUnits set to 0.
                                CurrentTableRow("DataUnits") = 0

                                'record the sample and buffer id's from the sample and buffer table
                                If SampleID > 0 Then
                                    CurrentTableRow("sample_id") = SampleID
                                End If
                                If BufferID > 0 Then
                                    CurrentTableRow("buffer_id") = BufferID
                                End If

                                ' for split experiments record the equilibrium id and the id of the corresponding velocity experiment
                                ' for the delayed linking step, and increment the link counter
                                If blnSplitNames Then
                                    ' A two-dimensional array kept with ReDim Preserve can
                                    ' grow only in its last dimension, so each link is stored
                                    ' as a column: EqIDs(0, n) holds the new equilibrium key
                                    ' and EqIDs(1, n) the velocity key. After two split
                                    ' records, EqIDCounter is 2 and the last filled column is
                                    ' EqIDs(x, 1).
                                    ReDim Preserve EqIDs(1, EqIDCounter)
                                    EqIDs(0, EqIDCounter) = eqid
                                    ' PairVelID is the key of this same old record's velocity
                                    ' row, added above or matched with a stored experiment.
                                    EqIDs(1, EqIDCounter) = PairVelID
                                    EqIDCounter = EqIDCounter + 1
                                End If

                                CurrentTableRow("active") = 1
                                CurrentTableRow("modified") = Now()

                                ' next write the unique primary key/identification number in the row
                                CurrentTableRow("ID") = eqid

                                ' add the current row to the current database
                                EqExptTable.Rows.Add(CurrentTableRow)

                                ' mark the imported record as imported
                                currentrow("Imported") = True

                                ' next write to the log file
                                rtbLog.AppendBoldTextLine("Equilibrium experiment '" & strNewEqName & " dated " & FormatDateTime(NewEqTempDate, DateFormat.ShortDate) & "' does not exist in the current database and therefore will be imported.")

                                eqid = eqid + 1 'increment to the next unique primary key
                                blnUpdateEqExpts = blnUpdateEqExpts + 1 'increment to the number of rows added to the table

                            End If

                        End If

                    End If
                Next currentrow 'next experiment record in the old database

                'update the Equilibrium and Velocity Experiment Tables, and then use the stored delayed update linking information
                LogTableUpdates("Equilibrium Experiment", blnUpdateEqExpts)
                ' The equilibrium table is written first. The velocity table is written only
                ' if that succeeds, and the old experiment flags only if both succeed, so a
                ' failure leaves the flags as they were and a rerun reconsiders the same
                ' records.
                If WriteTableUpdates(EqExptTable, "EquilExperiment") Then 'success

                    LogTableUpdates("Velocity Experiment", counter)
                    If WriteTableUpdates(VelExptTable, "VelocExperiment") Then 'success, update the olddatabase's velocity experiment table
                        WriteOldTableUpdates(oldexperiments, "experiment")

                        ' Links from equilibrium rows to velocity rows are set only after both
                        ' experiment tables were stored. No equilibrium row gets a
                        ' veloc_expt_id while the velocity write is still pending or after it
                        ' has failed.
                        If EqIDCounter > 0 Then 'need to handle the deferred update for some equilibrium experiments

                            rtbLog.AppendBoldTextLine("Adding delayed links from equilibrium experiments to velocity experiments...")

                            ' UBound over the second dimension equals EqIDCounter - 1. The
                            ' inner search finds each new equilibrium row by the key it was
                            ' given during the experiment loop.
                            For i = 0 To UBound(EqIDs, 2)
                                found = False

                                For j = 0 To EqExptTable.Rows.Count - 1
                                    If EqExptTable.Rows(j)("id") = EqIDs(0, i) Then
                                        EqExptTable.Rows(j)("veloc_expt_id") = EqIDs(1, i)
                                        Exit For
                                    End If
                                Next j
                            Next i

                            'then update the eqexpt table
                            LogTableUpdates("Equilibrium Experiment", EqIDCounter)
                            ' This second write of the equilibrium table carries only the
                            ' veloc_expt_id values set just above. The velocity rows and the
                            ' old experiment flags were already stored before it.
                            WriteTableUpdates(EqExptTable, "EquilExperiment")

                        End If

                    Else 'velocity experiment table update failure
                        FillExperimentDataSet()
                        rtbLog.AppendBoldTextLine("Error during Velocity Experiment table update!")
                    End If

                Else 'equilibrium experiment table update failure
                    FillExperimentDataSet()
                    rtbLog.AppendBoldTextLine("Error during Equilibrium Experiment table update!")
                End If
            End If

            ' Next do the Result table
            '-------------------------------------------------------------------------------------------------------------------------------
            If chkImportResults.Checked Then
                rtbLog.SelectionIndent = 0
                rtbLog.AppendBoldTextLine("Working on the old Results table...")
                rtbLog.SelectionIndent = LogIndent

                rows = ResultTable.Rows.Count
                Dim VelRowCounter As Integer

                id = GetHighestID("Results") + 1
                currentrow = oldresults.NewRow
                counter = 0

                For Each currentrow In oldresults.Rows ' cycle through all of the old result records

                    ' if the record has already been imported, then skip it, otherwise import it
                    If IsDBNull(currentrow("Imported")) Then currentrow("Imported") = False

                    If chkIgnore.Checked And currentrow("Imported") <> 0 Then ' check to see if indicated as already imported
                        ' With chkIgnore, a result flagged earlier is skipped without any
                        ' lookup.
                        rtbLog.AppendTextLine("Result '" & currentrow("NAME") & "' has already been imported and therefore will be skipped.")
                    Else
                        'first check to see if this result name is already in the database
                        found = False
                        ' Results are matched by name only. An existing result is flagged but
                        ' never updated.
                        For i = 0 To rows - 1 'loop over extant result names
                            If RTrim$(UCase$(ResultTable.Rows(i)("NAME"))) = RTrim$(UCase$(currentrow("NAME"))) Then
                                found = True : Exit For
                            End If
                        Next i

                        If found Then ' result record already exists in the database

                            'for now just skip trying to update older result records
                            'but mark the imported remains true, so that future reimports will also just skip them
                            currentrow("Imported") = True
                            rtbLog.AppendTextLine("Result '" & currentrow("NAME") & "' exists in the current database and therefore will not be imported.")
                        Else 'need to import the data from the old record

                            'see if we can find the sample, buffer, and experiment IDs
                            Dim SampleRow, BufferRow As Integer
                            Dim SampleID, BufferID As Long
                            SampleRow = -1
                            SampleID = 0
                            BufferID = 0
                            BufferRow = -1

                            If currentrow("samplename") <> "" Then
                                For i = 0 To SampleTable.Rows.Count - 1
                                    If RTrim$(UCase$(SampleTable.Rows(i)("Name"))) = RTrim$(UCase$(currentrow("samplename"))) Then
                                        SampleID = SampleTable.Rows(i)("id") : SampleRow = i : Exit For
                                    End If
                                Next i
                            End If

                            If currentrow("buffername") <> "" Then
                                For i = 0 To BufferTable.Rows.Count - 1
                                    If RTrim$(UCase$(BufferTable.Rows(i)("Name"))) = RTrim$(UCase$(currentrow("buffername"))) Then
                                        BufferID = BufferTable.Rows(i)("id") : BufferRow = i : Exit For
                                    End If
                                Next i
                            End If

                            ' Set to 0 for each result, as a local in a loop keeps the previous row's value.
                            Dim VelExptID As Long = 0, EqExptID As Long = 0
                            Dim VelRow As Integer
                            Dim ExperimentName As String

                            ' kluge to deal with changed experiment names of some pre-version 2 velocity experiments
                            'for which both the Sstar and sigma values were used for corresponding velocity and equilibrium experiment
                            ' and split into two separate experiments.
                            If currentrow("experimentname") <> "" Then

                                ExperimentName = ""

                                found = False
                                ' The old experiments table is searched to learn whether this
                                ' result's experiment was renamed during import. VelRowCounter
                                ' keeps the index of that old row.
                                For i = 0 To oldexperiments.Rows.Count - 1
                                    If RTrim$(UCase$(oldexperiments.Rows(i)("Name"))) = RTrim$(UCase$(currentrow("experimentname"))) Then
                                        found = True : VelRowCounter = i : Exit For
                                    End If
                                Next i
                                If found Then
                                    ' A null NewVelocityName means the experiment kept its old
                                    ' name. Otherwise the renamed velocity experiment is the
                                    ' one looked up.
                                    If IsDBNull(oldexperiments.Rows(VelRowCounter)("NewVelocityName")) Then
                                        ExperimentName = currentrow("ExperimentName")
                                    Else
                                        ExperimentName = oldexperiments.Rows(VelRowCounter)("NewVelocityName")
                                    End If
                                Else
                                    ExperimentName = currentrow("ExperimentName")
                                End If

                                ' Velocity and equilibrium experiments are matched by name
                                ' only, not by date, and the first match wins.
                                For i = 0 To VelExptTable.Rows.Count - 1
                                    If RTrim$(UCase$(VelExptTable.Rows(i)("Name"))) = RTrim$(UCase$(ExperimentName)) Then
                                        VelExptID = VelExptTable.Rows(i)("id") : VelRow = i : Exit For
                                    End If
                                Next i

                                If found Then
                                    If IsDBNull(oldexperiments.Rows(VelRowCounter)("NewEquilName")) Then
                                        ExperimentName = currentrow("ExperimentName")
                                    Else
                                        ExperimentName = oldexperiments.Rows(VelRowCounter)("NewEquilName")
                                    End If
                                Else
                                    ExperimentName = currentrow("ExperimentName")
                                End If

                                For i = 0 To EqExptTable.Rows.Count - 1
                                    If RTrim$(UCase$(EqExptTable.Rows(i)("Name"))) = RTrim$(UCase$(ExperimentName)) Then
                                        EqExptID = EqExptTable.Rows(i)("id") : Exit For
                                    End If
                                Next i

                            End If

                            Dim CurrentTableRow As DataRow = ResultTable.NewRow()

                            ' create a new data row object
                            CurrentTableRow("name") = currentrow("name")


                            CurrentTableRow("Rin") = currentrow("R")
                            CurrentTableRow("Ro") = currentrow("Ro")
                            CurrentTableRow("Rp") = currentrow("Rp")
                            CurrentTableRow("R_state") = currentrow("aR")
                            CurrentTableRow("Fo") = currentrow("Fo")
                            CurrentTableRow("Fp") = currentrow("Fp")
                            CurrentTableRow("F_state") = 0

                            CurrentTableRow("S20w") = currentrow("s20w")
                            ' F is derived only when s20w is positive and both the velocity
                            ' experiment and the sample were found. vbar is brought to 20 C
                            ' from the experiment temperature before use.
                            If currentrow("s20w") > 0 And VelExptID > 0 And SampleID > 0 _
                                And VelExptID > 0 Then
                                CurrentTableRow("F") = CurrentResults.CalcFfromS20w(CurrentTableRow("S20w"), SampleTable.Rows(SampleRow)("MW"), _
                                                       CurrentSample.CalcVBar20FromT(VelExptTable.Rows(VelRow)("vbar"), VelExptTable.Rows(VelRow)("temp")))
                            End If

                            CurrentTableRow("Shape_choice") = currentrow("shapechoice")
                            'search for parent sample's pe/anisotropy values 
                            Dim y As Integer = -1
                            found = False
                            ' The anisotropy settings come from the old sample row matched by
                            ' name, not from the current Sample table.
                            For i = 0 To oldsamples.Rows.Count - 1
                                If RTrim$(UCase$(oldsamples.Rows(i)("Name"))) = RTrim$(UCase$(currentrow("samplename"))) Then
                                    y = i : found = True : Exit For
                                End If
                            Next

                            If found Then
                                'determined by whether or not there is a known denaturant used in the experiment
                                ' and whether or not the values were archive or not

                                Select Case CInt(oldsamples.Rows(y)("aaoverbin"))
                                    Case 0 '(for input of unknown anisotropies)
                                        CurrentTableRow("Delta1_state") = 0 'not used for absorbance
                                    Case 1 '(known constant anisotropy)
                                        CurrentTableRow("Delta1_state") = 4
                                        CurrentTableRow("aoverbin") = oldsamples.Rows(y)("aoverbin")
                                    Case 2 ' known constant aoverbin value 
                                        CurrentTableRow("Delta1_state") = 5
                                        CurrentTableRow("aoverbin") = oldsamples.Rows(y)("aoverbin")
                                    Case 3 ' known constant anisotropy linked to denaturant concentration 
                                        CurrentTableRow("Delta1_state") = 2
                                        CurrentTableRow("delta1in") = oldsamples.Rows(y)("delta1in")
                                    Case 4 ' constant overbin values which needs to be calculated
                                        CurrentTableRow("Delta1_state") = 3
                                        CurrentTableRow("delta1") = oldsamples.Rows(y)("delta1c")
                                End Select
                            Else
                                CurrentTableRow("Delta1_state") = 0
                            End If

                            'record the ID numbers for the appropriate parent
                            'sample, experiment, etc if they are nonnegative
                            'finally record the sample, buffer, and experiment id numbers

                            If SampleID > 0 Then CurrentTableRow("sample_id") = SampleID
                            If VelExptID > 0 Then CurrentTableRow("veloc_expt_id") = VelExptID
                            If EqExptID > 0 Then CurrentTableRow("equil_expt_id") = EqExptID

                            CurrentTableRow("active") = 1
                            CurrentTableRow("modified") = Now()

                            ' next write the unique primary key/identification number in the row
                            CurrentTableRow("ID") = id

                            ' add the current row to the current database
                            ResultTable.Rows.Add(CurrentTableRow)

                            ' mark the imported record as imported
                            currentrow("Imported") = True

                            ' next write to the log file
                            rtbLog.AppendBoldTextLine("Result '" & currentrow("NAME") & "' does not exist in the current database and therefore will be imported.")

                            id = id + 1 'increment to the next unique primary key
                            counter = counter + 1 'increment to the number of rows added to the table

                        End If

                    End If
                Next currentrow 'next result record in the old database

                LogTableUpdates("Results", counter)
                ' finally update the Results table from the current database
                If WriteTableUpdates(ResultTable, "Results") Then
                    WriteOldTableUpdates(oldresults, "results")
                Else 'results table update failure
                    FillExperimentDataSet()
                    rtbLog.AppendBoldTextLine("Error during Equilibrium Experiment table update!")
                End If

            End If

            ' The old user database is closed before the defaults step, which reads only the
            ' ini file.
            OldDBCon.Close()

            oldds.Dispose()
            newds.Dispose()

            ' Now we want to transfer to the imported version 1 default parameter values

            ' check for an old ini file, search first in normal install folder. Due to problems with 
            ' writing to that folder in recent windows versions it is likely that most users will have their
            ' v1 default .ini file stored in the c:\windows folder instead
            If chkMoveDefaults.Checked Then
                Dim strSearchPath As String = ""

                rtbLog.SelectionIndent = 0
                rtbLog.AppendBoldTextLine("Working on importing the version 1 program defaults...")
                rtbLog.SelectionIndent = LogIndent

                ' The search order is the sednterp1 folder under Program Files, then
                ' c:\sednterp, then c:\windows, and only then the file dialog. The first hit
                ' wins.
                If Dir$(My.Computer.FileSystem.SpecialDirectories.ProgramFiles & "\sednterp1\sednterp.ini") = "" Then
                    If Dir$("c:\sednterp\sednterp.ini") = "" Then
                        If Dir$("c:\windows\sednterp.ini") = "" Then
                            MsgBox("Unable to locate the sednterp.ini file holding the program default values to be imported. Usually that file is " & _
                                       "located in the program folder or in the c:\windows folder. Please locate that file using the following open file dialog.", _
                                       MsgBoxStyle.Information, TheProgram)
                            Me.OpenFileDialog1.Filter = ".ini files|*.ini"
                            OpenFileDialog1.FileName = "*.ini"
                            Me.OpenFileDialog1.InitialDirectory = My.Application.Info.DirectoryPath
                            OpenFileDialog1.ShowDialog()
                            If Dir$(OpenFileDialog1.FileName) = "" Then
                                rtbLog.AppendBoldTextLine("Unable to locate old .ini file, aborting import of program defaults...")
                            Else
                                strSearchPath = OpenFileDialog1.FileName
                            End If
                        Else
                            strSearchPath = "c:\windows\sednterp.ini"
                        End If
                    Else
                        strSearchPath = "c:\sednterp\sednterp.ini"
                    End If
                Else
                    strSearchPath = My.Computer.FileSystem.SpecialDirectories.ProgramFiles & "\sednterp1\sednterp.ini"
                End If

                ' also check that the files have read access as well, otherwise we won't be able to import most of the constants
                If Not strSearchPath = "" Then
                    Dim TmpResult As Integer
                    Dim intDefalutsFileStringLength As Integer = 80
                    Dim dblValue As Double
                    'section: the name of the section containing the key 
                    Dim strSection As String = "default" & vbNullChar
                    'Key: the name of the key whose associated string is to be retrieved. 
                    'If this parameter is NULL, all key names in the section specified by the lpAppName parameter are copied into the buffer specified by the lpReturnedString parameter.
                    Dim strKey As String = "vbar" & vbNullChar
                    'lpDefault: A pointer to a null-terminated default string. If the lpKeyName key cannot be found in the initialization file, 
                    'GetPrivateProfileString copies the default string to the lpReturnedString buffer. If this parameter is NULL, the default is an empty string, "".
                    Dim strDefault As String = DefaultVBar.ToString & vbNullChar
                    'ReturnedString: A pointer to the buffer that receives the retrieved string.
                    Dim strFileResult As String = StrDup(intDefalutsFileStringLength, " ")
                    ' When the key is missing, the current default passed in strDefault is
                    ' returned, so that value is kept.
                    TmpResult = GetPrivateProfileString(strSection, strKey, strDefault, strFileResult, intDefalutsFileStringLength, strSearchPath)
                    dblValue = CvDbl(Strings.Left(strFileResult, TmpResult))
                    ' enter the new db default
                    DefaultsTable.Rows(0)("VBar") = dblValue
                    ' enter the new default in the table
                    DefaultVBar = dblValue
                    rtbLog.AppendBoldTextLine("Imported default vbar = " & dblValue.ToString & " mL/g.")

                    strKey = "rho" & vbNullChar
                    strDefault = DefaultRho.ToString & vbNullChar
                    strFileResult = StrDup(intDefalutsFileStringLength, " ")
                    TmpResult = GetPrivateProfileString(strSection, strKey, strDefault, strFileResult, intDefalutsFileStringLength, strSearchPath)
                    dblValue = CvDbl(Strings.Left(strFileResult, TmpResult))
                    ' enter the new db default
                    DefaultsTable.Rows(0)("Density") = dblValue
                    ' enter the new default in the table
                    DefaultRho = dblValue
                    rtbLog.AppendBoldTextLine("Imported default buffer density = " & dblValue.ToString & " g/mL.")

                    strKey = "vis" & vbNullChar
                    strDefault = DefaultVisc.ToString & vbNullChar
                    strFileResult = StrDup(intDefalutsFileStringLength, " ")
                    TmpResult = GetPrivateProfileString(strSection, strKey, strDefault, strFileResult, intDefalutsFileStringLength, strSearchPath)
                    dblValue = CvDbl(Strings.Left(strFileResult, TmpResult))
                    ' enter the new db default
                    DefaultsTable.Rows(0)("Viscosity") = dblValue
                    ' enter the new default in the table
                    DefaultVisc = dblValue
                    ' The log shows the stored viscosity times 100. For example, 0.01002
                    ' appears as about 1.002 cp.
                    rtbLog.AppendBoldTextLine("Imported default buffer viscosity = " & CType(100 * (dblValue.ToString), String) & " cp.")

                    strKey = "pH" & vbNullChar
                    strDefault = DefaultpH.ToString & vbNullChar
                    strFileResult = StrDup(intDefalutsFileStringLength, " ")
                    TmpResult = GetPrivateProfileString(strSection, strKey, strDefault, strFileResult, intDefalutsFileStringLength, strSearchPath)
                    dblValue = CvDbl(Strings.Left(strFileResult, TmpResult))
                    DefaultsTable.Rows(0)("pH") = dblValue
                    DefaultpH = dblValue
                    rtbLog.AppendBoldTextLine("Imported default buffer pH = " & dblValue.ToString & ".")

                    strKey = "t" & vbNullChar
                    strDefault = DefaultEqTemp.ToString & vbNullChar
                    strFileResult = StrDup(intDefalutsFileStringLength, " ")
                    TmpResult = GetPrivateProfileString(strSection, strKey, strDefault, strFileResult, intDefalutsFileStringLength, strSearchPath)
                    dblValue = CvDbl(Strings.Left(strFileResult, TmpResult))
                    DefaultsTable.Rows(0)("EquilibriumTemperature") = dblValue
                    DefaultEqTemp = dblValue
                    rtbLog.AppendBoldTextLine("Imported default equilibrium experiment temperature = " & dblValue.ToString & "C.")

                    strKey = "sk" & vbNullChar
                    strDefault = DefaultkS.ToString & vbNullChar
                    strFileResult = StrDup(intDefalutsFileStringLength, " ")
                    TmpResult = GetPrivateProfileString(strSection, strKey, strDefault, strFileResult, intDefalutsFileStringLength, strSearchPath)
                    dblValue = CvDbl(Strings.Left(strFileResult, TmpResult))
                    DefaultsTable.Rows(0)("ks") = dblValue
                    DefaultkS = dblValue
                    ' The buffer is blanked again for the TellerMethod read below.
                    strFileResult = StrDup(intDefalutsFileStringLength, " ")
                    ' The log shows ks times 1000. For example, a stored 0.005 appears as 5.
                    rtbLog.AppendBoldTextLine("Imported default ks = " & CType(1000 * (dblValue.ToString), String) & " mL/g.")

                    strSection = "options" & vbNullChar
                    ' In this call strKey holds the section name and strValue the key. The
                    ' Teller setting is read from key TellerMethod in section options, and it
                    ' defaults to False.
                    strKey = "options"
                    'value to search for in the section specified above
                    Dim strValue As String = "TellerMethod"
                    'variable to take the resulting value from the query
                    Dim tmpStr As String = "False"
                    'set up the query
                    TmpResult = GetPrivateProfileString(strKey, strValue, tmpStr, strFileResult, intDefalutsFileStringLength, strSearchPath)
                    'the resulting value is returned in the string strFileResult 
                    If UCase(Strings.Left(strFileResult, TmpResult)) = "TRUE" Then
                        'set to true
                        DefaultsTable.Rows(0)("UseTellerMethod") = True
                        UseTellerMethod = True
                    Else
                        'set to false
                        DefaultsTable.Rows(0)("UseTellerMethod") = False
                        UseTellerMethod = False
                    End If
                    rtbLog.AppendBoldTextLine("Imported default for whether to use the Teller method to determine the anhydrous radius, which = " & UseTellerMethod.ToString)

                    strKey = "formscalingpercent" & vbNullChar
                    ' GetPrivateProfileInt returns 100 when the key is missing. The result is
                    ' clamped to 75..200, so 250 becomes 200 and 50 becomes 75.
                    gintFormSize = CInt(GetPrivateProfileInt(strSection, strKey, 100, strSearchPath))
                    If gintFormSize < 75 Then gintFormSize = 75
                    If gintFormSize > 200 Then gintFormSize = 200
                    DefaultsTable.Rows(0)("FormSize") = gintFormSize
                    rtbLog.AppendBoldTextLine("Imported default form scaling (size) = " & gintFormSize.ToString & "%")
                End If
                rtbLog.AppendTextLine("")
                rtbLog.AppendBoldTextLine("Writing updates to the Defaults table...")
                WriteTableUpdates(DefaultsTable, "Defaults")
            End If

            rtbLog.SelectionIndent = 0
            rtbLog.AppendTextLine("")
            rtbLog.AppendBoldTextLine("Import completed!")

        Catch ex As Exception
            MsgBox("Error: " & ex.Message & "during database import, aborting...", MsgBoxStyle.Exclamation, TheProgram)

            rtbLog.SelectionIndent = 0
            ' dbtransaction is set only once the sample or buffer step has begun its
            ' transactions, and olddbtransaction was begun next to it, so both are rolled back
            ' together. An error before that point rolls nothing back here.
            If Not dbtransaction Is Nothing Then
                If Not dbtransaction.Connection Is Nothing Then
                    dbtransaction.Rollback()
                    dbtransaction.Dispose()
                    olddbtransaction.Rollback()
                    olddbtransaction.Dispose()
                    rtbLog.AppendTextLine("")
                    rtbLog.AppendBoldTextLine("Rolling back pending changes to " & TableBase & " tables due to error...")
                End If
            End If
            rtbLog.AppendTextLine("")
            rtbLog.AppendBoldTextLine("Aborting import due to error...")

            ' Both connections are closed on any error.
            OldDBCon.Close()
            DBCon.Close()

        End Try

    End Sub

End Class
