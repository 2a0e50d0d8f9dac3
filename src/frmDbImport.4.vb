' Runs a form that imports an older database. The user picks a source, which is a SQLite file for
' version 2 or a folder for version 1, and the start button then shows the log tab and runs the
' matching import routine. Helper methods add an "imported" column to source tables, write log
' headings scaled to record counts, and push a DataTable's pending changes back to the source
' through an OleDb or a SQLite adapter with a generated command builder. The IsVersion2 flag and
' the shared source connections and commands decide which path each helper takes.
Imports System.Data.OleDb
Imports System.Data.SQLite

Partial Public Class frmDbImport
    Inherits System.Windows.Forms.Form

    Private Sub frmDbImport_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A Static local keeps its value between calls on this form instance, so the saved size
        ' and layout are applied only on the first Load.
        Static bFormLoadedOK As Boolean = False
        If IsVersion2 Then
            Me.Text = "Import version 2 database"
            cmdGetFolder.Text = "&Browse to set source file..."
        Else
            ToolTip1.SetToolTip(chkIgnore, "If you have previously imported this version 1 database to version 2, you should un-check this option")
        End If
        If Not bFormLoadedOK Then
            SetFormSize(Me, ReSize1)
            bFormLoadedOK = True
        End If
        CenterForm(Me)
        ' Reusing the main form's help file means F1 help here opens the same document.
        HelpProvider1.HelpNamespace = frmMain.HelpProvider1.HelpNamespace
    End Sub

    ''' <summary>
    ''' Writes only the pending changes of an OleDb-backed table to the version 1 source and returns
    ''' True on success or when there is nothing to write. It returns False after showing a message
    ''' box if the write fails.
    ''' </summary>
    Public Function WriteOldTableUpdates(ByRef table As DataTable, tablename As String) As Boolean
        Dim tblUpdates As DataTable, updateCmd As String
        Me.UseWaitCursor = True
        Application.DoEvents()
        tblUpdates = New DataTable
        ' GetChanges returns Nothing when no rows are added, modified or deleted, so the Update
        ' block is skipped and the function still returns True.
        tblUpdates = table.GetChanges()
        If tblUpdates IsNot Nothing Then
            Try
                updateCmd = "SELECT * FROM " & tablename
                Using adapter1 = New OleDb.OleDbDataAdapter(updateCmd, OldDBCon)
                    ' The adapter's select command is replaced by the shared OldDBCommand, whose
                    ' CommandText is overwritten here. That command must already be tied to the
                    ' open source connection.
                    OldDBCommand.CommandText = updateCmd
                    adapter1.SelectCommand = OldDBCommand
                    Using com1 As OleDb.OleDbCommandBuilder = New OleDb.OleDbCommandBuilder(adapter1)
                        ' With SetAllValues False, generated UPDATE statements set only the
                        ' columns that changed. OverwriteChanges makes the WHERE clause match on
                        ' the primary key alone, so the table needs a primary key for updates and
                        ' deletes to be generated.
                        com1.SetAllValues = False
                        com1.ConflictOption = ConflictOption.OverwriteChanges
                        adapter1.Update(tblUpdates)
                    End Using
                End Using
            Catch ex As Exception
                Dim errors() As DataRow
                ' GetErrors returns the rows the adapter flagged. An upper bound above -1 means at
                ' least one exists, and only the first row's error is reported. Otherwise the
                ' general error text is shown.
                errors = tblUpdates.GetErrors()
                If UBound(errors) > -1 Then
                    MsgBox("Error: " & errors(0).RowError & " during " & tablename & " update routine.", MsgBoxStyle.Exclamation, TheProgram)
                Else
                    MsgBox("Error: " & Err.Description & " during " & tablename & " update routine.", MsgBoxStyle.Exclamation, TheProgram)
                End If
                ' On failure `table` is not merged or accepted, so its changes stay pending and a
                ' later call would try them again.
                WriteOldTableUpdates = False
                Me.UseWaitCursor = False
                Exit Function
            End Try
            Application.DoEvents()
            ' The written change set is merged back, and AcceptChanges then marks every row
            ' unchanged so the next GetChanges call does not send the same rows again.
            table.Merge(tblUpdates)
            table.AcceptChanges()    ' Write the original values to table 
            tblUpdates.Dispose()
        End If
        WriteOldTableUpdates = True
        Me.UseWaitCursor = False
        Application.DoEvents()
    End Function

    Private Sub cmdGetFolder_Click(sender As System.Object, e As System.EventArgs) Handles cmdGetFolder.Click
        If IsVersion2 Then
            ' Only OS version strings starting with "6.2" or "10.0" get the notice and the
            ' per-user start folder. Any other version starts in Program Files.
            If Strings.Left(My.Computer.Info.OSVersion, 3) = "6.2" Or Strings.Left(My.Computer.Info.OSVersion, 4) = "10.0" Then
                Static bWarningDisplayed As Boolean
                If Not bWarningDisplayed Then
                    MsgBox("Note that under Windows 8 or 10 the most up-to-date version of your SEDNTERP version 2 database is usually located in a sub-folder within the local Application Data folder, not in the SEDNTERP 2 program folder. For user 'jsmith' that folder is typically 'c:\users\jsmith\AppData\local\virtualstore\program files(x86)\sednterp'.", MsgBoxStyle.Information, TheProgram)
                    bWarningDisplayed = True
                End If
                ' Everything before "Roaming" in the roaming application data path is kept. For
                ' example, "C:\Users\x\AppData\Roaming" becomes "C:\Users\x\AppData\", and
                ' "Local\VirtualStore\..." is appended to that.
                OpenFileDialog1.InitialDirectory = Strings.Left(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData, InStr(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData, "Roaming") - 1) & "Local\VirtualStore\Program Files (x86)\sednterp"
            Else
                OpenFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.ProgramFiles
            End If
            OpenFileDialog1.Filter = "SQLite database|*.db"
            OpenFileDialog1.CheckFileExists = True
            OpenFileDialog1.Multiselect = False
            OpenFileDialog1.FileName = "sednterp.db"
            ' Only an OK result sets OldDBPath and enables Start. Cancelling leaves both as they
            ' were.
            If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                OldDBPath = OpenFileDialog1.FileName
                cmdStart.Enabled = True
            End If
        Else
            If Strings.Left(My.Computer.Info.OSVersion, 3) = "6.2" Or Strings.Left(My.Computer.Info.OSVersion, 4) = "10.0" Then
                Static bV1WarningDisplayed As Boolean
                If Not bV1WarningDisplayed Then
                    MsgBox("Note that under Windows 8 or 10 the most up-to-date version of your SEDNTERP version 2 database is usually located in a sub-folder within the local Application Data folder, not in the SEDNTERP version 1 program folder. For user 'jsmith' that folder is typically 'c:\users\jsmith\AppData\local\virtualstore\program files(x86)\sednterp1'.", MsgBoxStyle.Information, TheProgram)
                    bV1WarningDisplayed = True
                End If
                FolderBrowserDialog1.SelectedPath = Strings.Left(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData, InStr(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData, "Roaming") - 1) & "Local\VirtualStore\Program Files (x86)"
            Else
                FolderBrowserDialog1.SelectedPath = My.Computer.FileSystem.SpecialDirectories.ProgramFiles
            End If
            FolderBrowserDialog1.ShowNewFolderButton = False
            If FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' For version 1 the source is a folder, so OldDBPath holds a directory path rather
                ' than a file name.
                OldDBPath = FolderBrowserDialog1.SelectedPath
                cmdStart.Enabled = True
            End If
        End If
    End Sub

    Private Sub cmdStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStart.Click
        If IsVersion2 Then
            ' The log tab is selected and painted first, because the import runs on the UI thread
            ' and would otherwise block the tab switch until it finished.
            tabMain.SelectedIndex = 1
            Application.DoEvents()
            ImportVersion2Database()
        Else
            tabMain.SelectedIndex = 1
            Application.DoEvents()
            ImportVersion1Database()
        End If
    End Sub

    ''' <summary>
    ''' Done and Quit both just close the form.
    ''' </summary>
    Private Sub cmdDone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDone.Click, cmdQuit.Click
        Me.Close()
    End Sub

    Private Sub ReSize1_PreResize(ControlName As String, ControlType As String, ByRef NewTop As Integer, ByRef NewLeft As Integer, ByRef NewWidth As Integer, ByRef NewHeight As Integer, ByRef NewFontSize As Single, ByRef IgnoreControl As Boolean, CurrentControl As Control) Handles ReSize1.PreResize
        ' The match is on the exact type-name string. Keeping the current point size stops the
        ' resizer from scaling fonts in these rich text boxes.
        If ControlType = "Sednterp_3.MyRichTextBox" Then
            NewFontSize = CurrentControl.Font.SizeInPoints
        End If
    End Sub

    ''' <summary>
    ''' Adds an integer "imported" column to both the source database table `nam` and its in-memory
    ''' copy. It runs through whichever source command matches IsVersion2, so that connection must
    ''' be open.
    ''' </summary>
    Private Sub AddImportedColumn(ByRef tbl As DataTable, nam As String)
        Dim strCmd As String
        ' DataColumnCollection.Contains falls back to a case-insensitive match, so the "imported"
        ' check also finds the "Imported" column added below, and a second call does nothing.
        If Not tbl.Columns.Contains("imported") Then
            strCmd = "ALTER TABLE [" & nam & "] ADD COLUMN [imported] INTEGER;"
            If IsVersion2 Then
                Old_SQL_DBCommand.CommandText = strCmd
                Old_SQL_DBCommand.ExecuteNonQuery()
            Else
                OldDBCommand.CommandText = strCmd
                OldDBCommand.ExecuteNonQuery()
            End If
            ' The in-memory table gets the column too, so rows can be marked without reloading. A
            ' later SELECT * in the update routines will then include the column the database now
            ' has.
            tbl.Columns.Add("Imported", GetType(Integer))
        End If
    End Sub

    Private Sub chkMoveDefaults_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkMoveDefaults.CheckedChanged
        ' The warning is shown only when the box becomes checked, and only the first time for this
        ' form instance.
        If chkMoveDefaults.Checked Then
            Static bMsgDisplayed As Boolean
            If Not bMsgDisplayed Then
                MsgBox("Note that importing these old default values may not be a good idea, because results calculated using this version may be slightly different than those calculated with version 1 and 2, due to the use of more accurate formulae for the properties of water, changes to the International Practical Temperature Scale, and changes to the recommended values for the fundamental constants (yes even such basic quantities do change slightly over 25 years!). Thus, for example, if you have set the default buffer viscosity to match your favorite buffer, the value calculated by versions 1 or 2 will differ by 0.04% from ones calculated by this version, because the recommended value for the viscosity of water at 20C was revised downward by 0.04%.", MsgBoxStyle.Information, TheProgram)
                bMsgDisplayed = True
            End If
        End If
    End Sub

    Private Sub chkImportLinks_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkImportSamples.CheckedChanged, chkImportBuffers.CheckedChanged, chkImportExperiments.CheckedChanged
        ' Imported experiments link to their samples and buffers, and results to their samples
        ' and experiments, by name; a record left out can be linked only to a current one of the
        ' same name.
        If Not CType(sender, CheckBox).Checked And (chkImportExperiments.Checked Or chkImportResults.Checked) Then
            ' The notice appears at most once for this form instance, when one of the three boxes
            ' is cleared while experiments or results are still checked. Clearing the results box
            ' itself does not raise this event.
            Static bMsgDisplayed As Boolean
            If Not bMsgDisplayed Then
                MsgBox("Note that imported experiments are linked to their samples and buffers, and imported results to their samples and experiments, by name. Records that are not imported can be linked only to current records of the same name, and the import log notes each link that cannot be made.", MsgBoxStyle.Information, TheProgram)
                bMsgDisplayed = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes a bold heading whose wording depends on the record count. For example, 800 records
    ''' give "(this may take a while...)", over 3000 give "(this could take quite a long time...)",
    ''' and 500 or fewer give "...". A count of zero writes only a blank line.
    ''' </summary>
    Private Sub LogTableUpdates(ByVal tablename As String, ByVal recordcount As Integer)
        rtbLog.AppendTextLine("")
        If recordcount > 0 Then
            rtbLog.AppendBoldText("Writing " & recordcount.ToString & " new or altered records to the " & tablename & " table")
            If recordcount > 3000 Then
                rtbLog.AppendBoldTextLine(" (this could take quite a long time...)")
            ElseIf recordcount > 500 Then
                rtbLog.AppendBoldTextLine(" (this may take a while...)")
            Else
                rtbLog.AppendBoldTextLine("...")
            End If
            rtbLog.AppendTextLine("")
        End If
    End Sub

    ''' <summary>
    ''' Does the same as WriteOldTableUpdates for a version 2 SQLite source, with the same return
    ''' values, messages and merge-back steps.
    ''' </summary>
    Public Function WriteOldSQLTableUpdates(ByRef table As DataTable, ByVal tablename As String) As Boolean
        Dim tblUpdates As DataTable, updateCmd As String
        Me.UseWaitCursor = True
        Application.DoEvents()
        tblUpdates = New DataTable
        tblUpdates = table.GetChanges()
        If tblUpdates IsNot Nothing Then
            Try
                updateCmd = "SELECT * FROM " & tablename
                ' Unlike the OleDb variant, the adapter keeps the select command it builds from
                ' Old_SQL_DBCon, so no shared command object is changed.
                Using adapter1 = New SQLiteDataAdapter(updateCmd, Old_SQL_DBCon)
                    Using com1 As SQLiteCommandBuilder = New SQLiteCommandBuilder(adapter1)
                        com1.SetAllValues = False
                        com1.ConflictOption = ConflictOption.OverwriteChanges
                        adapter1.Update(tblUpdates)
                    End Using
                End Using
            Catch ex As Exception
                Dim errors() As DataRow
                errors = tblUpdates.GetErrors()
                If UBound(errors) > -1 Then
                    MsgBox("Error: " & errors(0).RowError & " during " & tablename & " update routine.", MsgBoxStyle.Exclamation, TheProgram)
                Else
                    MsgBox("Error: " & Err.Description & " during " & tablename & " update routine.", MsgBoxStyle.Exclamation, TheProgram)
                End If
                WriteOldSQLTableUpdates = False
                Me.UseWaitCursor = False
                Exit Function
            End Try
            Application.DoEvents()
            table.Merge(tblUpdates)
            table.AcceptChanges()    ' Write the original values to table 
            tblUpdates.Dispose()
        End If
        WriteOldSQLTableUpdates = True
        Me.UseWaitCursor = False
        Application.DoEvents()
    End Function

End Class
