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
        Execute(dbPath, File.ReadAllText(Path.Combine(dir, "src", "sednterp3.sql")))
        Return dbPath
    End Function

    ''' <summary>Runs SQL text on the SQLite file at dbPath, making the file if there is none.</summary>
    Sub Execute(dbPath As String, sql As String)
        Using con As New SQLiteConnection("Data Source=" & dbPath), cmd As New SQLiteCommand(sql, con)
            con.Open()
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>The first value a query gives on the database the main window uses.</summary>
    Function Scalar(sql As String) As Object
        Using con As New SQLiteConnection("Data Source=" & MainWindow.DatabasePath), cmd As New SQLiteCommand(sql, con)
            con.Open()
            Return cmd.ExecuteScalar()
        End Using
    End Function
End Module
