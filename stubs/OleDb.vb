' Stand-in for the Access (Jet OLE DB) engine behind System.Data.OleDb, which Mono does not
' implement and no package registry serves. It holds only the members the version 1 import uses:
' each old "Access" database is kept as a SQLite file at the connection string's Data Source path,
' and all the work (selects, ALTER TABLE, transactions, updates of changed rows) is done through
' System.Data.SQLite. Real .mdb files can't be read with it.
Imports System.Data.Common
Imports System.Data.SQLite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection

        Friend ReadOnly Inner As New SQLiteConnection
        Private mConnectionString As String = ""
        Private mPath As String = ""

        Public Property ConnectionString As String
            Get
                Return mConnectionString
            End Get
            Set(value As String)
                mConnectionString = value
                Dim builder As New DbConnectionStringBuilder With {.ConnectionString = value}
                mPath = CStr(builder("Data Source")).Replace("\", "/")
                Inner.ConnectionString = "Data Source=" & mPath
            End Set
        End Property

        Public ReadOnly Property State As ConnectionState
            Get
                Return Inner.State
            End Get
        End Property

        Public Sub Open()
            If Not IO.File.Exists(mPath) Then Throw New IO.FileNotFoundException("Could not find file '" & mPath & "'.", mPath)
            Inner.Open()
        End Sub

        Public Sub Close()
            Inner.Close()
        End Sub

        Public Function BeginTransaction() As OleDbTransaction
            Return New OleDbTransaction(Inner.BeginTransaction())
        End Function
    End Class

    Public Class OleDbTransaction
        Implements IDisposable

        Friend ReadOnly Inner As SQLiteTransaction
        ' True until the transaction is committed, rolled back or disposed.
        Friend Pending As Boolean = True

        Friend Sub New(transaction As SQLiteTransaction)
            Inner = transaction
        End Sub

        Public Sub Commit()
            Inner.Commit()
            Pending = False
        End Sub

        Public Sub Rollback()
            Inner.Rollback()
            Pending = False
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Inner.Dispose()
            Pending = False
        End Sub
    End Class

    Public Class OleDbCommand

        Public Property Connection As OleDbConnection
        Public Property Transaction As OleDbTransaction
        Public Property CommandText As String = ""

        ' A SQLite command on the connection, enlisted in the transaction while that is pending.
        Friend Function ToSQLite() As SQLiteCommand
            Dim command As New SQLiteCommand(CommandText, Connection.Inner)
            If Transaction IsNot Nothing AndAlso Transaction.Pending Then command.Transaction = Transaction.Inner
            Return command
        End Function

        Public Function ExecuteNonQuery() As Integer
            Using command = ToSQLite()
                Return command.ExecuteNonQuery()
            End Using
        End Function
    End Class

    Public Class OleDbDataAdapter
        Implements IDisposable

        Friend ReadOnly Inner As SQLiteDataAdapter

        Public Sub New(selectCommandText As String, selectConnection As OleDbConnection)
            Inner = New SQLiteDataAdapter(selectCommandText, selectConnection.Inner)
        End Sub

        Public WriteOnly Property SelectCommand As OleDbCommand
            Set(value As OleDbCommand)
                Inner.SelectCommand = value.ToSQLite()
            End Set
        End Property

        Public Function Fill(dataSet As DataSet, srcTable As String) As Integer
            Return Inner.Fill(dataSet, srcTable)
        End Function

        Public Function Update(dataTable As DataTable) As Integer
            Return Inner.Update(dataTable)
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            Inner.Dispose()
        End Sub
    End Class

    Public Class OleDbCommandBuilder
        Implements IDisposable

        Private ReadOnly Inner As SQLiteCommandBuilder

        Public Sub New(adapter As OleDbDataAdapter)
            Inner = New SQLiteCommandBuilder(adapter.Inner)
        End Sub

        Public WriteOnly Property SetAllValues As Boolean
            Set(value As Boolean)
                Inner.SetAllValues = value
            End Set
        End Property

        Public WriteOnly Property ConflictOption As ConflictOption
            Set(value As ConflictOption)
                Inner.ConflictOption = value
            End Set
        End Property

        Public Sub Dispose() Implements IDisposable.Dispose
            Inner.Dispose()
        End Sub
    End Class

End Namespace
