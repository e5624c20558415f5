' Stand-in for System.Data.OleDb.OleDbDataReader (Jet 4.0 OLE DB provider) over a SQLite reader
' through Mono.Data.Sqlite. The schema's declared types give what Jet gives: INT an Int32 (Long),
' DOUBLE a Double, BOOLEAN a Boolean (Yes/No), CURRENCY a Decimal, TEXT a String.
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbDataReader

        Private ReadOnly oCon As OleDbConnection
        Private ReadOnly oCmd As SqliteCommand
        Private ReadOnly oRdr As SqliteDataReader

        Friend Sub New(ByVal oConOwn As OleDbConnection, ByVal oSqlCmd As SqliteCommand)
            Try
                oRdr = oSqlCmd.ExecuteReader()
            Catch
                oSqlCmd.Dispose()
                Throw
            End Try
            oCon = oConOwn
            oCmd = oSqlCmd
            oCon.oRdrOpn.Add(Me)
        End Sub

        Public Function Read() As Boolean
            Return oRdr.Read()
        End Function

        Default Public ReadOnly Property Item(ByVal qName As String) As Object
            Get
                Return oRdr(qName)
            End Get
        End Property

        Public Sub Close()
            If oRdr.IsClosed Then Exit Sub
            oRdr.Close()
            oCmd.Dispose()
            oCon.oRdrOpn.Remove(Me)
        End Sub

    End Class

End Namespace
