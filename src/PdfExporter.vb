'===============================================================================
' PdfExporter : 印刷ドキュメントのＰＤＦ出力
'===============================================================================
Public Module PdfExporter

    ' 生成済みドキュメントを qPath へＰＤＦ出力する。bShowOptions（詳細設定ダイアログを表示する）で
    ' 出力ページ範囲を尋ねる。空欄は全ページ。
    Public Function bXpv_Pdf1(ByRef oXpd As C1.C1Preview.C1PrintDocument, ByVal bShowOptions As Boolean, ByVal qPath As String, _
                              ByRef nRetErr As Integer, ByRef qRetErr As String) As Boolean
        Dim nFrom As Integer = 1
        ' With no range entered, the whole document is exported, from page 1 to Pages.Count.
        Dim nTo As Integer = oXpd.Pages.Count
        Dim qRng As String
        Try
            If bShowOptions Then
                qRng = InputBox("出力するページ範囲（例 1-" & nTo & "、空欄は全ページ）", "■ PDF出力 ■", "1-" & nTo).Trim
                If qRng <> "" Then
                    ' "3-5" gives pages 3 to 5. A single "4" gives 4 to 4, because the first and
                    ' last parts are the same string. Non-numeric text makes CInt throw, and the
                    ' Catch turns that into a False return.
                    Dim qPart() As String = qRng.Split("-"c)
                    nFrom = CInt(qPart(0))
                    nTo = CInt(qPart(qPart.Length - 1))
                End If
            End If
            oXpd.ExportToPdf(qPath, nFrom, nTo)
            Return True
        Catch oExc As Exception
            ' On any failure the error number and message go back through the ByRef arguments.
            nRetErr = Err.Number
            qRetErr = oExc.Message
            Return False
        End Try
    End Function

End Module
