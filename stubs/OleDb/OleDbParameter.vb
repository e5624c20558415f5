' Stand-in for System.Data.OleDb.OleDbParameter and OleDbParameterCollection (Jet 4.0 OLE DB
' provider): as on Jet, the names mean nothing; the values are bound to the "?" marks in the order
' they were added (see OleDbCommand).
Namespace Global.System.Data.OleDb

    Public Class OleDbParameter
        Public Property Value As Object
    End Class

    Public Class OleDbParameterCollection

        Friend ReadOnly oPrmLst As New List(Of OleDbParameter)

        Public Function AddWithValue(ByVal qName As String, ByVal oValue As Object) As OleDbParameter
            Dim oPrm As New OleDbParameter With {.Value = oValue}
            oPrmLst.Add(oPrm)
            Return oPrm
        End Function

        Public Sub Clear()
            oPrmLst.Clear()
        End Sub

        Public Function GetEnumerator() As IEnumerator
            Return oPrmLst.GetEnumerator()
        End Function

    End Class

End Namespace
