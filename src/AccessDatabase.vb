Imports System.Data.OleDb

' Access (.mdb) databases through OleDb: open and close, the next record id, and the lookups in the
' postal-code dictionary (zipNN.mde, table TblZip: qZip 7 digits, qPrf, qCty, qTwn).
Public Module AccessDatabase

    ''' <summary>
    ''' Creates the connection when the caller passes Nothing, so an unset ByRef variable can be
    ''' handed in and used afterwards. Jet 4.0 opens the .mdb at qPthMdb with qPwdMdb as the
    ''' database password. Any exception returns False with its number and text in nRetErr and
    ''' qRetErr.
    ''' </summary>
    Public Function bMdb_Open(ByRef oCon As OleDbConnection, ByVal qPthMdb As String, ByVal qPwdMdb As String,
                              ByRef nRetErr As Integer, ByRef qRetErr As String) As Boolean
        bMdb_Open = False
        Try
            If oCon Is Nothing Then oCon = New OleDbConnection
            oCon.ConnectionString = "Provider=Microsoft.JET.OLEDB.4.0;" &
                                    "data source=" & qPthMdb & ";" &
                                    "Jet OLEDB:Database Password=" & qPwdMdb & ";"
            oCon.Open()
        Catch ex As Exception
            nRetErr = Err.Number : qRetErr = Err.Description
            Exit Function
        End Try
        bMdb_Open = True
    End Function

    ''' <summary>
    ''' A connection of Nothing is skipped and still counts as success.
    ''' </summary>
    Public Function bMdb_Close(ByRef oCon As OleDbConnection, ByRef nRetErr As Integer, ByRef qRetErr As String) As Boolean
        bMdb_Close = False
        Try
            If oCon IsNot Nothing Then
                oCon.Close()
                oCon.Dispose()
            End If
        Catch ex As Exception
            nRetErr = Err.Number : qRetErr = Err.Description
            Exit Function
        End Try
        bMdb_Close = True
    End Function

    ' The next free 16-digit id: the highest one in the table plus 1 (1000000000000001 in an empty
    ' table).
    Public Function bMdb_Idz(ByRef oCon As OleDbConnection, ByVal qTbl As String, ByVal qFld As String, ByRef qRetIdz As String,
                             ByRef nRetErr As Integer, ByRef qRetErr As String) As Boolean
        bMdb_Idz = False
        Try
            ' qTbl and qFld go into the SQL text as given, so the field must carry its own
            ' brackets, as callers pass "[qIdz]".
            Dim oCmd As New OleDbCommand("SELECT MAX(" & qFld & ") FROM " & qTbl & ";", oCon)
            Dim oMax As Object = oCmd.ExecuteScalar()
            ' Decimal keeps all 16 digits exact. A highest id of 1000000000000042 gives
            ' "1000000000000043". An empty table gives DBNull, so the base stays and the result is
            ' "1000000000000001".
            Dim jIdz As Decimal = 1000000000000000D
            If Not IsDBNull(oMax) Then jIdz = CDec(oMax)
            qRetIdz = (jIdz + 1).ToString
        Catch ex As Exception
            nRetErr = Err.Number : qRetErr = Err.Description
            Exit Function
        End Try
        bMdb_Idz = True
    End Function

    ' Forward-match lookup in the postal-code dictionary qPthMde, hits in qRetLst(1..nRetCnt).
    ' nMode 1: postal code (any width, hyphen or not) to address, with the prefecture when bPrf.
    ' nMode 2: address to "123-4567" & qSep & address, the code in full width when bWid.
    Public Function bMdb_ZipAdr(ByVal nMode As Integer, ByVal bPrf As Boolean, ByVal bWid As Boolean, ByVal qPthMde As String,
                                ByVal qKey As String, ByVal qSep As String, ByRef nRetCnt As Integer, ByRef qRetLst() As String,
                                ByRef nRetErr As Integer, ByRef qRetErr As String) As Boolean
        bMdb_ZipAdr = False
        nRetCnt = 0
        ReDim qRetLst(0)
        Dim qDig As String = ""
        ' Mode 1 keeps only digits, turning full-width ones into ASCII through their numeric
        ' value, so "１２３-45" becomes "12345".
        For Each c As Char In qKey
            If Char.IsDigit(c) Then qDig &= CInt(Char.GetNumericValue(c)).ToString
        Next
        ' Spaces of both widths are dropped from the key that mode 2 matches on.
        qKey = qKey.Replace(" ", "").Replace("　", "")
        Dim oCon As OleDbConnection = Nothing
        Try
            If Not bMdb_Open(oCon, qPthMde, "", nRetErr, qRetErr) Then Exit Function
            ' Every row is read and filtered here in code, and the ORDER BY makes hits come out in
            ' postal-code order.
            Dim oCmd As New OleDbCommand("SELECT * FROM TblZip ORDER BY [qZip];", oCon)
            Dim oRdr As OleDbDataReader = oCmd.ExecuteReader()
            While oRdr.Read()
                Dim qZip As String = CStr(oRdr("qZip"))
                Dim qAdrS As String = CStr(oRdr("qCty")) & CStr(oRdr("qTwn"))
                Dim qAdr As String = CStr(oRdr("qPrf")) & qAdrS
                Dim qHit As String = ""
                Select Case nMode
                    Case 1
                        ' A leading part of the code matches every code that starts with it, so
                        ' "123" may return many rows, while a key without digits matches none.
                        If qDig <> "" AndAlso qZip.StartsWith(qDig) Then qHit = If(bPrf, qAdr, qAdrS)
                    Case Else
                        ' Matches go both ways: the key may begin an address, with or without the
                        ' prefecture, or an address may begin a longer key, such as one with a
                        ' block number added.
                        If qKey <> "" AndAlso (qAdr.StartsWith(qKey) OrElse qAdrS.StartsWith(qKey) OrElse
                                               qKey.StartsWith(qAdr) OrElse qKey.StartsWith(qAdrS)) Then
                            qZip = qZip.Substring(0, 3) & "-" & qZip.Substring(3)
                            If bWid Then
                                Dim qWid As String = ""
                                For Each c As Char In qZip
                                    ' Adding &HFEE0 moves ASCII characters to their full-width
                                    ' forms, so "1" (U+0031) becomes "１" (U+FF11) and "-" becomes
                                    ' U+FF0D.
                                    qWid &= ChrW(AscW(c) + &HFEE0)
                                Next
                                qZip = qWid
                            End If
                            qHit = qZip & qSep & qAdr
                        End If
                End Select
                ' Slot 0 stays empty, so the hits sit in qRetLst(1) to qRetLst(nRetCnt).
                If qHit <> "" Then
                    nRetCnt += 1
                    ReDim Preserve qRetLst(nRetCnt)
                    qRetLst(nRetCnt) = qHit
                End If
            End While
            oRdr.Close()
            If Not bMdb_Close(oCon, nRetErr, qRetErr) Then Exit Function
        Catch ex As Exception
            nRetErr = Err.Number : qRetErr = Err.Description
            ' An exception here skips bMdb_Close, so the connection is closed in this branch.
            If oCon IsNot Nothing Then oCon.Close()
            Exit Function
        End Try
        bMdb_ZipAdr = True
    End Function

End Module
