Imports System.Data.SQLite

Partial Public Class frmDbImport
    Inherits System.Windows.Forms.Form

#Region "Imported Version 2 Database Handling"
    ''' <summary>
    ''' Runs the entire import in one call, reading the form's check boxes and the shared
    ''' current-database DataTables and connections, asking the user questions through message
    ''' boxes, input boxes and a split dialog, and logging every decision to rtbLog.
    ''' </summary>
    Private Sub ImportVersion2Database()
        ' AminoOldDS receives the six physical-constant tables read from the old file; SampleOldDS
        ' receives the sample, composition, buffer, experiment, result and defaults tables read
        ' later. Both are disposed near the end of the Try block, which an exception skips.
        Dim AminoOldDS As New DataSet
        Dim AminoOld As DataTable
        Dim ConjugatesOld As DataTable
        Dim DenatureOld As DataTable
        Dim ExtOld As DataTable
        Dim RhoOld As DataTable
        Dim ViscOld As DataTable
        Dim SampleOldDS As New DataSet
        Dim SampleOld As DataTable
        Dim BufferOld As DataTable
        Dim PeptideCompositionOld As DataTable
        Dim ConjugateCompositionOld As DataTable
        Dim BufferCompositionOld As DataTable
        Dim VelExptOld As DataTable
        Dim ResultOld As DataTable
        Dim BufferComponentsOld As DataTable
        Dim DefaultsOld As DataTable
        Dim CommandText As String = ""
        Dim OldRow As DataRow = Nothing
        Dim NewID As Long
        ' i is shared by nearly every search loop below. When a search ends with Exit For, i still
        ' holds the index of the matching row and the following update code reads it; when nothing
        ' matches, i equals the row count, which is why CompoundFound is always tested before i is
        ' used.
        Dim i As Integer
        Dim N As Integer
        Dim j As Integer
        Dim k As Integer

        ' Reused as the match flag for every name search, including the nested old-id then
        ' current-name lookups, so each search sets it to False first.
        Dim CompoundFound As Boolean
        ' TA belongs to the current connection DBCon and TA_old to the old file's connection; the
        ' sample and buffer steps open them as a pair so that the current tables and the old
        ' Imported flags commit or roll back together.
        Dim TA As SQLiteTransaction = Nothing
        Dim TA_old As SQLiteTransaction = Nothing
        ' Holds the names of the tables covered by the open transaction pair; it is used only in
        ' the rollback message of the Catch block.
        Dim TableList As String = ""

        Try
            ' Dir finds no match when the file is missing, so the import stops here before either
            ' connection is touched or any table is read.
            If Dir(OldDBPath, FileAttribute.Normal) = "" Then
                MsgBox("Did not find the old database file " & OldDBPath, MsgBoxStyle.Critical, TheProgram)
                Exit Sub
            End If

            ' Called before the old file is opened; every step below compares against and writes
            ' to the current database's tables.
            OpenDB("")

            ' Open the old database with amino acid and conjugates tables
            Old_SQL_DBCon.ConnectionString = "URI=file:" & OldDBPath & ";"

            ' Create the connection
            If Old_SQL_DBCon.State = ConnectionState.Closed Or Old_SQL_DBCon.State = ConnectionState.Broken Then Old_SQL_DBCon.Open()
            ' The old connection is opened only when closed or broken, then bound to
            ' Old_SQL_DBCommand, which is reused below for the ALTER TABLE statements; its
            ' Transaction property is reassigned each time a transaction on the old file starts.
            Old_SQL_DBCommand.Connection = Old_SQL_DBCon

            ' Log headings are bold and the detail lines under them plain, giving one block per
            ' table in rtbLog.
            rtbLog.AppendBoldTextLine("Reading physical constants tables from old database...")
            rtbLog.AppendTextLine("")
            ' Read all tables in the physical constants database
            'Read in the Amino table
            CommandText = "SELECT * FROM Amino WHERE active = 1 ORDER BY Namethree"
            ' Each physical-constant table is filled into AminoOldDS under its own name; only
            ' active rows are read for the first four, and the ORDER BY clauses fix the order in
            ' which rows are processed and logged.
            Using AA As New SQLiteDataAdapter(CommandText, Old_SQL_DBCon)
                AA.Fill(AminoOldDS, "amino")
                AminoOld = AminoOldDS.Tables("amino")
            End Using

            CommandText = "SELECT * FROM conjugates WHERE active = 1 ORDER BY Name"
            Using AA As New SQLiteDataAdapter(CommandText, Old_SQL_DBCon)
                AA.Fill(AminoOldDS, "conjugates")
                ConjugatesOld = AminoOldDS.Tables("conjugates")
            End Using

            CommandText = "SELECT * FROM denature WHERE active = 1 ORDER BY Name"
            Using AA As New SQLiteDataAdapter(CommandText, Old_SQL_DBCon)
                AA.Fill(AminoOldDS, "denature")
                DenatureOld = AminoOldDS.Tables("denature")
            End Using

            ' Sorting by Name and then nm keeps all wavelengths of one compound together, which
            ' the extinction loop relies on to write one log line per compound instead of one per
            ' wavelength.
            CommandText = "SELECT * FROM extinction WHERE active = 1 ORDER BY Name, nm"
            Using AA As New SQLiteDataAdapter(CommandText, Old_SQL_DBCon)
                AA.Fill(AminoOldDS, "extinction")
                ExtOld = AminoOldDS.Tables("extinction")
            End Using

            ' The density and viscosity series are read with no active filter, so inactive series
            ' in the old file are considered too.
            CommandText = "SELECT * FROM rhoseries ORDER BY Name"
            Using AA As New SQLiteDataAdapter(CommandText, Old_SQL_DBCon)
                AA.Fill(AminoOldDS, "rhoseries")
                RhoOld = AminoOldDS.Tables("rhoseries")
            End Using

            CommandText = "SELECT * FROM viscseries ORDER BY Name"
            Using AA As New SQLiteDataAdapter(CommandText, Old_SQL_DBCon)
                AA.Fill(AminoOldDS, "viscseries")
                ViscOld = AminoOldDS.Tables("viscseries")
            End Using

            ' A transaction on the old file is attached to Old_SQL_DBCommand for the
            ' AddImportedColumn calls. The loops below read and set an Imported column on each of
            ' these six DataTables, so these calls must come before any loop.
            TA_old = Old_SQL_DBCon.BeginTransaction()
            Old_SQL_DBCommand.Transaction = TA_old

            AddImportedColumn(AminoOld, "amino")
            AddImportedColumn(ConjugatesOld, "conjugates")
            AddImportedColumn(DenatureOld, "denature")
            AddImportedColumn(ExtOld, "extinction")
            AddImportedColumn(RhoOld, "rhoseries")
            AddImportedColumn(ViscOld, "viscseries")

            ' Committed and disposed at once; the sample step later opens a new TA_old for its own
            ' schema work.
            TA_old.Commit()
            TA_old.Dispose()

            ' Runs once, before the first GetHighestID call below.
            FillIdSequenceTable()

            ' Detail lines below wrap with a hanging indent; SelectionIndent is set back to zero
            ' before each bold heading and to LogIndent after it.
            rtbLog.SelectionHangingIndent = LogIndent

            ' The amino acid step runs when new constants are to be imported or existing ones
            ' overwritten. With only chkKeepAmino checked, matched rows are updated but unmatched
            ' old rows are neither added nor flagged.
            If chkImportNewPhyConsts.Checked Or chkKeepAmino.Checked Then
                rtbLog.AppendBoldTextLine("Working on old amino acid table...")
                rtbLog.SelectionIndent = LogIndent
                ' N is taken before the loop, so rows appended during it are not searched; two
                ' active old rows with the same namethree would both be appended.
                N = AminoTable.Rows.Count
                ' New rows get consecutive ids above the highest stored one: with a highest id of
                ' 25, the first added amino acid gets 26 and the next 27, because NewID is
                ' incremented only when a row is actually added.
                NewID = GetHighestID("Amino") + 1
                OldRow = AminoOld.NewRow
                ' k counts rows updated or added in this step and is what LogTableUpdates reports
                ' afterwards.
                k = 0
                For Each OldRow In AminoOld.Rows
                    ' A null flag becomes False so the comparison below always has a value; False
                    ' compares equal to 0, True does not.
                    If IsDBNull(OldRow("Imported")) Then OldRow("Imported") = False
                    ' With chkIgnore checked, rows flagged by an earlier run are skipped outright;
                    ' without it they are matched by name and updated or reported again like any
                    ' other row.
                    If chkIgnore.Checked = True And OldRow("Imported") <> 0 Then
                        rtbLog.AppendTextLine("Amino acid '" & OldRow("namethree") & "' has already been imported and therefore will be skipped.")
                        GoTo NextAmino
                    End If
                    CompoundFound = False
                    For i = 0 To N - 1
                        ' Matching is by three-letter code, ignoring case but not surrounding
                        ' spaces, unlike the later tables which also strip trailing spaces.
                        If UCase(AminoTable.Rows(i)("namethree")) = UCase(OldRow("namethree")) Then
                            CompoundFound = True
                            Exit For
                        End If
                    Next
                    If CompoundFound = True Then
                        ' Only chkKeepAmino lets old values overwrite a matching current row. The
                        ' name is copied only when the old row has one; the other columns are
                        ' copied even when null.
                        If chkKeepAmino.Checked = True Then
                            If Not IsDBNull(OldRow("name")) Then AminoTable.Rows(i)("name") = OldRow("name")
                            AminoTable.Rows(i)("nameone") = OldRow("nameone")
                            AminoTable.Rows(i)("Mr") = OldRow("Mr")
                            AminoTable.Rows(i)("vbar") = OldRow("vbar")
                            AminoTable.Rows(i)("Hiph7") = OldRow("Hiph7")
                            AminoTable.Rows(i)("Hiph4") = OldRow("Hiph4")
                            AminoTable.Rows(i)("extinction280") = OldRow("extinction")
                            AminoTable.Rows(i)("charge") = OldRow("charge")
                            AminoTable.Rows(i)("pKa") = OldRow("pKa")
                            ' On update these four codes get HasSpectrum = 1 and every other
                            ' matched amino acid is set to 0, overwriting whatever the current row
                            ' held.
                            If OldRow("namethree") = "PHE" Or OldRow("namethree") = "TYR" Or OldRow("namethree") = "TRP" Or OldRow("namethree") = "CY2" Then
                                AminoTable.Rows(i)("HasSpectrum") = 1
                            Else
                                AminoTable.Rows(i)("HasSpectrum") = 0
                            End If
                            ' SetModified is only allowed on an Unchanged row, hence the state
                            ' check; the call makes the row count as changed even when every
                            ' copied value equals the stored one.
                            If AminoTable.Rows(i).RowState <> DataRowState.Modified Then AminoTable.Rows(i).SetModified()
                            rtbLog.AppendBoldTextLine("Amino acid '" & OldRow("namethree") & "' exists in the current database, but will be updated to match the old database.")
                            OldRow("Imported") = True
                            k = k + 1
                        Else
                            ' Rows are flagged Imported whether they were updated or merely found,
                            ' so a later run with chkIgnore checked skips them either way.
                            OldRow("Imported") = True
                            rtbLog.AppendTextLine("Amino acid '" & OldRow("namethree") & "' exists in the current database and therefore will not be imported.")
                        End If
                    Else
                        ' Unmatched rows are added only when chkImportNewPhyConsts is checked;
                        ' otherwise they keep their flag of False and are not counted.
                        If chkImportNewPhyConsts.Checked = True Then
                            Dim NewRow As DataRow = AminoTable.NewRow
                            NewRow("name") = OldRow("name")
                            NewRow("namethree") = OldRow("namethree")
                            NewRow("nameone") = OldRow("nameone")
                            NewRow("Mr") = OldRow("Mr")
                            NewRow("vbar") = OldRow("vbar")
                            NewRow("Hiph7") = OldRow("Hiph7")
                            NewRow("Hiph4") = OldRow("Hiph4")
                            ' The old table's single extinction column feeds extinction280 here,
                            ' as it does for conjugates.
                            NewRow("extinction280") = OldRow("extinction")
                            NewRow("charge") = OldRow("charge")
                            NewRow("pKa") = OldRow("pKa")
                            NewRow("active") = 1
                            ' modified receives the time of the import, not any date from the old
                            ' row.
                            NewRow("modified") = Now()
                            NewRow("ID") = NewID

                            AminoTable.Rows.Add(NewRow)
                            OldRow("Imported") = True
                            rtbLog.AppendBoldTextLine("Amino acid '" & OldRow("namethree") & "' does not exist in the current database and therefore will be imported.")
                            NewID = NewID + 1
                            k = k + 1
                        End If
                    End If
NextAmino:
                Next
                ' Logs the count of updated plus added amino acids for this step.
                LogTableUpdates("Amino Acids", k)

                ' WriteOldSQLTableUpdates receives the old rows only after WriteTableUpdates
                ' reports success; on failure it is not called and FillSampleDataSet runs instead,
                ' so a table whose rows were not stored does not get its Imported flags passed on.
                If WriteTableUpdates(AminoTable, "Amino") = True Then
                    WriteOldSQLTableUpdates(AminoOld, "Amino")
                Else
                    FillSampleDataSet()
                End If
            End If

            ' Same gating as the amino acid step: chkKeepConjugates controls overwriting matches
            ' and chkImportNewPhyConsts controls adding new conjugates.
            If chkImportNewPhyConsts.Checked Or chkKeepConjugates.Checked Then
                rtbLog.SelectionIndent = 0
                rtbLog.AppendTextLine("")
                rtbLog.AppendBoldTextLine("Working on old conjugates table...")
                rtbLog.SelectionIndent = LogIndent
                ' As for amino acids, N excludes rows appended during the loop, so duplicate names
                ' in the old table would each be added.
                N = ConjugatesTable.Rows.Count
                NewID = GetHighestID("Conjugates") + 1
                OldRow = ConjugatesOld.NewRow
                k = 0
                For Each OldRow In ConjugatesOld.Rows
                    ' Conjugates with covalent = 0 are rejected before the chkIgnore test and
                    ' their flag is set to False, so they are never marked as imported and are
                    ' logged again on every run.
                    If OldRow("covalent") = 0 Then
                        rtbLog.AppendTextLine("Conjugate '" & OldRow("name") & "' is a 'non-covalent' conjugate, which is no longer supported, so it will not be imported.")
                        OldRow("Imported") = False
                        GoTo NextConjugateRecord
                    End If

                    If IsDBNull(OldRow("Imported")) Then OldRow("Imported") = False
                    If chkIgnore.Checked = True And OldRow("Imported") <> 0 Then
                        rtbLog.AppendTextLine("Conjugate '" & OldRow("name") & "' has already been imported and therefore will be skipped.")
                        GoTo NextConjugateRecord
                    End If
                    CompoundFound = False
                    For i = 0 To N - 1
                        ' Names match ignoring case and trailing spaces: an old 'heme ' matches a
                        ' current 'HEME'.
                        If RTrim(UCase(ConjugatesTable.Rows(i)("name"))) = RTrim(UCase(OldRow("name"))) Then
                            CompoundFound = True
                            Exit For
                        End If
                    Next
                    If CompoundFound = True Then
                        If chkKeepConjugates.Checked = True Then
                            ' A null Mr or vbar in the old row leaves the current value in place;
                            ' the remaining columns are copied even when null.
                            If Not IsDBNull(OldRow("Mr")) Then ConjugatesTable.Rows(i)("Mr") = OldRow("Mr")
                            If Not IsDBNull(OldRow("vbar")) Then ConjugatesTable.Rows(i)("vbar") = OldRow("vbar")
                            ConjugatesTable.Rows(i)("Hiph7") = OldRow("Hiph7")
                            ConjugatesTable.Rows(i)("Hiph4") = OldRow("Hiph4")
                            ConjugatesTable.Rows(i)("extinction280") = OldRow("extinction")
                            ConjugatesTable.Rows(i)("charge") = OldRow("charge")
                            ConjugatesTable.Rows(i)("pKa") = OldRow("pKa")
                            ConjugatesTable.Rows(i)("carbo") = OldRow("carbo")
                            If ConjugatesTable.Rows(i).RowState <> DataRowState.Modified Then ConjugatesTable.Rows(i).SetModified()
                            rtbLog.AppendBoldTextLine("Conjugate '" & OldRow("name") & "' exists in the current database, but will be updated to match the old database.")
                            OldRow("Imported") = True
                            k = k + 1
                        Else
                            OldRow("Imported") = True
                            rtbLog.AppendTextLine("Conjugate '" & OldRow("name") & "' exists in the current database and therefore will not be imported.")
                        End If
                    Else
                        If chkImportNewPhyConsts.Checked = True Then
                            Dim NewRow As DataRow = ConjugatesTable.NewRow
                            NewRow("id") = NewID
                            NewRow("name") = OldRow("name")
                            NewRow("mr") = OldRow("Mr")
                            NewRow("vbar") = OldRow("vbar")
                            NewRow("Hiph7") = OldRow("Hiph7")
                            NewRow("Hiph4") = OldRow("Hiph4")
                            NewRow("Extinction280") = OldRow("extinction")
                            NewRow("charge") = OldRow("charge")
                            NewRow("pKa") = OldRow("pKa")
                            NewRow("carbo") = OldRow("carbo")
                            ' New conjugates start with HasSpectrum = 0 and are active.
                            NewRow("HasSpectrum") = 0
                            NewRow("active") = 1
                            NewRow("modified") = Now()

                            ConjugatesTable.Rows.Add(NewRow)
                            OldRow("Imported") = True
                            rtbLog.AppendBoldTextLine("Conjugate '" & OldRow("name") & "' does not exist in the current database and therefore will be imported.")
                            NewID = NewID + 1
                            k = k + 1
                        End If
                    End If
NextConjugateRecord:
                Next
                ' Reports the updated plus added conjugate count.
                LogTableUpdates("Conjugates", k)

                If WriteTableUpdates(ConjugatesTable, "Conjugates") = True Then
                    WriteOldSQLTableUpdates(ConjugatesOld, "Conjugates")
                Else
                    FillSampleDataSet()
                End If
            End If

            ' Denaturants follow the same pattern, gated by chkKeepDenaturants for updates and
            ' chkImportNewPhyConsts for additions.
            If chkImportNewPhyConsts.Checked Or chkKeepDenaturants.Checked Then
                rtbLog.SelectionIndent = 0
                rtbLog.AppendTextLine("")
                rtbLog.AppendBoldTextLine("Working on old denaturants table...")
                rtbLog.SelectionIndent = LogIndent
                N = DenaturantsTable.Rows.Count
                NewID = GetHighestID("Denaturant") + 1
                OldRow = DenatureOld.NewRow
                k = 0
                For Each OldRow In DenatureOld.Rows
                    If IsDBNull(OldRow("Imported")) Then OldRow("Imported") = False
                    If chkIgnore.Checked = True And OldRow("Imported") <> 0 Then
                        rtbLog.AppendTextLine("Denaturant '" & OldRow("name") & "' has already been imported and therefore will be skipped.")
                        GoTo NextDenaturant
                    End If
                    CompoundFound = False
                    For i = 0 To N - 1
                        ' Name matching ignores case and trailing spaces, as for conjugates.
                        If RTrim(UCase(DenaturantsTable.Rows(i)("name"))) = RTrim(UCase(OldRow("name"))) Then
                            CompoundFound = True
                            Exit For
                        End If
                    Next
                    If CompoundFound = True Then
                        If chkKeepDenaturants.Checked = True Then
                            ' All five property columns are copied without null checks, so a null
                            ' in the old row replaces the current value.
                            DenaturantsTable.Rows(i)("Rhomin") = OldRow("Rhomin")
                            DenaturantsTable.Rows(i)("v3") = OldRow("v3")
                            DenaturantsTable.Rows(i)("g3") = OldRow("g3")
                            DenaturantsTable.Rows(i)("Md") = OldRow("Md")
                            DenaturantsTable.Rows(i)("carbo") = OldRow("carbo")
                            If DenaturantsTable.Rows(i).RowState <> DataRowState.Modified Then DenaturantsTable.Rows(i).SetModified()
                            rtbLog.AppendBoldTextLine("Denaturant '" & OldRow("name") & "' exists in the current database, but will be updated to match the old database.")
                            OldRow("Imported") = True
                            k = k + 1
                        Else
                            OldRow("Imported") = True
                            rtbLog.AppendTextLine("Denaturant '" & OldRow("name") & "' exists in the current database and therefore will not be imported.")
                        End If
                    Else
                        If chkImportNewPhyConsts.Checked = True Then
                            Dim NewRow As DataRow = DenaturantsTable.NewRow
                            NewRow("name") = OldRow("name")
                            NewRow("rhomin") = OldRow("rhomin")
                            NewRow("v3") = OldRow("v3")
                            NewRow("g3") = OldRow("g3")
                            NewRow("Md") = OldRow("Md")
                            NewRow("carbo") = OldRow("carbo")
                            NewRow("active") = 1
                            NewRow("modified") = Now()
                            NewRow("ID") = NewID

                            DenaturantsTable.Rows.Add(NewRow)
                            OldRow("Imported") = True
                            rtbLog.AppendBoldTextLine("Denaturant '" & OldRow("name") & "' does not exist in the current database and therefore will be imported.")
                            NewID = NewID + 1
                            k = k + 1
                        End If
                    End If
NextDenaturant:
                Next
                LogTableUpdates("Denaturants", k)

                If WriteTableUpdates(DenaturantsTable, "Denaturant") = True Then
                    ' The current table is written as Denaturant and the old one as denature, each
                    ' under its own file's table name.
                    WriteOldSQLTableUpdates(DenatureOld, "denature")
                Else
                    FillSampleDataSet()
                End If
            End If

            ' Set once a log line has been written for the current compound and reset when the
            ' name changes, so each compound gets a single message however many wavelengths it
            ' has.
            Dim ExtinctionIgnored As Boolean = False
            Dim DisulfideAbs As Integer = 0
            ' Extinction rows are matched per compound and wavelength, gated by chkKeepExtinction
            ' for updates and chkImportNewPhyConsts for additions.
            If chkImportNewPhyConsts.Checked Or chkKeepExtinction.Checked Then
                rtbLog.SelectionIndent = 0
                rtbLog.AppendTextLine("")
                rtbLog.AppendBoldTextLine("Working on old extinction table...")
                rtbLog.SelectionIndent = LogIndent
                N = ExtinctionTable.Rows.Count
                NewID = GetHighestID("Extinction") + 1
                OldRow = ExtOld.NewRow
                k = 0
                ' lastName tracks the compound being processed; excludeLowWavelengths is never
                ' reset, so the note about short wavelengths appears at most once per run.
                Dim lastName As String = ""
                Dim excludeLowWavelengths As Boolean = False
                Dim ExtinctionName As String = ""
                For Each OldRow In ExtOld.Rows
                    ' Rows arrive sorted by name, so a change of name starts a new compound: TYR
                    ' rows at 260, 270 and 280 nm produce one log line, not three.
                    If OldRow("name") <> lastName Then
                        lastName = OldRow("name")
                        ExtinctionIgnored = False
                    End If
                    If IsDBNull(OldRow("Imported")) Then OldRow("Imported") = False
                    If chkIgnore.Checked = True And OldRow("Imported") <> 0 Then
                        If ExtinctionIgnored = False Then
                            rtbLog.AppendTextLine("At least some extinction values for compound '" & OldRow("name") & "' have already been imported; those imported extinction records will be skipped.")
                            ExtinctionIgnored = True
                        End If
                        GoTo NextExt
                    End If
                    ' The four three-letter codes are mapped to the spelled-out names used in the
                    ' current extinction table; any other name is used unchanged. The log messages
                    ' still show the old name.
                    Select Case CStr(OldRow("name"))
                        Case "CY2"
                            ExtinctionName = "Disulfide"
                        Case "TYR"
                            ExtinctionName = "Tyrosine"
                        Case "PHE"
                            ExtinctionName = "Phenylalanine"
                        Case "TRP"
                            ExtinctionName = "Tryptophan"
                        Case Else
                            ExtinctionName = OldRow("name")
                    End Select
                    CompoundFound = False
                    For i = 0 To N - 1
                        ' A match needs both the mapped name and an equal nm, so an old TYR row at
                        ' 280 nm matches only the current Tyrosine row at 280 nm.
                        If RTrim(UCase(ExtinctionTable.Rows(i)("name"))) = RTrim(UCase(ExtinctionName)) And ExtinctionTable.Rows(i)("nm") = OldRow("nm") Then
                            CompoundFound = True
                            Exit For
                        End If
                    Next
                    If CompoundFound = True Then
                        If chkKeepExtinction.Checked = True Then
                            ' Only the extinction value is copied, and only when not null; the row
                            ' is still marked modified and counted.
                            If Not IsDBNull(OldRow("ext")) Then ExtinctionTable.Rows(i)("Extinction") = OldRow("ext")
                            If ExtinctionTable.Rows(i).RowState <> DataRowState.Modified Then ExtinctionTable.Rows(i).SetModified()
                            k = k + 1
                            If ExtinctionIgnored = False Then
                                ExtinctionIgnored = True
                                rtbLog.AppendBoldTextLine("Extinction records for compound '" & OldRow("name") & "' already exist in the current database, but they will be updated to match the old database.")
                            End If
                            OldRow("Imported") = True
                        Else
                            OldRow("Imported") = True
                            If ExtinctionIgnored = False Then
                                rtbLog.AppendTextLine("Extinction records for compound '" & OldRow("name") & "' already exist in the current database and therefore those records will not be imported.")
                                ExtinctionIgnored = True
                            End If
                        End If
                    Else
                        'exclude records in version 2 database with wavelength < 250 nm which never were used
                        If chkImportNewPhyConsts.Checked = True Then
                            ' The wavelength cutoff applies only to rows being added: a matched
                            ' row below 250 nm is still updated under chkKeepExtinction, and a
                            ' skipped short-wavelength row is not flagged Imported.
                            If OldRow("nm") >= 250 Then
                                Dim NewRow As DataRow = ExtinctionTable.NewRow
                                NewRow("name") = ExtinctionName
                                NewRow("nm") = OldRow("nm")
                                NewRow("Extinction") = OldRow("ext")
                                NewRow("active") = 1
                                NewRow("modified") = Now()
                                NewRow("ID") = NewID

                                ExtinctionTable.Rows.Add(NewRow)
                                OldRow("Imported") = True
                                If ExtinctionIgnored = False Then
                                    rtbLog.AppendBoldTextLine("Extinction records for compound '" & OldRow("name") & "' do not exist in the current database and therefore will be imported.")
                                    ExtinctionIgnored = True
                                End If
                                k = k + 1
                                NewID = NewID + 1
                            Else
                                If excludeLowWavelengths = False Then
                                    rtbLog.AppendTextLine("The old database contains data for wavelengths below 250 nm which are never used and therefore will not be imported.")
                                    excludeLowWavelengths = True
                                End If

                            End If
                        End If
                    End If
NextExt:
                Next
                ' Reports the number of extinction records updated or added, counted per
                ' wavelength.
                LogTableUpdates("Extinction", k)

                If WriteTableUpdates(ExtinctionTable, "Extinction") = True Then
                    WriteOldSQLTableUpdates(ExtOld, "extinction")
                Else
                    FillSampleDataSet()
                End If
            End If

            'make sure all solutes having density series have a name entry in the solutes table
            Dim SoluteNames() As String = Nothing
            ' SoluteNames and NewSolutes collect every solute name that gets a new density or
            ' viscosity series in this run; after both series steps these names become new Solutes
            ' rows.
            Dim NewSolutes As Integer = 0
            If chkImportNewPhyConsts.Checked Or chkKeepDensity.Checked Then
                rtbLog.SelectionIndent = 0
                rtbLog.AppendTextLine("")
                rtbLog.AppendBoldTextLine("Working on the old solute density table...")
                rtbLog.SelectionIndent = LogIndent
                ' Density series are matched by name ignoring case and trailing spaces; the eight
                ' coefficient and range columns are copied without null checks.
                N = RhoSeriesTable.Rows.Count
                NewID = GetHighestID("RhoSeries") + 1
                OldRow = RhoOld.NewRow
                k = 0
                For Each OldRow In RhoOld.Rows
                    If IsDBNull(OldRow("Imported")) Then OldRow("Imported") = False
                    If chkIgnore.Checked = True And OldRow("Imported") <> 0 Then
                        rtbLog.AppendTextLine("Solute " & OldRow("name") & "'s density data has already been imported and therefore will be skipped.")
                        GoTo NextRho
                    End If
                    CompoundFound = False
                    For i = 0 To N - 1
                        If RTrim(UCase(RhoSeriesTable.Rows(i)("name"))) = RTrim(UCase(OldRow("name"))) Then
                            CompoundFound = True
                            Exit For
                        End If
                    Next
                    If CompoundFound = True Then
                        If chkKeepDensity.Checked = True Then
                            RhoSeriesTable.Rows(i)("a") = OldRow("a")
                            RhoSeriesTable.Rows(i)("b") = OldRow("b")
                            RhoSeriesTable.Rows(i)("c") = OldRow("c")
                            RhoSeriesTable.Rows(i)("d") = OldRow("d")
                            RhoSeriesTable.Rows(i)("e") = OldRow("e")
                            RhoSeriesTable.Rows(i)("f") = OldRow("f")
                            RhoSeriesTable.Rows(i)("Cmax") = OldRow("Cmax")
                            RhoSeriesTable.Rows(i)("ErrorMax") = OldRow("ErrorMax")
                            If RhoSeriesTable.Rows(i).RowState <> DataRowState.Modified Then RhoSeriesTable.Rows(i).SetModified()
                            rtbLog.AppendBoldTextLine("Solute " & OldRow("name") & "'s density data exists in the current database, but will be updated to match the old database.")
                            OldRow("Imported") = True
                            k = k + 1
                        Else
                            OldRow("Imported") = True
                            rtbLog.AppendTextLine("Solute " & OldRow("name") & "'s density data exists in the current database and therefore will not be imported.")
                        End If
                    Else
                        If chkImportNewPhyConsts.Checked = True Then
                            ' The array grows by one per new name; ReDim Preserve keeps the names
                            ' already stored.
                            ReDim Preserve SoluteNames(NewSolutes)
                            SoluteNames(NewSolutes) = OldRow("name")
                            NewSolutes += 1
                            Dim NewRow As DataRow = RhoSeriesTable.NewRow
                            NewRow("name") = OldRow("name")
                            NewRow("a") = OldRow("a")
                            NewRow("b") = OldRow("b")
                            NewRow("c") = OldRow("c")
                            NewRow("d") = OldRow("d")
                            NewRow("e") = OldRow("e")
                            NewRow("f") = OldRow("f")
                            NewRow("Cmax") = OldRow("Cmax")
                            NewRow("ErrorMax") = OldRow("ErrorMax")
                            NewRow("Source") = ""
                            NewRow("active") = 1
                            NewRow("modified") = Now()
                            NewRow("ID") = NewID

                            RhoSeriesTable.Rows.Add(NewRow)
                            OldRow("Imported") = True
                            rtbLog.AppendBoldTextLine("Solute " & OldRow("name") & "'s density data does not exist in the current database and therefore will be imported.")
                            k = k + 1
                            NewID = NewID + 1
                        End If
                    End If
NextRho:
                Next
                LogTableUpdates("Solute Density", k)

                ' A failed density write calls FillBufferDataSet, whereas the earlier constant
                ' steps call FillSampleDataSet.
                If WriteTableUpdates(RhoSeriesTable, "RhoSeries") = True Then
                    WriteOldSQLTableUpdates(RhoOld, "rhoseries")
                Else
                    FillBufferDataSet()
                End If

            End If

            ' Viscosity series follow the density pattern but also add their names to SoluteNames
            ' when not already present.
            If chkImportNewPhyConsts.Checked Or chkKeepViscosity.Checked Then
                Dim SoluteNameFound As Boolean = False
                rtbLog.SelectionIndent = 0
                rtbLog.AppendTextLine("")
                rtbLog.AppendBoldTextLine("Working on the old solute viscosity table...")
                rtbLog.SelectionIndent = LogIndent
                N = ViscSeriesTable.Rows.Count
                NewID = GetHighestID("ViscSeries") + 1
                OldRow = ViscOld.NewRow
                k = 0
                For Each OldRow In ViscOld.Rows
                    If IsDBNull(OldRow("Imported")) Then OldRow("Imported") = False
                    If chkIgnore.Checked = True And OldRow("Imported") <> 0 Then
                        rtbLog.AppendTextLine("Solute " & OldRow("name") & "'s viscosity data has already been imported and therefore will be skipped.")
                        GoTo NextVisc
                    End If
                    CompoundFound = False
                    For i = 0 To N - 1
                        If RTrim(UCase(ViscSeriesTable.Rows(i)("name"))) = RTrim(UCase(OldRow("name"))) Then
                            CompoundFound = True
                            Exit For
                        End If
                    Next
                    If CompoundFound = True Then
                        If chkKeepViscosity.Checked = True Then
                            ViscSeriesTable.Rows(i)("a") = OldRow("a")
                            ViscSeriesTable.Rows(i)("b") = OldRow("b")
                            ViscSeriesTable.Rows(i)("c") = OldRow("c")
                            ViscSeriesTable.Rows(i)("d") = OldRow("d")
                            ViscSeriesTable.Rows(i)("e") = OldRow("e")
                            ViscSeriesTable.Rows(i)("Cmax") = OldRow("Cmax")
                            ViscSeriesTable.Rows(i)("ErrorMax") = OldRow("ErrorMax")
                            If ViscSeriesTable.Rows(i).RowState <> DataRowState.Modified Then ViscSeriesTable.Rows(i).SetModified()
                            rtbLog.AppendBoldTextLine("Solute " & OldRow("name") & "'s viscosity data exists in the current database, but will be updated to match the old database.")
                            OldRow("Imported") = True
                            k = k + 1
                        Else
                            OldRow("Imported") = True
                            rtbLog.AppendTextLine("Solute " & OldRow("name") & "'s viscosity data exists in the current database and therefore will not be imported.")
                        End If
                    Else
                        If chkImportNewPhyConsts.Checked = True Then
                            SoluteNameFound = False
                            ' A solute given a new density series above is already listed; this
                            ' search keeps it from appearing twice, so a solute new in both tables
                            ' becomes one Solutes row linked to both series. The comparison is
                            ' exact, so names differing only in case count as two.
                            For i = 0 To NewSolutes - 1
                                If SoluteNames(i) = OldRow("name") Then
                                    SoluteNameFound = True
                                    Exit For
                                End If
                            Next
                            If SoluteNameFound = False Then
                                ReDim Preserve SoluteNames(NewSolutes)
                                SoluteNames(NewSolutes) = OldRow("name")
                                NewSolutes += 1
                            End If
                            Dim NewRow As DataRow = ViscSeriesTable.NewRow
                            NewRow("name") = OldRow("name")
                            NewRow("a") = OldRow("a")
                            NewRow("b") = OldRow("b")
                            NewRow("c") = OldRow("c")
                            NewRow("d") = OldRow("d")
                            NewRow("e") = OldRow("e")
                            NewRow("Cmax") = OldRow("Cmax")
                            NewRow("ErrorMax") = OldRow("ErrorMax")
                            NewRow("Source") = ""
                            NewRow("active") = 1
                            NewRow("modified") = Now()
                            NewRow("ID") = NewID

                            ViscSeriesTable.Rows.Add(NewRow)
                            OldRow("Imported") = True
                            rtbLog.AppendBoldTextLine("Solute " & OldRow("name") & "'s viscosity data does not exist in the current database and therefore will be imported.")
                            NewID = NewID + 1
                            k = k + 1
                        End If
                    End If
NextVisc:
                Next
                LogTableUpdates("Solute Viscosity", k)

                If WriteTableUpdates(ViscSeriesTable, "ViscSeries") = True Then
                    WriteOldSQLTableUpdates(ViscOld, "Viscseries")
                Else
                    FillBufferDataSet()
                End If
            End If

            Dim SoluteMW As String
            ' Runs only when at least one name was collected in this run; solutes whose series
            ' already existed are left alone.
            If NewSolutes > 0 Then
                Dim RhoSeriesID As Long
                Dim ViscSeriesID As Long

                rtbLog.AppendTextLine("")
                rtbLog.AppendBoldTextLine("Adding " & NewSolutes.ToString & " new solutes to the Solutes table")
                ' Warns the user up front, since each new solute stops the import for a molar mass
                ' and possibly a density entry.
                MsgBox("Note that importing the solute density and viscosity tables resulted in the addition of " & NewSolutes.ToString() & " new solutes. Those new solute names will now be added to the Solutes table, and linked to the density or viscosity data, but you will now be asked to provide the molar mass for each new solute, and if the solute is a liquid then its density is also needed. (These values are needed to convert between different concentration scales.)", MsgBoxStyle.Information, TheProgram)
                For i = 0 To NewSolutes - 1
                    RhoSeriesID = 0
                    ViscSeriesID = 0

                    ' Series ids are found by exact name in the current in-memory tables, which
                    ' now include rows appended above; when a solute has only one kind of series
                    ' the other id stays 0 and its link column is left unset.
                    For j = 0 To RhoSeriesTable.Rows.Count - 1
                        If RhoSeriesTable.Rows(j)("name") = SoluteNames(i) Then
                            RhoSeriesID = RhoSeriesTable.Rows(j)("id")
                            Exit For
                        End If
                    Next

                    For j = 0 To ViscSeriesTable.Rows.Count - 1
                        If ViscSeriesTable.Rows(j)("name") = SoluteNames(i) Then
                            ViscSeriesID = ViscSeriesTable.Rows(j)("id")
                            Exit For
                        End If
                    Next


                    Dim NewRow As DataRow = SolutesTable.NewRow
                    NewRow("name") = SoluteNames(i)
                    ' Adding i keeps ids distinct within this loop: with a highest id of 40 the
                    ' three new solutes get 41, 42 and 43, as long as the value returned does not
                    ' change before the write below.
                    NewRow("id") = GetHighestID("Solutes") + 1 + i
                    If RhoSeriesID > 0 Then NewRow("SoluteRhoID") = RhoSeriesID
                    If ViscSeriesID > 0 Then NewRow("SoluteViscID") = ViscSeriesID
' The prompt repeats until CvDbl of the entry is above zero; the loop ends only on such an entry.
NewSoluteMW:
                    SoluteMW = InputBox("Input the molar mass (Da) for solute '" & SoluteNames(i) & "'.", "0")
                    If CvDbl(SoluteMW) > 0 Then
                        NewRow("SoluteMW") = CvDbl(SoluteMW)
                    Else
                        Beep()
                        MsgBox("Not a valid input", MsgBoxStyle.Critical, TheProgram)
                        GoTo NewSoluteMW
                    End If

                    ' DefaultButton2 makes No the default answer, so a solute is treated as a
                    ' non-liquid unless Yes is chosen; only liquids get SoluteLiquidDensity.
                    If MsgBox("Is solute '" & SoluteNames(i) & "' a liquid?", MsgBoxStyle.YesNo + MsgBoxStyle.Information + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
NewLiquidDensity:
                        ' SoluteMW is reused here to hold the density text, with the same
                        ' repeat-until-positive check.
                        SoluteMW = InputBox("Input the density (g/mL) for solute '" & SoluteNames(i) & "'.", "0")
                        If CvDbl(SoluteMW) > 0 Then
                            NewRow("SoluteLiquidDensity") = CvDbl(SoluteMW)
                        Else
                            Beep()
                            MsgBox("Not a valid input", MsgBoxStyle.Critical, TheProgram)
                            GoTo NewLiquidDensity
                        End If

                    End If

                    NewRow("active") = 1
                    NewRow("modified") = Now()
                    ' The row is appended only after both answers are accepted, so a row is never
                    ' half-filled in the table.
                    SolutesTable.Rows.Add(NewRow)
                Next
                ' Unlike the other steps, there are no old rows to pass to
                ' WriteOldSQLTableUpdates, because these solutes come from series names rather
                ' than from an old table.
                LogTableUpdates("Solutes", NewSolutes)
                If WriteTableUpdates(SolutesTable, "Solutes") = False Then FillBufferDataSet()
            End If

            rtbLog.SelectionIndent = 0
            rtbLog.AppendTextLine("")
            ' The sample-related tables are read only now, after all physical-constant steps have
            ' written their tables.
            rtbLog.AppendBoldTextLine("Reading the sample, buffer, experiment, and results tables from the old user database...")
            rtbLog.AppendTextLine("")
            ' Read in the sample table
            CommandText = "SELECT * FROM Sample WHERE active = 1 ORDER BY Name"
            ' Each table goes into SampleOldDS with the same active filter. The composition tables
            ' are sorted by owner id so each sample's or buffer's rows arrive together, which
            ' their loops need to detect a change of owner.
            Using AA As New SQLiteDataAdapter(CommandText, Old_SQL_DBCon)
                AA.Fill(SampleOldDS, "Sample")
                SampleOld = SampleOldDS.Tables("Sample")
            End Using

            ' Read in the amino peptide composition table
            CommandText = "SELECT * FROM aminoComposition WHERE active = 1 ORDER BY sampleID, aminoID"
            Using AA As New SQLiteDataAdapter(CommandText, Old_SQL_DBCon)
                AA.Fill(SampleOldDS, "aminoComposition")
                PeptideCompositionOld = SampleOldDS.Tables("aminoComposition")
            End Using

            ' Read in the conjugate table
            CommandText = "SELECT * FROM conjugateComposition WHERE active = 1 ORDER BY sampleID, conjugateID"
            Using AA As New SQLiteDataAdapter(CommandText, Old_SQL_DBCon)
                AA.Fill(SampleOldDS, "conjugateComposition")
                ConjugateCompositionOld = SampleOldDS.Tables("conjugateComposition")
            End Using


            ' Read in the buffer table
            CommandText = "SELECT * FROM Buffer WHERE active = 1 ORDER BY NAME"
            Using AA As New SQLiteDataAdapter(CommandText, Old_SQL_DBCon)
                AA.Fill(SampleOldDS, "Buffer")
                BufferOld = SampleOldDS.Tables("Buffer")
            End Using

            ' Read in the buffer composition table
            CommandText = "SELECT * FROM BufferComposition WHERE active = 1 ORDER BY bufferID, componentID"
            Using AA As New SQLiteDataAdapter(CommandText, Old_SQL_DBCon)
                AA.Fill(SampleOldDS, "BufferComposition")
                BufferCompositionOld = SampleOldDS.Tables("BufferComposition")
            End Using

            ' Read in the buffer component table
            CommandText = "SELECT * FROM BufferComponent WHERE active = 1 ORDER BY name"
            Using AA As New SQLiteDataAdapter(CommandText, Old_SQL_DBCon)
                AA.Fill(SampleOldDS, "BufferComponent")
                BufferComponentsOld = SampleOldDS.Tables("BufferComponent")
            End Using

            ' Read in the experiment table
            CommandText = "SELECT * FROM Experiment WHERE active = 1 ORDER BY NAME ASC, modified DESC"
            ' Experiments with the same name arrive newest first; the sample step below uses the
            ' first experiment row it meets for a sample, so name order decides which one supplies
            ' the molar mass.
            Using AA As New SQLiteDataAdapter(CommandText, Old_SQL_DBCon)
                AA.Fill(SampleOldDS, "Experiment")
                VelExptOld = SampleOldDS.Tables("Experiment")
            End Using

            ' Read in the results table
            CommandText = "SELECT * FROM Results WHERE active = 1 ORDER BY NAME"
            Using AA As New SQLiteDataAdapter(CommandText, Old_SQL_DBCon)
                AA.Fill(SampleOldDS, "Results")
                ResultOld = SampleOldDS.Tables("Results")
            End Using

            ' A second transaction on the old file wraps the Imported columns for these eight
            ' tables and the two new experiment columns.
            TA_old = Old_SQL_DBCon.BeginTransaction()
            Old_SQL_DBCommand.Transaction = TA_old

            AddImportedColumn(SampleOld, "sample")
            AddImportedColumn(PeptideCompositionOld, "aminoComposition")
            AddImportedColumn(ConjugateCompositionOld, "conjugateComposition")
            AddImportedColumn(BufferOld, "buffer")
            AddImportedColumn(BufferCompositionOld, "bufferComposition")
            AddImportedColumn(BufferComponentsOld, "bufferComponent")
            AddImportedColumn(VelExptOld, "experiment")
            AddImportedColumn(ResultOld, "results")
            ' NewVelocityName and NewEquilName record the names given to the velocity and
            ' equilibrium rows made from each old experiment; the results step reads them to find
            ' those rows. Each column is added to the old file and to the in-memory table, only
            ' when missing, so a later run does not add it again.
            If Not VelExptOld.Columns.Contains("NewVelocityName") Then
                CommandText = "ALTER TABLE [Experiment] ADD COLUMN [NewVelocityName] TEXT;"
                Old_SQL_DBCommand.CommandText = CommandText
                Old_SQL_DBCommand.ExecuteNonQuery()
                VelExptOld.Columns.Add("NewVelocityName", GetType(System.String))
            End If
            If Not VelExptOld.Columns.Contains("NewEquilName") Then
                CommandText = "ALTER TABLE [Experiment] ADD COLUMN [NewEquilName] TEXT;"
                Old_SQL_DBCommand.CommandText = CommandText
                Old_SQL_DBCommand.ExecuteNonQuery()
                VelExptOld.Columns.Add("NewEquilName", GetType(System.String))
            End If

            ' Committed before any sample is processed, so the schema change stays even if a later
            ' step rolls back.
            TA_old.Commit()
            TA_old.Dispose()

            ' CurrentSampleName and CurrentSamplePK are shared by both composition loops and
            ' reused by the experiment and result steps for sample lookups.
            Dim CurrentSampleName As String = ""
            Dim CurrentSamplePK As Long = 0

            ' Samples are only added, never updated: an existing sample with the same name is left
            ' as it is.
            If chkImportSamples.Checked = True Then
                rtbLog.SelectionIndent = 0
                rtbLog.AppendBoldTextLine("Working on the old Samples table...")
                rtbLog.SelectionIndent = LogIndent
                N = SampleTable.Rows.Count
                NewID = GetHighestID("Samples") + 1
                ' Lists samples skipped or found existing in this run; the composition loops leave
                ' out the composition rows of every listed sample.
                Dim ImportedSampleNames() As String = Nothing
                Dim Nsamples As Integer = 0
                OldRow = SampleOld.NewRow
                k = 0
                For Each OldRow In SampleOld.Rows
                    If IsDBNull(OldRow("Imported")) Then OldRow("Imported") = False
                    ' A skipped sample's name is still recorded, so its composition rows are
                    ' treated as already present.
                    If chkIgnore.Checked = True And OldRow("Imported") <> 0 Then
                        rtbLog.AppendTextLine("Sample '" & OldRow("NAME") & "' has already been imported and therefore will be skipped.")
                        ReDim Preserve ImportedSampleNames(Nsamples)
                        ImportedSampleNames(Nsamples) = OldRow("NAME")
                        Nsamples += 1
                        GoTo NextSample
                    End If
                    CompoundFound = False
                    ' The search bound is the live row count, so a sample appended earlier in this
                    ' loop is found: a second old sample with the same name is reported as
                    ' existing and flagged.
                    For i = 0 To SampleTable.Rows.Count - 1
                        If RTrim(UCase(SampleTable.Rows(i)("NAME"))) = RTrim(UCase(OldRow("NAME"))) Then
                            CompoundFound = True
                            Exit For
                        End If
                    Next

                    If CompoundFound = True Then
                        ReDim Preserve ImportedSampleNames(Nsamples)
                        ImportedSampleNames(Nsamples) = OldRow("NAME")
                        Nsamples += 1
                        OldRow("Imported") = True
                        rtbLog.AppendTextLine("Sample '" & OldRow("NAME") & "' exists in the current database and therefore will not be imported.")
                    Else
                        Dim NewRow As DataRow = SampleTable.NewRow
                        NewRow("name") = OldRow("name")
                        ' With a direct-entry value present, a null calcvbar selects the standard
                        ' vbar (state 1) and otherwise the calculated one (state 2). With no
                        ' direct entry, a null vbarstandard selects the calculated vbar (state 2)
                        ' and otherwise the standard one (state 1).
                        If Not IsDBNull(OldRow("vbardirectentry")) Then
                            If IsDBNull(OldRow("calcvbar")) Then
                                NewRow("vbarstandard") = OldRow("vbarstandard")
                                NewRow("vbarstandardT") = OldRow("vbarstandardT")
                                NewRow("vbarstate") = 1
                            Else
                                NewRow("VBarCalc") = OldRow("calcvbar")
                                NewRow("vbarstate") = 2
                                NewRow("vbarstandardT") = LogIndent
                            End If
                        Else
                            If IsDBNull(OldRow("vbarstandard")) Then
                                NewRow("VBarCalc") = OldRow("calcvbar")
                                NewRow("vbarstate") = 2
                                NewRow("vbarstandardT") = LogIndent
                            Else
                                NewRow("vbarstandard") = OldRow("vbarstandard")
                                NewRow("vbarstandardT") = OldRow("vbarstandardT")
                                NewRow("vbarstate") = 1
                            End If
                        End If

                        ' A positive calcHydration becomes Delta1 with state 3; Delta1CalcState is
                        ' -1 when pH is null or above 4 and 1 otherwise, so pH 7 gives -1 and pH 3
                        ' gives 1.
                        If CvDbl(OldRow("calcHydration")) > 0 Then
                            NewRow("Delta1") = OldRow("calcHydration")
                            NewRow("Delta1State") = 3
                            If IsDBNull(OldRow("pH")) Then
                                NewRow("Delta1CalcState") = -1
                            Else
                                If CvDbl(OldRow("pH")) > 4 Then
                                    NewRow("Delta1CalcState") = -1
                                Else
                                    NewRow("Delta1CalcState") = 1
                                End If
                            End If
                        Else
                            NewRow("Delta1CalcState") = 0
                            NewRow("Delta1CalcState") = 1
                        End If

                        ' Finds the first old experiment, in name order, that points at this
                        ' sample; its fields are used below when the sample has no calcMr.
                        Dim mrFound As Boolean = False
                        Dim expRecord As Integer = -1
                        For i = 0 To VelExptOld.Rows.Count - 1
                            If VelExptOld.Rows(i)("sample_id") = OldRow("id") Then
                                mrFound = True
                                expRecord = i
                                Exit For
                            End If
                        Next
                        ' A stored calcMr is used directly; otherwise the molar mass comes from
                        ' the linked experiment or, failing that, is left for later calculation or
                        ' user entry.
                        If IsDBNull(OldRow("calcMr")) Then
                            If mrFound Then
                                ' The experiment's calculatedBy decides MWState: qtFromComposition
                                ' gives -1 and qtFromSigma gives 2, both copying Mp.
                                If VelExptOld.Rows(expRecord)("calculatedBy") = "qtFromComposition" Then
                                    NewRow("MW") = VelExptOld.Rows(expRecord)("Mp")
                                    NewRow("MWState") = -1
                                ElseIf VelExptOld.Rows(expRecord)("calculatedBy") = "qtFromSigma" Then
                                    NewRow("MW") = VelExptOld.Rows(expRecord)("Mp")
                                    NewRow("MWState") = 2
                                Else
                                    ' Any other method copies a positive Mp, else derives MW from
                                    ' Mb, vbar and rho when all three are positive, else sets it
                                    ' to 0; MWState is 1 in every case.
                                    If VelExptOld.Rows(expRecord)("Mp") > 0 Then
                                        NewRow("MW") = VelExptOld.Rows(expRecord)("Mp")
                                    Else
                                        If VelExptOld.Rows(expRecord)("Mb") > 0 And VelExptOld.Rows(expRecord)("vbar") > 0 And VelExptOld.Rows(expRecord)("rho") > 0 Then
                                            ' MW = Mb / (1 - vbar·rho): Mb 10000, vbar 0.73 and
                                            ' rho 1.0 give 10000 / 0.27, about 37037.
                                            NewRow("MW") = VelExptOld.Rows(expRecord)("Mb") / (1.0 - VelExptOld.Rows(expRecord)("vbar") * VelExptOld.Rows(expRecord)("rho"))
                                        Else
                                            NewRow("MW") = 0
                                        End If
                                    End If
                                    NewRow("MWState") = 1
                                End If
                            Else
                                ' With no experiment found, the states already set on the new row
                                ' serve as evidence of a composition: a calculated vbar or a
                                ' hydration state of 3 gives MWState -1, anything else gives 0 and
                                ' a prompt in the log.
                                Dim CompositionFound As Boolean = False
                                If Not IsDBNull(NewRow("vbarstate")) Then
                                    If NewRow("vbarstate") = 2 Then CompositionFound = True
                                End If
                                If Not IsDBNull(NewRow("Delta1State")) Then
                                    If NewRow("Delta1State") = 3 Then CompositionFound = True
                                End If
                                If CompositionFound = True Then
                                    NewRow("MWState") = -1
                                    rtbLog.AppendTextLine("Note that no information was found in the old database about the molar mass of sample '" & OldRow("Name") & "', but the amino acid composition appears to be available, so it was assumed it should be calculated from the composition.")
                                Else
                                    NewRow("MWState") = 0
                                    rtbLog.AppendTextLine("Note that no information was found in the old database about the molar mass of sample '" & OldRow("Name") & "', so you may wish to add that information.")
                                End If
                            End If
                        Else
                            ' calcMr is copied with MWState -1, the same state used for
                            ' composition-derived masses above.
                            NewRow("MW") = OldRow("calcMr")
                            NewRow("MWState") = -1
                        End If

                        ' The old denaturant id is turned into the old name, then into the current
                        ' id by trimmed, case-insensitive name.
                        If IsDBNull(OldRow("UseDenaturant")) Then
                            NewRow("UseDenaturant") = System.DBNull.Value
                        Else
                            CompoundFound = False
                            For i = 0 To DenatureOld.Rows.Count - 1
                                If DenatureOld.Rows(i)("id") = OldRow("UseDenaturant") Then
                                    CompoundFound = True
                                    Exit For
                                End If
                            Next
                            If CompoundFound = True Then
                                ' i still indexes the matched old denaturant here; the search
                                ' below then reuses i over the current table.
                                Dim denatString As String = Trim(UCase(DenatureOld.Rows(i)("name")))
                                CompoundFound = False
                                For i = 0 To DenaturantsTable.Rows.Count - 1
                                    If Trim(UCase(DenaturantsTable.Rows(i)("name"))) = denatString Then
                                        CompoundFound = True
                                        Exit For
                                    End If
                                Next
                                ' When no current denaturant has that name, UseDenaturant is left
                                ' unset.
                                If CompoundFound = True Then
                                    NewRow("UseDenaturant") = DenaturantsTable.Rows(i)("id")
                                End If
                            End If
                        End If
                        NewRow("NMer") = OldRow("NMer")
                        NewRow("pKaamino") = OldRow("pKaamino")
                        NewRow("pKacarboxyl") = OldRow("pKacarboxl")
                        ' A three-letter sequence is rewritten one code at a time into the
                        ' one-letter codes of AminoTable: a 6-character sequence gives two codes,
                        ' each replaced by the nameone of the row with that namethree.
                        If OldRow("aminoSequenceCodeSize") = 3 Then
                            Dim ID3 As String
                            Dim val3 As String = OldRow("aminoSequence")
                            Dim valseq As String = ""
                            ' Integer division drops a trailing partial code, so a 7-character
                            ' sequence still yields two codes; a code with no match in AminoTable
                            ' contributes nothing to the result.
                            For i = 0 To (Len(OldRow("aminoSequence")) \ 3) - 1
                                ID3 = Mid(val3, (3 * i + 1), 3)
                                For j = 0 To AminoTable.Rows.Count - 1
                                    If AminoTable.Rows(j)("namethree") = ID3 Then
                                        valseq = valseq & AminoTable.Rows(j)("nameone")
                                        Exit For
                                    End If
                                Next
                            Next
                            NewRow("AminoSequence") = valseq
                        Else
                            ' Other code sizes are copied as they are, except that a null stays
                            ' unset.
                            If Not IsDBNull(OldRow("aminoSequence")) Then
                                ' An empty sequence is turned into null in the old row too, so the
                                ' value copied to the new row is null.
                                If OldRow("aminoSequence") = "" Then OldRow("aminoSequence") = DBNull.Value
                                NewRow("AminoSequence") = OldRow("aminoSequence")
                            End If
                        End If
                        ' The old sk value becomes ks; the exact Double comparison gives ksstate
                        ' -1 only for exactly 0.009, so 0.0091 gets 1.
                        NewRow("ks") = OldRow("sk")
                        If OldRow("sk") = 0.009 Then
                            NewRow("ksstate") = -1
                        Else
                            NewRow("ksstate") = 1
                        End If
                        ' kdstate starts at 0 for every imported sample.
                        NewRow("kdstate") = 0

                        NewRow("active") = 1
                        NewRow("modified") = Now()
                        NewRow("ID") = NewID
                        SampleTable.Rows.Add(NewRow)
                        OldRow("Imported") = True
                        rtbLog.AppendBoldTextLine("Sample '" & OldRow("NAME") & "' does not exist in the current database and therefore will be imported.")
                        NewID = NewID + 1
                        k = k + 1
                    End If
NextSample:
                Next
                ' Set after any failure in the sample group; every later part of the group tests
                ' it and is skipped.
                Dim SamplePeptideTagStripped As Boolean = False
                LogTableUpdates("Samples", k)


                ' The transaction pair is opened before the sample write and attached to both
                ' commands, so the sample table and both composition tables are committed or
                ' rolled back as one unit.
                TA = DBCon.BeginTransaction()
                DBCommand.Transaction = TA
                TA_old = Old_SQL_DBCon.BeginTransaction()
                Old_SQL_DBCommand.Transaction = TA_old
                ' TableList names this group for the rollback message in the Catch block.
                TableList = "Sample, Amino Acid Composition, & Conjugate Composition"
                If WriteTableUpdates(SampleTable, "Samples") = True Then
                    WriteOldSQLTableUpdates(SampleOld, "Sample")
                Else
                    FillSampleDataSet()
                    SamplePeptideTagStripped = True
                    ' A failed sample write rolls back both files and skips both composition
                    ' steps.
                    TA.Rollback()
                    TA_old.Rollback()
                    rtbLog.AppendBoldTextLine("Error during Sample table update, aborting importing amino acid and conjugate composition data.")
                End If

                Dim CurrentCompositionSampleName As String = ""
                Dim CurrentCompositionSamplePK As Long = 0
                Dim BadCompositionSPK As Integer
                ' AminoOldCompKey marks the current sample group as one to leave out;
                ' importAminoComp marks that the group's log line has been written.
                Dim AminoOldCompKey As Boolean = False
                Dim MaxOldID As Integer = 0
                Dim importAminoComp As Boolean = False
                If SamplePeptideTagStripped = False Then
                    rtbLog.SelectionIndent = 0
                    rtbLog.AppendTextLine("")
                    rtbLog.AppendBoldTextLine("Working on the old amino acid composition table...")
                    rtbLog.SelectionIndent = LogIndent
                    N = PeptideCompositionTable.Rows.Count
                    ' Composition rows get consecutive ids from NewID, as the constant tables do.
                    NewID = GetHighestID("PeptideComposition") + 1
                    OldRow = PeptideCompositionOld.NewRow
                    k = 0
                    Dim AminoOldCompKeyIndex As Integer = -1

                    ' The largest old amino id sizes the lookup array below.
                    For i = 0 To AminoOld.Rows.Count - 1
                        If AminoOld.Rows(i)("id") > MaxOldID Then MaxOldID = AminoOld.Rows(i)("id")
                    Next
                    ' Indexed by old amino id from 0 to MaxOldID; an entry stays 0 when no current
                    ' amino acid has the same code. Old id 7 with namethree ALA and current ALA
                    ' with id 12 give newOldAminoID(7) = 12.
                    Dim newOldAminoID(MaxOldID) As Integer
                    For i = 0 To AminoOld.Rows.Count - 1
                        For j = 0 To AminoTable.Rows.Count - 1
                            ' There is no Exit For, so when several current rows share a code the
                            ' last one wins.
                            If UCase(AminoOld.Rows(i)("namethree")) = UCase(AminoTable.Rows(j)("namethree")) Then
                                newOldAminoID(AminoOld.Rows(i)("id")) = AminoTable.Rows(j)("id")
                            End If
                        Next
                    Next
                    ' The loop is driven by composition rows, so a sample with no composition rows
                    ' produces no log line here.
                    For Each OldRow In PeptideCompositionOld.Rows
                        ' Rows are sorted by sampleid, so a change of id starts a new sample
                        ' group; the lookups and per-group flags below run once per group.
                        If OldRow("sampleid") <> CurrentSamplePK Then
                            CurrentSamplePK = OldRow("sampleid")
                            AminoOldCompKey = False
                            importAminoComp = False
                            Dim keyFound As Boolean = False
                            ' The old sample id is turned into the old sample name, and that name
                            ' into the current sample id, since ids differ between the two files.
                            For i = 0 To SampleOld.Rows.Count - 1
                                If SampleOld.Rows(i)("id") = CurrentSamplePK Then
                                    keyFound = True

                                    CurrentSampleName = SampleOld.Rows(i)("name")
                                    AminoOldCompKeyIndex = i
                                    Exit For
                                End If
                            Next
                            If keyFound = False Then
                                rtbLog.AppendBoldTextLine("Unable to locate old sample record corresponding to ID # '" & CurrentSamplePK.ToString & "', which appears in the amino acid composition table. Therefore these amino acid composition records will not be imported.")
                                AminoOldCompKey = True
                            Else
                                keyFound = False
                                ' CurrentCompositionSamplePK is the current id every row of this
                                ' group will point to.
                                For i = 0 To SampleTable.Rows.Count - 1
                                    If Trim(UCase(SampleTable.Rows(i)("name"))) = Trim(UCase(CurrentSampleName)) Then
                                        keyFound = True

                                        CurrentCompositionSamplePK = SampleTable.Rows(i)("id")
                                        CurrentCompositionSampleName = SampleTable.Rows(i)("name")
                                        BadCompositionSPK = i
                                        Exit For
                                    End If
                                Next
                                If keyFound = False Then
                                    rtbLog.AppendBoldTextLine("Unable to locate current sample record corresponding to old sample name '" & CurrentSampleName & "', a sample which appears in the amino acid composition table. Therefore these amino acid composition records will not be imported.")
                                    AminoOldCompKey = True
                                End If
                            End If

                            ' Samples listed as skipped or existing keep their current
                            ' composition, so their old composition rows are not copied.
                            For i = 0 To Nsamples - 1
                                If Trim(UCase(ImportedSampleNames(i))) = Trim(UCase(CurrentSampleName)) Then
                                    AminoOldCompKey = True
                                    rtbLog.AppendTextLine("The amino acid composition for Sample '" & CurrentSampleName & "' already exists in the database and therefore will not be imported.")
                                    Exit For
                                End If
                            Next
                        End If

                        ' With chkIgnore checked, flagged rows are skipped with one message per
                        ' group; otherwise rows of a group marked to be left out are flagged
                        ' Imported without being copied.
                        If IsDBNull(OldRow("Imported")) Then OldRow("Imported") = False
                        If chkIgnore.Checked = True And OldRow("Imported") <> 0 Then
                            If AminoOldCompKey = False And importAminoComp = False Then
                                rtbLog.AppendTextLine("The amino acid composition for Sample '" & CurrentSampleName & "' has already been imported and therefore will be skipped.")
                                importAminoComp = True
                            End If
                            GoTo NextCompositionRecord
                        Else
                            If AminoOldCompKey = True Then
                                OldRow("Imported") = True
                                GoTo NextCompositionRecord
                            End If
                        End If
                        ' The new row is created before the mapping test; when the test fails it
                        ' is never added and simply discarded.
                        Dim NewRow As DataRow = PeptideCompositionTable.NewRow
                        NewRow("SampleID") = CurrentCompositionSamplePK
                        ' A zero mapping means the amino acid has no current row; the old row then
                        ' stays unflagged and the sample's composition is imported without that
                        ' amino acid.
                        If newOldAminoID(OldRow("aminoid")) > 0 Then
                            NewRow("AminoID") = newOldAminoID(OldRow("aminoid"))
                            ' The old count column becomes Moles.
                            NewRow("Moles") = OldRow("count")
                            NewRow("active") = 1
                            NewRow("modified") = Now()
                            NewRow("ID") = NewID

                            PeptideCompositionTable.Rows.Add(NewRow)
                            OldRow("Imported") = True
                            If importAminoComp = False Then
                                rtbLog.AppendBoldTextLine("The amino acid composition records for Sample '" & CurrentSampleName & "' will be imported.")
                                importAminoComp = True
                            End If
                            NewID = NewID + 1
                            k = k + 1
                        Else
                            Dim AminoOldName As String = ""

                            ' The name is looked up only for the message; the loop has no Exit
                            ' For, so the last row with that id supplies it.
                            For i = 0 To AminoOld.Rows.Count - 1
                                If AminoOld.Rows(i)("id") = OldRow("aminoid") Then
                                    AminoOldName = AminoOld.Rows(i)("name")
                                End If
                            Next
                            rtbLog.AppendBoldTextLine("The amino acid composition records for Sample '" & CurrentSampleName & "' include an amino acid named '" & AminoOldName & "' which does not exist in the current database, and thus cannot be imported. Perhaps you need to first import the amino acid table from your old database.")

                        End If
NextCompositionRecord:
                    Next
                    LogTableUpdates("Amino Acid Composition", k)
                    ' A failed composition write rolls back the sample rows already written in
                    ' this transaction pair as well, and stops the conjugate composition step.
                    If WriteTableUpdates(PeptideCompositionTable, "PeptideComposition") = True Then
                        WriteOldSQLTableUpdates(PeptideCompositionOld, "AminoComposition")
                    Else
                        FillSampleDataSet()
                        TA.Rollback()
                        TA_old.Rollback()
                        SamplePeptideTagStripped = True
                        rtbLog.AppendBoldTextLine("Rolling back both Sample and Amino Acid Composition table updates due to error during amino acid composition table import.")
                    End If
                End If

                If SamplePeptideTagStripped = False Then
                    rtbLog.SelectionIndent = 0
                    rtbLog.AppendTextLine("")
                    rtbLog.AppendBoldTextLine("Working on the old conjugate composition table...")
                    rtbLog.SelectionIndent = LogIndent
                    N = ConjugateCompositionTable.Rows.Count
                    NewID = GetHighestID("ConjugateComposition") + 1
                    OldRow = ConjugateCompositionOld.NewRow
                    ' The conjugate composition step mirrors the amino acid one, with the
                    ' conjugate table supplying the id mapping.
                    Dim AminoOldCompKeyIndex As Integer
                    k = 0
                    ' MaxOldID is not reset, so this array is sized to the larger of the old amino
                    ' and conjugate ids, which still covers every conjugate id.
                    For i = 0 To ConjugatesOld.Rows.Count - 1
                        If ConjugatesOld.Rows(i)("id") > MaxOldID Then MaxOldID = ConjugatesOld.Rows(i)("id")
                    Next
                    Dim newOldAminoID(MaxOldID) As Integer
                    For i = 0 To ConjugatesOld.Rows.Count - 1
                        For j = 0 To ConjugatesTable.Rows.Count - 1
                            If Trim(UCase(ConjugatesOld.Rows(i)("name"))) = Trim(UCase(ConjugatesTable.Rows(j)("name"))) Then
                                newOldAminoID(ConjugatesOld.Rows(i)("id")) = ConjugatesTable.Rows(j)("id")
                            End If
                        Next
                    Next
                    Dim ConjugateOldID As String = ""
                    Dim ConjugateOldRecord As Integer = 0

                    ' CurrentSamplePK keeps its value from the amino acid loop; when the first
                    ' conjugate group has that same sample id, the lookup is skipped and the state
                    ' found for that sample there is reused.
                    For Each OldRow In ConjugateCompositionOld.Rows
                        If OldRow("sampleid") <> CurrentSamplePK Then
                            CurrentSamplePK = OldRow("sampleid")

                            AminoOldCompKey = False
                            importAminoComp = False
                            Dim keyFound As Boolean = False
                            For i = 0 To SampleOld.Rows.Count - 1
                                If SampleOld.Rows(i)("id") = CurrentSamplePK Then
                                    keyFound = True

                                    CurrentSampleName = SampleOld.Rows(i)("name")
                                    AminoOldCompKeyIndex = i
                                    Exit For
                                End If
                            Next
                            If keyFound = False Then
                                rtbLog.AppendBoldTextLine("Unable to locate old sample record corresponding to ID # '" & CurrentSamplePK.ToString & "' which was found in the conjugate composition table. Therefore these conjugate composition records will not be imported.")
                                AminoOldCompKey = True

                            Else
                                keyFound = False
                                For i = 0 To SampleTable.Rows.Count - 1
                                    If Trim(UCase(SampleTable.Rows(i)("name"))) = Trim(UCase(CurrentSampleName)) Then
                                        keyFound = True

                                        CurrentCompositionSamplePK = SampleTable.Rows(i)("id")
                                        CurrentCompositionSampleName = SampleTable.Rows(i)("name")
                                        BadCompositionSPK = i
                                        Exit For
                                    End If
                                Next
                                If keyFound = False Then
                                    rtbLog.AppendBoldTextLine("Unable to locate current sample record corresponding to old sample name '" & CurrentSampleName & "', a sample which appears in the conjugate composition table. Therefore these conjugate composition records will not be imported.")
                                    AminoOldCompKey = True
                                End If
                            End If

                            ' As for amino acid composition, a sample skipped or found existing
                            ' keeps its current conjugate composition.
                            For i = 0 To Nsamples - 1
                                If ImportedSampleNames(i) = CurrentSampleName Then
                                    AminoOldCompKey = True
                                    rtbLog.AppendTextLine("The conjugate composition for Sample '" & CurrentSampleName & "' already exists in the database and therefore will not be imported.")
                                    Exit For
                                End If
                            Next

                        End If

                        ' Same skip rules as the amino acid composition loop, with one message per
                        ' sample group.
                        If IsDBNull(OldRow("Imported")) Then OldRow("Imported") = False
                        If chkIgnore.Checked = True And OldRow("Imported") <> 0 Then
                            If AminoOldCompKey = False And importAminoComp = False Then
                                rtbLog.AppendTextLine("The conjugate composition for Sample '" & CurrentSampleName & "' has already been imported and therefore will be skipped.")
                                importAminoComp = True
                            End If
                            GoTo NextConjugateComposition
                        Else
                            If AminoOldCompKey = True Then
                                OldRow("Imported") = True
                                GoTo NextConjugateComposition
                            End If
                        End If
                        Dim NewRow As DataRow = ConjugateCompositionTable.NewRow
                        NewRow("SampleID") = CurrentCompositionSamplePK
                        If newOldAminoID(OldRow("conjugateid")) > 0 Then
                            NewRow("ConjugateID") = newOldAminoID(OldRow("conjugateid"))
                            NewRow("Moles") = OldRow("count")
                            NewRow("active") = 1
                            NewRow("modified") = Now()
                            NewRow("ID") = NewID

                            ConjugateCompositionTable.Rows.Add(NewRow)
                            OldRow("Imported") = True
                            If importAminoComp = False Then
                                rtbLog.AppendBoldTextLine("The conjugate composition records for Sample '" & CurrentSampleName & "' will be imported.")
                                importAminoComp = True
                            End If
                            NewID = NewID + 1
                            k = k + 1
                        Else
                            ' The message shows the old conjugate id, since no name is looked up
                            ' here.
                            rtbLog.AppendBoldTextLine("The conjugate composition records for Sample '" & CurrentSampleName & "' include a conjugate with ID # " & OldRow("Conjugateid") & ", which does not exist in the current database, and thus cannot be imported. Perhaps you need to first import the conjugates table from your old database.")
                        End If
NextConjugateComposition:
                    Next

                    LogTableUpdates("Conjugate Composition", k)

                    ' Only this success path commits the pair, making the sample, amino acid
                    ' composition and conjugate composition writes permanent in both files at
                    ' once.
                    If WriteTableUpdates(ConjugateCompositionTable, "ConjugateComposition") = True Then
                        WriteOldSQLTableUpdates(ConjugateCompositionOld, "ConjugateComposition")
                        TA.Commit()
                        TA_old.Commit()
                    Else
                        FillSampleDataSet()

                        TA.Rollback()
                        TA_old.Rollback()
                        rtbLog.AppendBoldTextLine("Rolling back Sample, Amino Acid Composition, and Conjugate Composition table updates due to error during amino acid composition table import.")
                    End If
                    ' FillSampleDataSet is called whether the pair committed or rolled back.
                    FillSampleDataSet()
                End If
            End If

            Dim BadBufferPK As Integer = 0
            Dim BufferName As String = ""
            ' Buffers are only added, never updated, and their names are recorded for the buffer
            ' composition step in the same way as samples.
            If chkImportBuffers.Checked = True Then
                rtbLog.SelectionIndent = 0
                rtbLog.AppendBoldTextLine("Working on the old buffers table...")
                rtbLog.SelectionIndent = LogIndent
                N = BufferTable.Rows.Count
                NewID = GetHighestID("Buffers") + 1
                ' Lists buffers skipped or found existing; their old composition rows are left out
                ' below.
                Dim ImportedBufferNames() As String = Nothing
                Dim Nbuffers As Integer = 0
                OldRow = BufferOld.NewRow
                k = 0
                For Each OldRow In BufferOld.Rows
                    If IsDBNull(OldRow("Imported")) Then OldRow("Imported") = False
                    If chkIgnore.Checked = True And OldRow("Imported") <> 0 Then
                        rtbLog.AppendTextLine("Buffer '" & OldRow("NAME") & "' has already been imported and therefore will be skipped.")
                        ReDim Preserve ImportedBufferNames(Nbuffers)
                        ImportedBufferNames(Nbuffers) = OldRow("NAME")
                        Nbuffers += 1
                        GoTo NextBuffer
                    End If
                    CompoundFound = False
                    ' The live row count lets a duplicate name later in the old table match a
                    ' buffer added earlier in this loop.
                    For i = 0 To BufferTable.Rows.Count - 1
                        If RTrim(UCase(BufferTable.Rows(i)("NAME"))) = RTrim(UCase(OldRow("NAME"))) Then
                            CompoundFound = True
                            Exit For
                        End If
                    Next

                    If CompoundFound = True Then
                        ReDim Preserve ImportedBufferNames(Nbuffers)
                        ImportedBufferNames(Nbuffers) = OldRow("NAME")
                        Nbuffers += 1
                        OldRow("Imported") = True
                        rtbLog.AppendTextLine("Buffer '" & OldRow("NAME") & "' exists in the current database and therefore will not be imported.")
                    Else
                        Dim NewRow As DataRow = BufferTable.NewRow
                        NewRow("name") = OldRow("name")
                        ' The first non-null density source wins: a standard value (state 1), then
                        ' a direct entry (state 0), then a computed value (state 2), else
                        ' DefaultRho (state -1). An old buffer with only ComputeDensity set gets
                        ' state 2.
                        If Not IsDBNull(OldRow("Densitystandard")) Then
                            NewRow("Densitystandard") = OldRow("Densitystandard")
                            NewRow("DensitystandardT") = OldRow("DensitystandardT")
                            NewRow("Densitystate") = 1
                        ElseIf Not IsDBNull(OldRow("DensityDirectEntry")) Then
                            NewRow("Densitystandard") = OldRow("DensityDirectEntry")
                            NewRow("Densitystate") = 0
                        ElseIf Not IsDBNull(OldRow("ComputeDensity")) Then
                            NewRow("ComputedDensity") = OldRow("ComputeDensity")
                            NewRow("Densitystate") = 2
                            NewRow("DensitystandardT") = LogIndent
                        Else
                            NewRow("Densitystandard") = DefaultRho
                            NewRow("Densitystate") = -1
                            NewRow("DensitystandardT") = LogIndent
                        End If
                        ' Viscosity uses the same order of sources, falling back to DefaultVisc
                        ' with state -1.
                        If Not IsDBNull(OldRow("Viscositystandard")) Then
                            NewRow("Viscositystandard") = OldRow("Viscositystandard")
                            NewRow("ViscositystandardT") = OldRow("ViscositystandardT")
                            NewRow("Viscositystate") = 1
                        ElseIf Not IsDBNull(OldRow("ViscosityDirectEntry")) Then
                            NewRow("Viscositystandard") = OldRow("ViscosityDirectEntry")
                            NewRow("Viscositystate") = 0
                        ElseIf Not IsDBNull(OldRow("ComputeViscosity")) Then
                            NewRow("ComputedViscosity") = OldRow("ComputeViscosity")
                            NewRow("Viscositystate") = 2
                            NewRow("ViscositystandardT") = LogIndent
                        Else
                            NewRow("Viscositystandard") = DefaultVisc
                            NewRow("Viscositystate") = -1
                            NewRow("ViscositystandardT") = LogIndent
                        End If
                        ' RIstate is -1 for every imported buffer.
                        NewRow("RIstate") = -1
                        NewRow("pH") = OldRow("pH")
                        ' Heavy-water settings and the three isotope fractions are copied into
                        ' their new column names without checks.
                        NewRow("IsHeavyWater") = OldRow("isHeavyWater")
                        NewRow("FractionD2O") = OldRow("D2O")
                        NewRow("FractionH2O18") = OldRow("H2O18")
                        NewRow("FractionD2O18") = OldRow("D2O18")

                        NewRow("active") = 1
                        NewRow("modified") = Now()
                        NewRow("ID") = NewID
                        BufferTable.Rows.Add(NewRow)
                        OldRow("Imported") = True
                        rtbLog.AppendBoldTextLine("Buffer '" & OldRow("NAME") & "' does not exist in the current database and therefore will be imported.")
                        NewID = NewID + 1
                        k = k + 1
                    End If
NextBuffer:
                Next
                ' Set after a failed buffer write; the buffer composition step tests it and is
                ' skipped.
                Dim bufferPeptideTagStripped As Boolean = False
                LogTableUpdates("Buffers", k)
                ' A new transaction pair covers the buffer and buffer composition writes in both
                ' files.
                TA = DBCon.BeginTransaction()
                DBCommand.Transaction = TA
                TA_old = Old_SQL_DBCon.BeginTransaction()
                Old_SQL_DBCommand.Transaction = TA_old
                TableList = "Buffer & Buffer Composition"
                ' The current table is written as buffers and the old one as buffer.
                If WriteTableUpdates(BufferTable, "buffers") = True Then
                    WriteOldSQLTableUpdates(BufferOld, "buffer")
                Else
                    FillBufferDataSet()
                    bufferPeptideTagStripped = True
                    TA.Rollback()
                    TA_old.Rollback()
                    rtbLog.AppendBoldTextLine("Error during buffer table update, aborting importing solute and conjugate composition data.")
                End If
                Dim CurrentBufferCompositionName As String = ""
                Dim CurrentBufferCompositionPK As Long = 0
                Dim BufferPeptideErrorIndex As Boolean = False
                If Not bufferPeptideTagStripped Then
                    rtbLog.SelectionIndent = 0
                    rtbLog.AppendTextLine("")
                    rtbLog.AppendBoldTextLine("Working on the old buffer composition table...")
                    rtbLog.SelectionIndent = LogIndent
                    N = BufferCompositionTable.Rows.Count
                    NewID = GetHighestID("BufferComposition") + 1
                    OldRow = BufferCompositionOld.NewRow
                    Dim AminoOldCompKey As Boolean = False
                    Dim AminoOldID As Long = 0
                    Dim importAminoComp As Boolean = False
                    k = 0

                    ' A fresh MaxOldID sized from the old buffer component ids, independent of the
                    ' amino and conjugate arrays.
                    Dim MaxOldID As Integer = 0
                    For i = 0 To BufferComponentsOld.Rows.Count - 1
                        If BufferComponentsOld.Rows(i)("id") > MaxOldID Then MaxOldID = BufferComponentsOld.Rows(i)("id")
                    Next
                    ' Maps old component ids to current Solutes ids by trimmed, case-insensitive
                    ' name; a component with no solute of that name keeps 0.
                    Dim newOldAminoID(MaxOldID) As Integer
                    For i = 0 To BufferComponentsOld.Rows.Count - 1
                        For j = 0 To SolutesTable.Rows.Count - 1
                            If UCase(Trim(BufferComponentsOld.Rows(i)("name"))) = UCase(Trim(SolutesTable.Rows(j)("name"))) Then
                                newOldAminoID(BufferComponentsOld.Rows(i)("id")) = SolutesTable.Rows(j)("id")
                            End If
                        Next
                    Next

                    ' AminoOldID holds the old buffer id of the current group; rows are sorted by
                    ' bufferid, so a change of id starts a new buffer.
                    For Each OldRow In BufferCompositionOld.Rows
                        If OldRow("bufferid") <> AminoOldID Then
                            AminoOldID = OldRow("bufferid")
                            Dim keyFound As Boolean = False
                            AminoOldCompKey = False
                            importAminoComp = False
                            BufferPeptideErrorIndex = False
                            ' The old buffer id is turned into the old name, then into the current
                            ' buffer id by name below.
                            For i = 0 To BufferOld.Rows.Count - 1
                                If BufferOld.Rows(i)("id") = AminoOldID Then
                                    keyFound = True
                                    BufferName = BufferOld.Rows(i)("name")
                                    BadBufferPK = i
                                    Exit For
                                End If
                            Next
                            Dim imark As Integer = -1
                            If keyFound = False Then
                                rtbLog.AppendBoldTextLine("Unable to locate old buffer record corresponding to ID # '" & AminoOldID.ToString & "', which was found in the buffer composition table. Therefore these buffer composition records will not be imported.")
                                AminoOldCompKey = True
                            Else
                                For i = 0 To BufferTable.Rows.Count - 1
                                    If RTrim(UCase(BufferTable.Rows(i)("name"))) = RTrim(UCase(BufferName)) Then
                                        keyFound = True
                                        CurrentBufferCompositionPK = BufferTable.Rows(i)("id")
                                        imark = i
                                        Exit For
                                    End If
                                Next
                                If keyFound = False Then
                                    rtbLog.AppendBoldTextLine("Unable to locate Buffer table record corresponding to the name '" & BufferName & "', which appears in the buffer composition table. Therefore these buffer composition records will not be imported.")
                                    AminoOldCompKey = True
                                End If
                            End If
                            ' Buffers listed as skipped or existing keep their current
                            ' composition.
                            For i = 0 To Nbuffers - 1
                                If Trim(UCase(ImportedBufferNames(i))) = Trim(UCase(BufferName)) Then
                                    AminoOldCompKey = True
                                    rtbLog.AppendTextLine("The solute composition for buffer '" & BufferName & "' already exists in the database and therefore will not be imported.")
                                    Exit For
                                End If
                            Next

                        End If
                        ' Same skip rules as the sample composition loops, with one message per
                        ' buffer.
                        If IsDBNull(OldRow("Imported")) Then OldRow("Imported") = False
                        If chkIgnore.Checked = True And OldRow("Imported") <> 0 Then
                            If AminoOldCompKey = False And importAminoComp = False Then
                                rtbLog.AppendTextLine("The buffer composition for buffer '" & BufferName & "' has already been imported and therefore will be skipped.")
                                importAminoComp = True
                            End If
                            GoTo NextBufferComposition
                        Else
                            If AminoOldCompKey = True Then
                                OldRow("Imported") = True
                                GoTo NextBufferComposition
                            End If
                        End If
                        ' Rows with a null componentid are passed over without a message and
                        ' without being flagged.
                        If Not IsDBNull(OldRow("componentid")) Then
                            Dim NewRow As DataRow = BufferCompositionTable.NewRow
                            NewRow("bufferID") = CurrentBufferCompositionPK
                            ' An unmatched component is logged by its old name and its row stays
                            ' unflagged.
                            If newOldAminoID(OldRow("componentid")) > 0 Then
                                NewRow("SoluteID") = newOldAminoID(OldRow("componentid"))
                                NewRow("Concentration") = OldRow("concentration")
                                ' 'mg/mL' maps to Units 1 and 'g/mL' to Units 2, each with a note
                                ' in the log; any other unit is taken as molar, with Units 0 and
                                ' the value copied to Molarity as well as Concentration.
                                If OldRow("units") = "mg/mL" Then
                                    NewRow("Units") = 1
                                    rtbLog.AppendBoldTextLine("Note that buffer '" & BufferName & "' contains a solute in mg/mL concentration units, however SEDNTERP 2 does not correctly convert weight concentration to molar concentration, so the density and/or viscosity of this buffer were not correctly computed. If you re-compute within SEDNTERP 3 that error should be corrected.")
                                    BufferPeptideErrorIndex = True

                                ElseIf OldRow("units") = "g/mL" Then
                                    NewRow("Units") = 2
                                    rtbLog.AppendBoldTextLine("Note that buffer '" & BufferName & "' contains a solute in mg/mL concentration units, however SEDNTERP 2 does not correctly convert weight concentration to molar concentration, so the density and/or viscosity of this buffer were not correctly computed. If you re-compute within SEDNTERP 3 that error should be corrected.")
                                    BufferPeptideErrorIndex = True
                                Else
                                    NewRow("Molarity") = OldRow("concentration")
                                    NewRow("Units") = 0
                                End If
                                NewRow("active") = 1
                                NewRow("modified") = Now()
                                NewRow("ID") = NewID

                                BufferCompositionTable.Rows.Add(NewRow)
                                OldRow("Imported") = True
                                If importAminoComp = False Then
                                    rtbLog.AppendBoldTextLine("The buffer composition records for buffer '" & BufferName & "' will be imported.")
                                    importAminoComp = True
                                End If
                                NewID = NewID + 1
                                k = k + 1

                            Else
                                Dim AminoOldName As String = ""

                                For i = 0 To BufferComponentsOld.Rows.Count - 1
                                    If BufferComponentsOld.Rows(i)("id") = OldRow("componentid") Then
                                        AminoOldName = BufferComponentsOld.Rows(i)("name")
                                    End If
                                Next
                                rtbLog.AppendBoldTextLine("The buffer composition records for buffer '" & BufferName & "' include a solute with name = '" & AminoOldName & "', which does not exist in the current database, and thus cannot be imported. Perhaps you need to first import the solute table from your old database.")
                            End If


                        End If
NextBufferComposition:
                    Next
                    LogTableUpdates("Buffer Composition", k)
                    ' Committing here makes the buffer and buffer composition writes permanent in
                    ' both files together; a failure rolls back both.
                    If WriteTableUpdates(BufferCompositionTable, "BufferComposition") = True Then
                        WriteOldSQLTableUpdates(BufferCompositionOld, "BufferComposition")
                        TA.Commit()
                        TA_old.Commit()
                    Else
                        TA.Rollback()
                        TA_old.Rollback()
                        rtbLog.AppendBoldTextLine("Rolling back both Buffer and Buffer Composition table updates due to error during buffer composition table import.")
                        FillBufferDataSet()
                    End If
                End If
            End If

            ' eqn counts equilibrium experiments added; i_eqn_delayed_link counts entries in
            ' delayedLinks.
            Dim eqn, i_eqn_delayed_link As Integer
            ' Reused for the current sample and buffer ids of each new experiment row, and by the
            ' results step for the velocity experiment id.
            Dim VelocExptKey As Long = 0
            Dim VelocBufferKey As Long = 0
            If chkImportExperiments.Checked = True Then
                rtbLog.SelectionIndent = 0
                rtbLog.AppendBoldTextLine("Working on the old experiments table...")
                rtbLog.SelectionIndent = LogIndent
                N = VelExptTable.Rows.Count
                NewID = GetHighestID("VelocExperiment") + 1
                Dim NewIDeq As Long = GetHighestID("EquilExperiment") + 1
                OldRow = VelExptOld.NewRow
                Dim ModifiedDate As DateTime
                k = 0
                eqn = 0
                i_eqn_delayed_link = 0
                ' Row 0 holds a new equilibrium id and row 1 the velocity id to link it to; the
                ' pair count is the second dimension because ReDim Preserve can only grow the last
                ' one.
                Dim delayedLinks(,) As Long = Nothing
                For Each OldRow In VelExptOld.Rows
                    ' Each experiment's date is offset from the old modified time by 2k + 1
                    ' minutes, where k counts velocity experiments added so far: k = 0 adds 1
                    ' minute and k = 3 adds 7.
                    ModifiedDate = CDate(OldRow("modified")).AddMinutes(2 * k + 1)
                    If IsDBNull(OldRow("Imported")) Then OldRow("Imported") = False
                    If chkIgnore.Checked = True And OldRow("Imported") <> 0 Then
                        rtbLog.AppendTextLine("Experiment '" & OldRow("NAME") & "' has already been imported and therefore will be skipped.")
                        GoTo NextExperimentRecord
                    End If

                    Dim ImportPairedExperiment As Boolean = False
                    Dim ImportEqExperiment As Boolean = False
                    Dim ImportPair As Boolean = False
                    ' The id of this old row's velocity experiment, new or matched, and the velocity
                    ' row made for it, if one was.
                    Dim PairVelID As Long = 0
                    Dim PairVelRow As DataRow = Nothing
                    Dim VelName As String = ""
                    Dim EquilName As String = ""
                    Dim VelDate As DateTime = Now()
                    Dim EquilDate As DateTime = Now()

                    ' An old experiment becomes an equilibrium experiment when rpm and sigma are
                    ' both positive and a velocity experiment when sstar is positive: rpm 20000,
                    ' sigma 3.1 and sstar 4.2 give both, sstar 0 gives only the equilibrium one. A
                    ' row with neither produces nothing and is not flagged.
                    If OldRow("rpm") > 0 And OldRow("sigma") > 0 Then ImportEqExperiment = True
                    If OldRow("sstar") > 0 Then ImportPairedExperiment = True

                    ImportPair = ImportEqExperiment And ImportPairedExperiment
                    If ImportPair Then
                        ' Only a row producing both kinds opens the split dialog, prefilled with
                        ' the old name for both and the offset date for both dates.
                        Using ExptSplitDialog As New frmExperimentSplit
                            ExptSplitDialog.txtOldName.Text = OldRow("name")
                            ExptSplitDialog.txtNewVelExptName.Text = ExptSplitDialog.txtOldName.Text
                            ExptSplitDialog.txtNewEqExptName.Text = ExptSplitDialog.txtOldName.Text
                            ExptSplitDialog.EqExpDatePicker.Value = ModifiedDate
                            ExptSplitDialog.VelExpDatePicker.Value = ModifiedDate
                            ' Names and dates are read back after ShowDialog whatever button
                            ' closed it.
                            ExptSplitDialog.ShowDialog()
                            VelName = ExptSplitDialog.txtNewVelExptName.Text
                            EquilName = ExptSplitDialog.txtNewEqExptName.Text
                            VelDate = ExptSplitDialog.VelExpDatePicker.Value
                            EquilDate = ExptSplitDialog.EqExpDatePicker.Value
                            ExptSplitDialog.HelpProvider1.SetHelpKeyword(ExptSplitDialog, "ImportingDatabasesfromEarlierVersions.html#SplitFormVersion2")
                        End Using

                    Else
                        VelName = OldRow("name")
                        EquilName = OldRow("name")
                        VelDate = ModifiedDate
                        EquilDate = ModifiedDate
                    End If

                    ' The velocity branch runs before the equilibrium branch so that PairVelID and
                    ' PairVelRow are known when the equilibrium row is made.
                    If ImportPairedExperiment Then
                        CompoundFound = False
                        ' Each current velocity row with the same name is offered in turn: No
                        ' moves on to the next such row, Yes stops with i on the confirmed row. If
                        ' every offer is declined, the experiment is imported as new.
                        For i = 0 To VelExptTable.Rows.Count - 1
                            If RTrim(UCase(VelExptTable.Rows(i)("NAME"))) = RTrim(UCase(VelName)) Then
                                CompoundFound = True
                                If MsgBox("The current database already contains a velocity experiment named '" & VelName & "' with an experiment date = " & FormatDateTime(VelExptTable.Rows(i)("ExperimentDate"), DateFormat.ShortDate) & ". Unfortunately the SEDNTERP 2 database did not record the experiment date for comparison. Does this un-dated old experiment correspond to the one already in the current database?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, TheProgram) = MsgBoxResult.No Then
                                    CompoundFound = False
                                    Continue For
                                Else
                                    Exit For
                                End If
                            End If
                        Next

                        ' The confirmed row is reused: its id goes into PairVelID and no new
                        ' velocity row is made.
                        If CompoundFound = True Then
                            OldRow("Imported") = True
                            PairVelID = VelExptTable.Rows(i)("id")
                            rtbLog.AppendTextLine("Velocity experiment '" & VelName & " dated " & FormatDateTime(VelDate, DateFormat.ShortDate) & "' exists in the current database and therefore will not be imported.")
                            ' Jumping past the row creation leaves PairVelRow as Nothing, so the
                            ' equilibrium branch will not rewrite any link on a stored velocity
                            ' experiment.
                            GoTo SkipVel
                        End If

                        ' The chosen velocity name is stored on the old row so the results step
                        ' can find the new row under it.
                        OldRow("NewVelocityName") = VelName
                        Dim SampleStringKey2 As Integer = -1
                        VelocExptKey = 0
                        VelocBufferKey = 0
                        Dim ConversionVelocBufferIndex As Integer = -1

                        ' The sample link is resolved in two steps, old id to old name and then
                        ' name to current id; a failure at either step is logged and the link is
                        ' left out.
                        If OldRow("sample_id") > 0 Then
                            CompoundFound = False
                            For i = 0 To SampleOld.Rows.Count - 1
                                If SampleOld.Rows(i)("id") = OldRow("sample_id") Then
                                    CurrentSampleName = Trim(SampleOld.Rows(i)("name"))
                                    CompoundFound = True
                                    Exit For
                                End If
                            Next
                            If CompoundFound = True Then
                                CompoundFound = False
                                For i = 0 To SampleTable.Rows.Count - 1
                                    If Trim(UCase(SampleTable.Rows(i)("name"))) = UCase(CurrentSampleName) Then
                                        VelocExptKey = SampleTable.Rows(i)("id")
                                        SampleStringKey2 = i
                                        CompoundFound = True
                                        Exit For
                                    End If
                                Next
                                If CompoundFound = False Then
                                    rtbLog.AppendTextLine("Unable to locate sample in current database corresponding to old sample name '" & CurrentSampleName & "'. Perhaps that old sample has not yet been imported. That old sample was linked to the old velocity experiment named'" & OldRow("name") & "'. This link will therefore not be present in the imported velocity experiment record.")
                                    VelocExptKey = 0
                                End If
                            Else
                                rtbLog.AppendTextLine("Unable to locate sample in old database corresponding to old sample ID # " & OldRow("sample_id") & "'. That old sample was linked to the old velocity experiment record named'" & OldRow("name") & "'. This link will therefore not be present in the imported velocity experiment record.")
                                VelocExptKey = 0
                            End If
                        End If
                        ' The buffer link is resolved the same way through the old buffer name.
                        If OldRow("buffer_id") > 0 Then
                            CompoundFound = False
                            For i = 0 To BufferOld.Rows.Count - 1
                                If BufferOld.Rows(i)("id") = OldRow("buffer_id") Then
                                    BufferName = Trim(BufferOld.Rows(i)("name"))
                                    CompoundFound = True
                                    Exit For
                                End If
                            Next
                            If CompoundFound = True Then
                                CompoundFound = False
                                For i = 0 To BufferTable.Rows.Count - 1
                                    If Trim(UCase(BufferTable.Rows(i)("name"))) = UCase(BufferName) Then
                                        VelocBufferKey = BufferTable.Rows(i)("id")
                                        ConversionVelocBufferIndex = i
                                        CompoundFound = True
                                        Exit For
                                    End If
                                Next
                                If CompoundFound = False Then
                                    rtbLog.AppendTextLine("Unable to locate buffer in current database corresponding to old buffer name '" & BufferName & "'. Perhaps that old buffer has not yet been imported. That old buffer was linked to the old velocity experiment named'" & OldRow("name") & "'. This link will therefore not be present in the imported velocity experiment record.")
                                    VelocBufferKey = 0
                                End If
                            Else
                                rtbLog.AppendTextLine("Unable to locate buffer in old database corresponding to old buffer ID # " & OldRow("buffer_id") & "'. That old buffer was linked to the old velocity experiment record named'" & OldRow("name") & "'. This link will therefore not be present in the imported velocity experiment record.")
                                VelocBufferKey = 0
                            End If
                        End If

                        Dim NewRow As DataRow = VelExptTable.NewRow
                        ' A non-paired experiment keeps the old name and the offset date; VelName
                        ' equals the old name in that case.
                        If ImportPair Then
                            NewRow("name") = VelName
                            NewRow("ExperimentDate") = VelDate
                        Else
                            NewRow("name") = OldRow("name")
                            NewRow("ExperimentDate") = ModifiedDate
                        End If
                        ' The velocity temperature is taken from the old sstart column.
                        NewRow("Temp") = OldRow("sstart")
                        ' vbar is copied unchanged only when the matched sample's vbarstate is 0;
                        ' otherwise, or with no matched sample, the old vbar is passed with Tc to
                        ' CalcVBar20FromT and the result with sstart to CalcVBarAtT.
                        If SampleStringKey2 > -1 Then
                            If SampleTable.Rows(SampleStringKey2)("vbarstate") = 0 Then
                                NewRow("vbar") = OldRow("vbar")
                            Else
                                NewRow("vbar") = CurrentSample.CalcVBarAtT(CurrentSample.CalcVBar20FromT(OldRow("vbar"), OldRow("Tc")), OldRow("sstart"))
                            End If
                        Else
                            NewRow("vbar") = CurrentSample.CalcVBarAtT(CurrentSample.CalcVBar20FromT(OldRow("vbar"), OldRow("Tc")), OldRow("sstart"))
                        End If
                        ' rho is handled the same way, copied only when the matched buffer's
                        ' Densitystate is 0 and otherwise passed through CalculateRho20FromT and
                        ' CalculateRhoAtT.
                        If ConversionVelocBufferIndex > -1 Then
                            If BufferTable.Rows(ConversionVelocBufferIndex)("Densitystate") = 0 Then
                                NewRow("rho") = OldRow("rho")
                            Else
                                NewRow("rho") = CurrentBuffer.CalculateRhoAtT(CurrentBuffer.CalculateRho20FromT(OldRow("rho"), OldRow("Tc")), OldRow("sstart"))
                            End If
                        Else
                            NewRow("rho") = CurrentBuffer.CalculateRhoAtT(CurrentBuffer.CalculateRho20FromT(OldRow("rho"), OldRow("Tc")), OldRow("sstart"))
                        End If
                        ' Viscosity and concentration are copied as they are, with no temperature
                        ' conversion.
                        NewRow("viscosity") = OldRow("vis")
                        NewRow("Concentration") = OldRow("mgml")
                        NewRow("ExperimentType") = 0
                        NewRow("Sstar") = OldRow("sstar")
                        ' ImportPairedExperiment requires sstar above zero, so in this branch
                        ' S_state is set to 1.
                        If NewRow("Sstar") > 0 Then
                            NewRow("S_state") = 1
                        Else
                            NewRow("S_state") = 0
                        End If
                        NewRow("s20wstate") = 0
                        NewRow("s020wstate") = 0

                        ' A positive VelocExptKey means SampleStringKey2 indexes the matched
                        ' sample, whose ks and ksstate are copied to the experiment.
                        If VelocExptKey > 0 Then
                            NewRow("ks") = SampleTable.Rows(SampleStringKey2)("ks")
                            NewRow("ksstate") = SampleTable.Rows(SampleStringKey2)("ksstate")
                        End If
                        ' kdstate is -1 for every imported velocity experiment.
                        NewRow("kdstate") = -1
                        NewRow("MW") = OldRow("Mp")
                        ' The old calculatedBy method picks MW_state: qtFromSigma gives 2,
                        ' qtFromComposition -1 and any other value 1.
                        If OldRow("calculatedBy") = "qtFromSigma" Then
                            NewRow("MW_state") = 2
                        ElseIf OldRow("calculatedBy") = "qtFromComposition" Then
                            NewRow("MW_state") = -1
                        Else
                            NewRow("MW_state") = 1
                        End If
                        NewRow("Mb") = OldRow("Mb")
                        NewRow("Mb_state") = -1
                        ' Links are set only when found; an unresolved sample or buffer leaves the
                        ' column unset.
                        If VelocExptKey > 0 Then
                            NewRow("sample_id") = VelocExptKey
                        End If
                        If VelocBufferKey > 0 Then
                            NewRow("buffer_id") = VelocBufferKey
                        End If
                        ' Set to the current NewIDeq, which the equilibrium branch below assigns
                        ' to the row it creates, or replaces with the id of the stored experiment it
                        ' matches.
                        If ImportPair Then NewRow("equil_expt_id") = NewIDeq

                        NewRow("active") = 1
                        NewRow("modified") = Now()
                        NewRow("ID") = NewID
                        VelExptTable.Rows.Add(NewRow)
                        ' PairVelID and PairVelRow now point at this new row for the equilibrium
                        ' branch below.
                        PairVelID = NewID
                        PairVelRow = NewRow
                        OldRow("Imported") = True
                        rtbLog.AppendBoldTextLine("Velocity experiment '" & VelName & " dated " & FormatDateTime(VelDate, DateFormat.ShortDate) & "' does not exist in the current database and therefore will be imported.")
                        NewID = NewID + 1
                        k = k + 1
SkipVel:
                    End If
                    ' The equilibrium branch mirrors the velocity one, matching by EquilName with
                    ' the same user confirmation.
                    If ImportEqExperiment Then
                        CompoundFound = False
                        ' Declining every offer imports the experiment as new, exactly as for
                        ' velocity experiments.
                        For i = 0 To EqExptTable.Rows.Count - 1
                            If RTrim(UCase(EqExptTable.Rows(i)("NAME"))) = RTrim(UCase(EquilName)) Then
                                CompoundFound = True
                                If MsgBox("The current database already contains an equilibrium experiment named '" & EquilName & "' with an experiment date = " & FormatDateTime(EqExptTable.Rows(i)("ExperimentDate"), DateFormat.ShortDate) & ". Unfortunately the SEDNTERP 2 database did not record the experiment date for comparison. Does this un-dated old experiment correspond to the one already in the current database?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, TheProgram) = MsgBoxResult.No Then
                                    CompoundFound = False
                                    Continue For
                                Else
                                    Exit For
                                End If
                            End If
                        Next

                        ' A confirmed stored equilibrium experiment is reused, and NewIDeq is not
                        ' incremented.
                        If CompoundFound = True Then
                            OldRow("Imported") = True
                            ' When the velocity side was itself matched to a stored row,
                            ' PairVelRow is Nothing and no link is changed.
                            If Not PairVelRow Is Nothing Then PairVelRow("equil_expt_id") = EqExptTable.Rows(i)("id")
                            rtbLog.AppendTextLine("Equilibrium experiment '" & EquilName & " dated " & FormatDateTime(EquilDate, DateFormat.ShortDate) & "' exists in the current database and therefore will not be imported.")
                            GoTo SkipEq
                        End If

                        ' Stored on the old row so the results step can find the new equilibrium
                        ' row by this name.
                        OldRow("NewEquilName") = EquilName
                        Dim SampleStringKey2 As Integer = -1
                        VelocExptKey = 0
                        VelocBufferKey = 0
                        Dim ConversionVelocBufferIndex As Integer = -1

                        If OldRow("sample_id") > 0 Then
                            CompoundFound = False
                            For i = 0 To SampleOld.Rows.Count - 1
                                If SampleOld.Rows(i)("id") = OldRow("sample_id") Then
                                    CurrentSampleName = Trim(SampleOld.Rows(i)("name"))
                                    CompoundFound = True
                                    Exit For
                                End If
                            Next
                            If CompoundFound = True Then
                                CompoundFound = False
                                For i = 0 To SampleTable.Rows.Count - 1
                                    If Trim(UCase(SampleTable.Rows(i)("name"))) = UCase(CurrentSampleName) Then
                                        VelocExptKey = SampleTable.Rows(i)("id")
                                        SampleStringKey2 = i
                                        CompoundFound = True
                                        Exit For
                                    End If
                                Next
                                If CompoundFound = False Then
                                    rtbLog.AppendTextLine("Unable to locate sample in current database corresponding to old sample name '" & CurrentSampleName & "'. Perhaps that old sample has not yet been imported. That old sample was linked to the old velocity experiment named'" & OldRow("name") & "'. This link will therefore not be present in the imported velocity experiment record.")
                                    VelocExptKey = 0
                                End If
                            Else
                                rtbLog.AppendTextLine("Unable to locate sample in old database corresponding to old sample ID # " & OldRow("sample_id") & "'. That old sample was linked to the old velocity experiment record named'" & OldRow("name") & "'. This link will therefore not be present in the imported velocity experiment record.")
                                VelocExptKey = 0
                            End If
                        End If
                        If OldRow("buffer_id") > 0 Then
                            CompoundFound = False
                            For i = 0 To BufferOld.Rows.Count - 1
                                If BufferOld.Rows(i)("id") = OldRow("buffer_id") Then
                                    BufferName = Trim(BufferOld.Rows(i)("name"))
                                    CompoundFound = True
                                    Exit For
                                End If
                            Next
                            If CompoundFound = True Then
                                CompoundFound = False
                                For i = 0 To BufferTable.Rows.Count - 1
                                    If Trim(UCase(BufferTable.Rows(i)("name"))) = UCase(BufferName) Then
                                        VelocBufferKey = BufferTable.Rows(i)("id")
                                        ConversionVelocBufferIndex = i
                                        CompoundFound = True
                                        Exit For
                                    End If
                                Next
                                If CompoundFound = False Then
                                    rtbLog.AppendTextLine("Unable to locate buffer in current database corresponding to old buffer name '" & BufferName & "'. Perhaps that old buffer has not yet been imported. That old buffer was linked to the old velocity experiment named'" & OldRow("name") & "'. This link will therefore not be present in the imported velocity experiment record.")
                                    VelocBufferKey = 0
                                End If
                            Else
                                rtbLog.AppendTextLine("Unable to locate buffer in old database corresponding to old buffer ID # " & OldRow("buffer_id") & "'. That old buffer was linked to the old velocity experiment record named'" & OldRow("name") & "'. This link will therefore not be present in the imported velocity experiment record.")
                                VelocBufferKey = 0
                            End If
                        End If

                        Dim NewRow As DataRow = EqExptTable.NewRow
                        If ImportPair Then
                            NewRow("name") = EquilName
                            NewRow("ExperimentDate") = EquilDate
                        Else
                            NewRow("name") = OldRow("name")
                            NewRow("ExperimentDate") = ModifiedDate
                        End If
                        ' The equilibrium row keeps Tc as its temperature and copies vbar and rho
                        ' unconverted, unlike the velocity row.
                        NewRow("Temp") = OldRow("Tc")
                        NewRow("vbar") = OldRow("vbar")
                        NewRow("rho") = OldRow("rho")
                        NewRow("rpm") = OldRow("rpm")
                        ' Sigma is stored as Data with DataUnits 0.
                        NewRow("Data") = OldRow("sigma")
                        NewRow("DataUnits") = 0
                        If VelocExptKey > 0 Then
                            NewRow("sample_id") = VelocExptKey
                        End If
                        If VelocBufferKey > 0 Then
                            NewRow("buffer_id") = VelocBufferKey
                        End If
                        ' Only pairs record a link; an equilibrium experiment without a velocity
                        ' partner gets no veloc_expt_id.
                        If ImportPair Then
                            ReDim Preserve delayedLinks(1, i_eqn_delayed_link)
                            delayedLinks(0, i_eqn_delayed_link) = NewIDeq
                            ' The velocity branch set PairVelID to the id it gave this pair's
                            ' velocity row, or to the stored experiment that row matched.
                            delayedLinks(1, i_eqn_delayed_link) = PairVelID
                            i_eqn_delayed_link += 1
                        End If
                        NewRow("active") = 1
                        NewRow("modified") = Now()
                        ' NewIDeq here is the same value already placed in the paired velocity
                        ' row's equil_expt_id.
                        NewRow("ID") = NewIDeq
                        EqExptTable.Rows.Add(NewRow)
                        OldRow("Imported") = True
                        rtbLog.AppendBoldTextLine("Equilibrium experiment '" & EquilName & " dated " & FormatDateTime(EquilDate, DateFormat.ShortDate) & "' does not exist in the current database and therefore will be imported.")
                        ' NewIDeq advances only when a row is added, keeping the equilibrium ids
                        ' consecutive and the velocity links correct.
                        NewIDeq += 1
                        eqn += 1
SkipEq:
                    End If

NextExperimentRecord:
                Next
                ' The equilibrium table is written before the velocity table; the link from
                ' equilibrium to velocity rows is set afterwards from delayedLinks and written in
                ' a second pass.
                LogTableUpdates("Equilibrium Experiment", eqn)
                If WriteTableUpdates(EqExptTable, "EquilExperiment") = True Then
                    LogTableUpdates("Velocity Experiment", k)
                    ' The velocity table is written only after the equilibrium write succeeds, and
                    ' the old experiment rows, carrying the new name columns, only after both
                    ' succeed.
                    If WriteTableUpdates(VelExptTable, "VelocExperiment") = True Then
                        WriteOldSQLTableUpdates(VelExptOld, "experiment")
                        If i_eqn_delayed_link > 0 Then
                            rtbLog.AppendBoldTextLine("Adding delayed links from equilibrium experiments to velocity experiments...")
                            ' UBound of the second dimension is i_eqn_delayed_link - 1, so each
                            ' recorded pair is visited once.
                            For i = 0 To UBound(delayedLinks, 2)
                                CompoundFound = False
                                For j = 0 To EqExptTable.Rows.Count - 1
                                    If EqExptTable.Rows(j)("id") = delayedLinks(0, i) Then
                                        EqExptTable.Rows(j)("veloc_expt_id") = delayedLinks(1, i)
                                        Exit For
                                    End If
                                Next
                            Next
                            LogTableUpdates("Equilibrium Experiment", i_eqn_delayed_link)
                            ' Second write of the equilibrium table, carrying only the
                            ' veloc_expt_id values set just above.
                            WriteTableUpdates(EqExptTable, "EquilExperiment")
                        End If
                    Else
                        ' Either failure reloads through FillExperimentDataSet and leaves the old
                        ' experiment rows unwritten.
                        FillExperimentDataSet()
                        rtbLog.AppendBoldTextLine("Error during Velocity Experiment table update!")
                    End If
                Else
                    FillExperimentDataSet()
                    rtbLog.AppendBoldTextLine("Error during Equilibrium Experiment table update!")
                End If
            End If

            ' Results are only added, never updated; their links to samples and experiments are
            ' resolved through names.
            If chkImportResults.Checked = True Then
                rtbLog.SelectionIndent = 0
                rtbLog.AppendBoldTextLine("Working on the old Results table...")
                rtbLog.SelectionIndent = LogIndent
                N = ResultTable.Rows.Count
                NewID = GetHighestID("Results") + 1
                OldRow = ResultOld.NewRow
                k = 0
                ' Each old result is matched by name ignoring case and trailing spaces.
                For Each OldRow In ResultOld.Rows
                    If IsDBNull(OldRow("Imported")) Then OldRow("Imported") = False
                    If chkIgnore.Checked = True And OldRow("Imported") <> 0 Then
                        rtbLog.AppendTextLine("Result '" & OldRow("NAME") & "' has already been imported and therefore will be skipped.")
                        GoTo NextResult
                    End If
                    CompoundFound = False
                    ' The live row count means a duplicate name later in the old table matches a
                    ' result added earlier in this loop.
                    For i = 0 To ResultTable.Rows.Count - 1
                        If RTrim(UCase(ResultTable.Rows(i)("NAME"))) = RTrim(UCase(OldRow("NAME"))) Then
                            CompoundFound = True
                            Exit For
                        End If
                    Next

                    If CompoundFound = True Then
                        OldRow("Imported") = True
                        rtbLog.AppendTextLine("Result '" & OldRow("NAME") & "' exists in the current database and therefore will not be imported.")
                    Else
                        ' velocexptkey is the same variable as VelocExptKey and is reset for each
                        ' result; the Conversion indexes stay -1 unless a current row is found.
                        Dim velsampkey, eqsampkey As Long
                        velocexptkey = 0
                        Dim eqexptkey As Long = 0
                        Dim ConversionSampleStringKey As Integer = -1
                        Dim ConversionVelExptKey As Integer = -1
                        Dim ConversionEqExptKey As Integer = -1
                        ' Look for Sample key

                        Dim vexptkey As String = ""
                        Dim eexptkey As String = ""
                        Dim OldVelexptPrimaryKeyRecord As Integer = -1
                        velsampkey = 0
                        eqsampkey = 0

                        ' The sample link is resolved through the old sample name, as in the
                        ' experiment step.
                        If OldRow("sample_id") > 0 Then
                            CompoundFound = False
                            For i = 0 To SampleOld.Rows.Count - 1
                                If SampleOld.Rows(i)("id") = OldRow("sample_id") Then
                                    CurrentSampleName = Trim(SampleOld.Rows(i)("name"))
                                    CompoundFound = True
                                    Exit For
                                End If
                            Next
                            If CompoundFound = True Then
                                CompoundFound = False
                                For i = 0 To SampleTable.Rows.Count - 1
                                    If Trim(UCase(SampleTable.Rows(i)("name"))) = UCase(CurrentSampleName) Then
                                        velsampkey = SampleTable.Rows(i)("id")
                                        ConversionSampleStringKey = i
                                        CompoundFound = True
                                        Exit For
                                    End If
                                Next
                                If CompoundFound = False Then
                                    rtbLog.AppendTextLine("Unable to locate sample in current database corresponding to old sample name '" & CurrentSampleName & "'. Perhaps that old sample has not yet been imported. That old sample was linked to the old velocity experiment named'" & OldRow("name") & "'. This link will therefore not be present in the imported velocity experiment record.")
                                    velsampkey = 0
                                End If
                            Else
                                rtbLog.AppendTextLine("Unable to locate sample in old database corresponding to old sample ID # " & OldRow("sample_id") & "'. That old sample was linked to the old velocity experiment record named'" & OldRow("name") & "'. This link will therefore not be present in the imported velocity experiment record.")
                                velsampkey = 0
                            End If
                        End If

                        ' Look for experiment keys
                        If OldRow("experiment_id") > 0 Then
                            ' The old experiment is found by id, then the current velocity and
                            ' equilibrium rows by the names recorded when they were made:
                            ' NewVelocityName or NewEquilName when set, else the old name. An old
                            ' experiment split into 'Run 5 vel' and 'Run 5 eq' links the result to
                            ' both.
                            vexptkey = ""
                            CompoundFound = False
                            For i = 0 To VelExptOld.Rows.Count - 1
                                If RTrim(UCase(VelExptOld.Rows(i)("id"))) = RTrim(UCase(OldRow("experiment_id"))) Then
                                    CompoundFound = True
                                    OldVelexptPrimaryKeyRecord = i
                                    Exit For
                                End If
                            Next
                            If CompoundFound = True Then
                                ' A null new name means no velocity row was made from that old
                                ' experiment, so the old name is tried instead.
                                If IsDBNull(VelExptOld.Rows(OldVelexptPrimaryKeyRecord)("NewVelocityName")) Then
                                    vexptkey = VelExptOld.Rows(OldVelexptPrimaryKeyRecord)("name")
                                Else
                                    vexptkey = VelExptOld.Rows(OldVelexptPrimaryKeyRecord)("NewVelocityName")
                                End If
                            Else
                                vexptkey = ""
                                rtbLog.AppendTextLine("Unable to locate experiment in old database corresponding to experiment ID # " & OldRow("experiment_id") & ". That old experiment was linked to the old Result record named'" & OldRow("name") & "'. This link will therefore not be present in the imported Result record.")
                                velocexptkey = 0
                                eqexptkey = 0
                            End If
                            ' A velocity experiment that cannot be found by name leaves
                            ' velocexptkey at 0 and the link unset.
                            If vexptkey <> "" Then
                                For i = 0 To VelExptTable.Rows.Count - 1
                                    If RTrim(UCase(VelExptTable.Rows(i)("Name"))) = RTrim(UCase(vexptkey)) Then
                                        velocexptkey = VelExptTable.Rows(i)("id")
                                        ConversionVelExptKey = i
                                        Exit For
                                    End If
                                Next
                            End If
                            ' The equilibrium name is resolved whenever the old experiment was
                            ' found, independently of the velocity lookup.
                            If CompoundFound = True Then
                                If IsDBNull(VelExptOld.Rows(OldVelexptPrimaryKeyRecord)("NewEquilName")) Then
                                    eexptkey = VelExptOld.Rows(OldVelexptPrimaryKeyRecord)("name")
                                Else
                                    eexptkey = VelExptOld.Rows(OldVelexptPrimaryKeyRecord)("NewEquilName")
                                End If
                                For i = 0 To EqExptTable.Rows.Count - 1
                                    If RTrim(UCase(EqExptTable.Rows(i)("Name"))) = RTrim(UCase(eexptkey)) Then
                                        eqexptkey = EqExptTable.Rows(i)("id")
                                        ConversionEqExptKey = i
                                        Exit For
                                    End If
                                Next
                            End If
                        End If

                        Dim NewRow As DataRow = ResultTable.NewRow
                        NewRow("name") = OldRow("name")
                        NewRow("Ro") = OldRow("Ro")
                        NewRow("Rp") = OldRow("Rp")
                        ' R_state is -2 for results computed by qtTeller and -1 for any other
                        ' method; the delta1 choice below depends on it.
                        If OldRow("method") = "qtTeller" Then
                            NewRow("R_state") = -2
                        Else
                            NewRow("R_state") = -1
                        End If
                        NewRow("Fo") = OldRow("Fo")
                        NewRow("Fp") = OldRow("Fp")
                        ' F is the product of Fo and FFo: Fo 3.0 and FFo 1.2 give F 3.6, with
                        ' F_state 0.
                        NewRow("F") = OldRow("Fo") * OldRow("FFo")
                        NewRow("F_state") = 0
                        ' With a current velocity experiment found, S20w is copied only when that
                        ' row's S20wState is 1; otherwise it is computed from the old experiment
                        ' row, if one was found.
                        If ConversionVelExptKey > -1 Then
                            If VelExptTable.Rows(ConversionVelExptKey)("S20wState") = 1 Then NewRow("S20w") = VelExptTable.Rows(ConversionVelExptKey)("S20w")
                        Else
                            If OldVelexptPrimaryKeyRecord > -1 Then
                                Dim S20wvalue As Double
                                ' When sstarT is 20 the 0.000425 term vanishes, and the value is
                                ' sstar times (1 - vbar·Rho20Water) / (1 - vbar·rho) times vis /
                                ' Vis20Water.
                                S20wvalue = VelExptOld.Rows(OldVelexptPrimaryKeyRecord)("sstar") * (1.0 - (VelExptOld.Rows(OldVelexptPrimaryKeyRecord)("vbar") + (0.000425 * (20.0 - VelExptOld.Rows(OldVelexptPrimaryKeyRecord)("sstarT")))) * Rho20Water) * VelExptOld.Rows(OldVelexptPrimaryKeyRecord)("vis") / ((1.0 - VelExptOld.Rows(OldVelexptPrimaryKeyRecord)("vbar") * VelExptOld.Rows(OldVelexptPrimaryKeyRecord)("rho")) * Vis20Water)
                                ' S20w is stored only with a matched sample and a positive
                                ' concentration; when the sample has ks, the value is divided by 1
                                ' + mgml·ks, so mgml 2 and ks 0.009 divide it by 1.018.
                                If ConversionSampleStringKey > -1 And VelExptOld.Rows(OldVelexptPrimaryKeyRecord)("mgml") > 0 Then
                                    If Not IsDBNull(SampleTable.Rows(ConversionSampleStringKey)("ks")) Then
                                        S20wvalue = S20wvalue / (1 + VelExptOld.Rows(OldVelexptPrimaryKeyRecord)("mgml") * SampleTable.Rows(ConversionSampleStringKey)("ks"))
                                    End If
                                    NewRow("S20w") = S20wvalue
                                End If
                            End If
                        End If
                        ' Any other shape value leaves Shape_choice unset.
                        Select Case CStr(OldRow("shape"))
                            Case "qtShapeProlate"
                                NewRow("Shape_choice") = 0
                            Case "qtShapeOblate"
                                NewRow("Shape_choice") = 1
                            Case "qtShapeCylinder"
                                NewRow("Shape_choice") = 2
                        End Select
                        ' Each hydration option sets delta1_state and the matching inputs; an
                        ' option not listed here leaves them unset.
                        Select Case CStr(OldRow("options"))
                            Case "qtHydrateNothing"
                                NewRow("delta1_state") = 0
                            Case "qtHydrateDelta1"
                                NewRow("delta1_state") = 2
                                NewRow("delta1") = OldRow("delta1v")
                                NewRow("delta1in") = OldRow("delta1v")
                            Case "qtHydrateProlate"
                                NewRow("delta1_state") = 4
                                NewRow("aoverbin") = OldRow("options_value")
                                If NewRow("R_state") = -2 Then  ' Tellers method was used to compute the shape factors, which may be uncertain so the values are not saved. Therefore the volume constraint delta1 value must be specified in the original database as a fixed input value, so we don't import the (possibly outdated) computed value from the old analysis.
                                    NewRow("delta1") = OldRow("delta1t")
                                Else
                                    NewRow("delta1") = OldRow("delta1v")
                                End If
                            Case "qtHydrateOblate"
                                NewRow("delta1_state") = 5
                                NewRow("aoverbin") = OldRow("options_value")
                                If NewRow("R_state") = -2 Then  ' as above
                                    NewRow("delta1") = OldRow("delta1t")
                                Else
                                    NewRow("delta1") = OldRow("delta1v")
                                End If
                            ' The computed option copies delta1v with state 3.
                            Case "qtHydrateComputed"
                                NewRow("delta1_state") = 3
                                NewRow("delta1") = OldRow("delta1v")
                        End Select

                        ' Only links found above are set; an unresolved sample or experiment
                        ' leaves its column unset.
                        If velsampkey > 0 Then
                            NewRow("sample_id") = velsampkey
                        End If
                        If velocexptkey > 0 Then
                            NewRow("veloc_expt_id") = velocexptkey
                        End If
                        If eqexptkey > 0 Then
                            NewRow("equil_expt_id") = eqexptkey
                        End If

                        NewRow("active") = 1
                        NewRow("modified") = Now()
                        NewRow("ID") = NewID
                        ResultTable.Rows.Add(NewRow)
                        OldRow("Imported") = True
                        rtbLog.AppendBoldTextLine("Result '" & OldRow("NAME") & "' does not exist in the current database and therefore will be imported.")
                        NewID = NewID + 1
                        k = k + 1
                    End If
NextResult:
                Next
                LogTableUpdates("Results", k)
                If WriteTableUpdates(ResultTable, "Results") = True Then
                    WriteOldSQLTableUpdates(ResultOld, "results")
                Else
                    FillExperimentDataSet()
                    rtbLog.AppendBoldTextLine("Error during Equilibrium Experiment table update!")
                End If
            End If

            ' The defaults step overwrites the first row of DefaultsTable and the matching
            ' program-wide default values, then writes the table.
            If chkMoveDefaults.Checked Then

                rtbLog.SelectionIndent = 0
                rtbLog.AppendBoldTextLine("Working on importing the version 2 program defaults...")
                rtbLog.SelectionIndent = LogIndent
                ' Only the first row of the old defaults table is read.
                CommandText = "Select * FROM defaults LIMIT 1"
                Using AA As New SQLiteDataAdapter(CommandText, Old_SQL_DBCon)
                    AA.Fill(SampleOldDS, "defaults")
                    DefaultsOld = SampleOldDS.Tables("defaults")
                End Using

                ' Rows(0) of both tables is read directly, so an empty defaults table in either
                ' file raises an exception that the Catch block handles.
                DefaultsTable.Rows(0)("VBar") = DefaultsOld.Rows(0)("VBar")
                ' Each imported value is stored both in DefaultsTable and in the program-wide
                ' default used by the rest of the program.
                DefaultVBar = DefaultsOld.Rows(0)("VBar")
                rtbLog.AppendBoldTextLine("Imported default vbar = " & DefaultsOld.Rows(0)("VBar").ToString & " mL/g.")
                DefaultsTable.Rows(0)("density") = DefaultsOld.Rows(0)("density")
                DefaultRho = DefaultsOld.Rows(0)("density")
                rtbLog.AppendBoldTextLine("Imported default buffer density = " & DefaultsOld.Rows(0)("density").ToString & " g/mL.")
                DefaultsTable.Rows(0)("viscosity") = DefaultsOld.Rows(0)("viscosity")
                DefaultVisc = DefaultsOld.Rows(0)("viscosity")
                rtbLog.AppendBoldTextLine("Imported default buffer viscosity = " & 100 * DefaultsOld.Rows(0)("viscosity").ToString & " cp.")
                DefaultsTable.Rows(0)("EquilibriumTemperature") = DefaultsOld.Rows(0)("temperature")
                DefaultEqTemp = DefaultsOld.Rows(0)("temperature")
                DefaultDiffTemp = DefaultEqTemp
                ' The velocity default is set to 20 regardless of the old temperature, while the
                ' equilibrium and diffusion defaults both take the old temperature.
                DefaultVelTemp = 20.0
                DefaultsTable.Rows(0)("DiffusionTemperature") = DefaultDiffTemp
                DefaultsTable.Rows(0)("VelocityTemperature") = DefaultVelTemp
                rtbLog.AppendBoldTextLine("Imported old default experiment temperature = " & DefaultsOld.Rows(0)("temperature").ToString & " C. This will be used as the default temperature for equilibrium and diffusion experiments. The default temperature for velocity experiments will be set as 20C.")
                DefaultsTable.Rows(0)("pH") = DefaultsOld.Rows(0)("pH")
                DefaultpH = DefaultsOld.Rows(0)("pH")
                rtbLog.AppendBoldTextLine("Imported default buffer pH = " & DefaultsOld.Rows(0)("pH").ToString & ".")
                DefaultsTable.Rows(0)("ks") = DefaultsOld.Rows(0)("sk")
                DefaultkS = DefaultsOld.Rows(0)("sk")
                rtbLog.AppendBoldTextLine("Imported default ks = " & 1000 * DefaultsOld.Rows(0)("sk").ToString & "mL/g.")
                rtbLog.AppendBoldTextLine("Writing updates to the Defaults table...")
                ' The defaults are written outside any transaction, like the other single-table
                ' steps.
                WriteTableUpdates(DefaultsTable, "Defaults")
            End If

            ' Closes the old file and releases both old data sets once every step has run.
            Old_SQL_DBCon.Close()
            AminoOldDS.Dispose()
            SampleOldDS.Dispose()
            If chkMoveDefaults.Checked Then
                Dim msg As String = ""

                rtbLog.SelectionIndent = 0
                rtbLog.AppendBoldTextLine("Working on importing the version 2 program defaults...")
                rtbLog.SelectionIndent = LogIndent

            End If
            rtbLog.SelectionIndent = 0
            rtbLog.AppendTextLine("")
            rtbLog.AppendBoldTextLine("Import completed!")
        Catch ex As Exception
            MsgBox("Error: " & ex.Message & "during database import, aborting...", MsgBoxStyle.Exclamation, TheProgram)
            rtbLog.SelectionIndent = 0

            ' TA is Nothing until the sample or buffer step starts its transactions, and its
            ' Connection is Nothing once that step has committed or rolled them back. Writes made
            ' outside TA, such as physical constants, solutes, experiments, results and defaults,
            ' are not undone by this rollback.
            If Not TA Is Nothing AndAlso Not TA.Connection Is Nothing Then
                TA.Rollback()
                TA.Dispose()
                TA_old.Rollback()
                TA_old.Dispose()
                rtbLog.AppendTextLine("")
                rtbLog.AppendBoldTextLine("Rolling back pending changes to " & TableList & " tables due to error...")
            End If
            rtbLog.AppendTextLine("")
            rtbLog.AppendBoldTextLine("Aborting further database import due to error...")
            ' Both connections are closed so a later attempt starts from a fresh open.
            Old_SQL_DBCon.Close()
            DBCon.Close()
            ' The wait cursor is cleared here on the error path before returning.
            Me.UseWaitCursor = False
            Exit Sub
        End Try
    End Sub

#End Region

End Class
