Imports CustomerFiles
Imports Ui = CustomerFiles.Tests.Ui

Public Class StartupTests
    ' Jobs 1, 5: a first evr start with the free edition copies the templates and makes one record.
    <Fact>
    Public Sub EvrFreeStartReachesTheListWithOneRecord()
        TestProgram.Fresh()
        Dim nRows As Integer = -1
        TestProgram.StartEvr(True, Ui.On(Of MainForm)(Sub(f) nRows = FormLauncher.ListWindow.ResultSpread.ActiveSheet.RowCount))
        Assert.Equal(1, nRows)
        Assert.True(File.Exists(TestProgram.Dat("kob6x001.mdb")))
    End Sub
End Class
