' Stand-in for System.Data.OleDb.OleDbConnection (the Jet 4.0 OLE DB provider), which Mono does not
' implement: the .mdb file named by the connection string's data source is a SQLite file, opened
' through Mono.Data.Sqlite. The Jet password is ignored. No pooling and the DELETE journal, so that a
' closed database stays one whole file that the program may copy, move or upload.
Imports System.Data.Common
Imports System.IO
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Implements IDisposable

        Public Property ConnectionString As String = ""

        Friend oSqlCon As SqliteConnection = Nothing
        Friend ReadOnly oRdrOpn As New List(Of OleDbDataReader)

        Public Sub New()
        End Sub

        Public Sub New(ByVal qCnn As String)
            ConnectionString = qCnn
        End Sub

        Public ReadOnly Property State As ConnectionState
            Get
                Return If(oSqlCon Is Nothing, ConnectionState.Closed, ConnectionState.Open)
            End Get
        End Property

        Public Sub Open()
            If oSqlCon IsNot Nothing Then Throw New InvalidOperationException("The connection is already open.")
            Dim oJet As New DbConnectionStringBuilder With {.ConnectionString = ConnectionString}
            Dim qPth As String = If(oJet.ContainsKey("data source"), CStr(oJet("data source")), "")
            ' The program writes Windows paths; SQLite opens the file natively, past MONO_IOMAP.
            If Path.DirectorySeparatorChar <> "\"c Then qPth = qPth.Replace("\"c, Path.DirectorySeparatorChar)
            If qPth = "" Then Throw New InvalidOperationException("The data source of the connection string is empty.")
            Dim oSql As New SqliteConnectionStringBuilder With {.DataSource = qPth, .FailIfMissing = True,
                                                               .Pooling = False, .JournalMode = SQLiteJournalModeEnum.Delete}
            Dim oCon As New SqliteConnection(oSql.ToString)
            oCon.Open()
            oSqlCon = oCon
        End Sub

        ' Closing a connection closes its readers and rolls back what is not committed, as Jet does,
        ' and releases the file.
        Public Sub Close()
            For Each oRdr As OleDbDataReader In oRdrOpn.ToArray
                oRdr.Close()
            Next
            If oSqlCon IsNot Nothing Then
                oSqlCon.Dispose()
                oSqlCon = Nothing
            End If
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub

        Public Function BeginTransaction() As OleDbTransaction
            Return New OleDbTransaction(oSqlOpn.BeginTransaction())
        End Function

        Friend Function oSqlOpn() As SqliteConnection
            If oSqlCon Is Nothing Then Throw New InvalidOperationException("The connection is not open.")
            Return oSqlCon
        End Function

    End Class

End Namespace
