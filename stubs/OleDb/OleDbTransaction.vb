' Stand-in for System.Data.OleDb.OleDbTransaction (Jet 4.0 OLE DB provider) over a SQLite
' transaction through Mono.Data.Sqlite. A commit or rollback of a finished transaction throws, as
' on Jet.
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbTransaction
        Implements IDisposable

        Private ReadOnly oSqlTrn As SqliteTransaction

        Friend Sub New(ByVal oTrn As SqliteTransaction)
            oSqlTrn = oTrn
        End Sub

        Public Sub Commit()
            oSqlTrn.Commit()
        End Sub

        Public Sub Rollback()
            oSqlTrn.Rollback()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            oSqlTrn.Dispose()
        End Sub

    End Class

End Namespace
