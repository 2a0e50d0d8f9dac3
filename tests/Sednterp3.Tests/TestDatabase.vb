Imports System.IO
Imports System.Data.SQLite

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>A temporary copy of the shipped database, made from the program's own SQL text.</summary>
Module TestDatabase
    Function Make() As String
        Dim dir As String = AppDomain.CurrentDomain.BaseDirectory
        Do Until File.Exists(Path.Combine(dir, "src", "sednterp3.sql"))
            dir = Path.GetDirectoryName(dir.TrimEnd(Path.DirectorySeparatorChar))
        Loop
        Dim dbPath As String = Path.Combine(Path.GetTempPath(), "sednterp3-test-" & Guid.NewGuid().ToString("N") & ".db")
        Using con As New SQLiteConnection("Data Source=" & dbPath)
            con.Open()
            Using cmd As New SQLiteCommand(File.ReadAllText(Path.Combine(dir, "src", "sednterp3.sql")), con)
                cmd.ExecuteNonQuery()
            End Using
        End Using
        Return dbPath
    End Function
End Module
