' Stand-in for System.Data.OleDb.OleDbCommand (Jet 4.0 OLE DB provider) over SQLite through
' Mono.Data.Sqlite. The parameters are bound to the "?" marks by position, whatever their names, and
' the Jet SQL that SQLite lacks is rewritten first (see q_JetSql).
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbCommand
        Implements IDisposable

        Public Property Connection As OleDbConnection
        Public Property CommandText As String = ""
        Public Property CommandType As CommandType = CommandType.Text
        Public Property Transaction As OleDbTransaction
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Sub New()
        End Sub

        Public Sub New(ByVal qSql As String, ByVal oCon As OleDbConnection)
            CommandText = qSql
            Connection = oCon
        End Sub

        Public Function ExecuteNonQuery() As Integer
            Using oCmd As SqliteCommand = oSqlCmd()
                Return oCmd.ExecuteNonQuery()
            End Using
        End Function

        ' Jet gives COUNT(...) as a Long, that is an Int32.
        Public Function ExecuteScalar() As Object
            Using oCmd As SqliteCommand = oSqlCmd()
                Dim oVal As Object = oCmd.ExecuteScalar()
                If TypeOf oVal Is Long AndAlso CLng(oVal) >= Integer.MinValue AndAlso CLng(oVal) <= Integer.MaxValue Then Return CInt(oVal)
                Return oVal
            End Using
        End Function

        Public Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader(Connection, oSqlCmd())
        End Function

        ' The command stays usable after Dispose, as the program reuses it.
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

        ' A SQLite command for one execution, its parameters unnamed so that SQLite binds them in
        ' order. A parameter without a value is refused, as Jet refuses it.
        Friend Function oSqlCmd() As SqliteCommand
            Dim oCmd As New SqliteCommand(q_JetSql(CommandText), Connection.oSqlOpn)
            For Each oPrm As OleDbParameter In Parameters.oPrmLst
                If oPrm.Value Is Nothing Then
                    oCmd.Dispose()
                    Throw New InvalidOperationException("No value given for one or more required parameters.")
                End If
                oCmd.Parameters.Add(New SqliteParameter With {.Value = oJetVal(oCmd.Parameters.Count, oPrm.Value)})
            Next
            Return oCmd
        End Function

        ' Jet stores a value as its column's type: the text "True" or "False" given to a Yes/No column
        ' (prefix b, see tpl\kob6x.sql) in an INSERT's column list is stored as that truth value.
        Private Function oJetVal(ByVal nPrm As Integer, ByVal oVal As Object) As Object
            Dim bVal As Boolean
            If Not TypeOf oVal Is String OrElse Not Boolean.TryParse(oVal, bVal) Then Return oVal
            Dim oIns As Match = Regex.Match(CommandText, "INSERT\s+INTO\s+\w+\s*\(([^)]*)\)\s*VALUES\s*\((.*)\)", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            If Not oIns.Success Then Return oVal
            Dim qCol() As String = oIns.Groups(1).Value.Split(","c)
            Dim qVal() As String = oIns.Groups(2).Value.Split(","c)
            For i As Integer = 0 To Math.Min(qCol.Length, qVal.Length) - 1
                If qVal(i).Trim() <> "?" Then Continue For
                If nPrm = 0 Then Return If(qCol(i).Trim(" "c, "["c, "]"c).StartsWith("b"), CObj(bVal), oVal)
                nPrm -= 1
            Next
            Return oVal
        End Function

        ' Outside string literals, Jet's "a MOD b" becomes "a % b". In a LIKE pattern, Jet's one-character
        ' lists such as [%] [_] [[] [?] become that character, escaped with ESCAPE '\' where needed.
        Private Shared Function q_JetSql(ByVal qSql As String) As String
            Return Regex.Replace(qSql, "(\bLIKE\s*)('(?:[^']|'')*')|'(?:[^']|'')*'|\bMOD\b",
                Function(oMat As Match) As String
                    If oMat.Groups(2).Success Then
                        Dim qPtn As String = oMat.Groups(2).Value
                        If qPtn.IndexOf("["c) < 0 Then Return oMat.Value
                        qPtn = Regex.Replace(qPtn.Replace("\", "\\"), "\[([^\]])\]",
                                             Function(oChr As Match) If("%_".Contains(oChr.Groups(1).Value), "\", "") & oChr.Groups(1).Value)
                        Return oMat.Groups(1).Value & qPtn & " ESCAPE '\'"
                    End If
                    If oMat.Value.StartsWith("'") Then Return oMat.Value
                    Return "%"
                End Function, RegexOptions.IgnoreCase)
        End Function

    End Class

End Namespace
