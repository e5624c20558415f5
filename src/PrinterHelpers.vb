'===============================================================================
' PrinterHelpers : 動作環境チェック・既定プリンター切り換え
' There is no Windows version or WMI here: the version check answers that this system is
' supported, and the default printer is left as it is.
'===============================================================================
Public Module PrinterHelpers

    ' Windows バージョン・ビルド範囲チェック（False で起動中止）
    Public Function bSrt_WinVer(ByVal jVerLow As Decimal, ByVal jVerHigh As Decimal, ByVal nBuildLow As Integer, ByVal nBuildHigh As Integer, _
                                ByVal qAppName As String, ByVal qOsText As String, ByVal bMsg As Boolean, ByVal qUrl As String) As Boolean
        Return True
    End Function

    ' 対象プリンタでない場合切り換える（False で印刷中止）: no WMI, the default printer stays and the job goes on.
    Public Function bSrt_PrtChgWMI() As Boolean
        Return True
    End Function

    ' 既定プリンターを名前で戻す: nothing was switched, so nothing is restored.
    Public Function bSrt_PrtSetWMI(ByVal qPrinterName As String) As Boolean
        Return True
    End Function

End Module
