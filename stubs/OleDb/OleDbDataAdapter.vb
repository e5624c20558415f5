' Stand-in for System.Data.OleDb.OleDbDataAdapter (Jet 4.0 OLE DB provider): fills a DataSet
' through Mono.Data.Sqlite's adapter, opening and closing a closed connection itself, as ADO.NET
' adapters do.
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbDataAdapter

        Private ReadOnly SelectCommand As OleDbCommand

        Public Sub New(ByVal qSql As String, ByVal oCon As OleDbConnection)
            SelectCommand = New OleDbCommand(qSql, oCon)
        End Sub

        Public Function Fill(ByVal oDst As DataSet, ByVal qTbl As String) As Integer
            Dim oCon As OleDbConnection = SelectCommand.Connection
            Dim bOpn As Boolean = (oCon.State = ConnectionState.Closed)
            If bOpn Then oCon.Open()
            Try
                Using oCmd As SqliteCommand = SelectCommand.oSqlCmd(), oAda As New SqliteDataAdapter(oCmd)
                    Return oAda.Fill(oDst, qTbl)
                End Using
            Finally
                If bOpn Then oCon.Close()
            End Try
        End Function

    End Class

End Namespace
