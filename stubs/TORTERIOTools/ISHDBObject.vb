' Stands in for the maker's tools library (TORTERIO.TORTERIOTools), which no registry serves:
' a connection to one SQLite database file through Mono.Data.Sqlite.
Imports Mono.Data.Sqlite

Namespace TORTERIO.TORTERIOTools

    Public Class ISHDBObject

        Private ReadOnly pDataSource As String
        Private ReadOnly pConnection As SqliteConnection

        Public Sub New(ByVal DataSource As String)
            pDataSource = DataSource
            pConnection = New SqliteConnection("Data Source=" & DataSource)
        End Sub

        ''' <summary>The path as given, not the bare file name the SQLite connection reports.</summary>
        Public ReadOnly Property DataSource As String
            Get
                Return pDataSource
            End Get
        End Property

        Public ReadOnly Property State As ConnectionState
            Get
                Return pConnection.State
            End Get
        End Property

        Public Sub Open()
            pConnection.Open()
        End Sub

        Public Sub Close()
            pConnection.Close()
        End Sub

        Public Class TORTERIODbCommand
            Private ReadOnly pCommand As SqliteCommand

            Public Sub New(ByVal SQL As String, ByVal DBConn As ISHDBObject, Optional ByVal Transaction As TORTERIODbTransaction = Nothing)
                pCommand = New SqliteCommand(ToSQLite(SQL), DBConn.pConnection)
                If Transaction IsNot Nothing Then pCommand.Transaction = Transaction.pTransaction
            End Sub

            ''' <summary>The given SQL is written for Access; SQLite refuses its "DELETE * FROM".</summary>
            Private Shared Function ToSQLite(ByVal SQL As String) As String
                Return Text.RegularExpressions.Regex.Replace(SQL, "^\s*DELETE\s+\*\s+FROM\b", "DELETE FROM", Text.RegularExpressions.RegexOptions.IgnoreCase)
            End Function

            Public Function ExecuteNonQuery() As Integer
                Return pCommand.ExecuteNonQuery()
            End Function

            Public Function ExecuteReader() As IDataReader
                Return pCommand.ExecuteReader()
            End Function

            Public Sub Dispose()
                pCommand.Dispose()
            End Sub
        End Class

        Public Class TORTERIODbTransaction
            Friend ReadOnly pTransaction As SqliteTransaction

            Public Sub New(ByVal DBConn As ISHDBObject)
                pTransaction = DBConn.pConnection.BeginTransaction()
            End Sub

            Public Sub Commit()
                pTransaction.Commit()
            End Sub

            Public Sub Dispose()
                pTransaction.Dispose()
            End Sub
        End Class

    End Class

End Namespace
