Imports CustomerFiles
Imports Ui = CustomerFiles.Tests.Ui

Public Class G6Tests
    Private Shared Sub Type(o As FarPoint.Win.Spread.FpSpread, nCol As Integer, nRow As Integer, q As String)
        o.ActiveSheet.SetActiveCell(nRow - 1, nCol - 1)
        o.EditMode = True
        o.EditingControl.Text = q
        o.StopCellEditing()
    End Sub

    ''' <summary>Starts sky, runs the steps (first-step form included), then closes the main window.</summary>
    Private Shared Sub StartSky(ParamArray steps() As Ui.Stp)
        Ui.Run(Sub()
                   FormLauncher.MainWindow = New MainForm
                   FormLauncher.ToolboxWindow = New PersonInfoForm
                   FormLauncher.HelpWindow = New DataEntryForm
                   FormLauncher.AboutWindow = New ItemLookupForm
               End Sub)
        Dim oAll As New List(Of Ui.Stp)(steps)
        oAll.Add(Ui.On(Of MainForm)(Sub(f) f.Close()))
        Ui.Drive(Sub()
                     AppModule.Account.Kind = "sky"
                     AppSettings.MainSky()
                 End Sub, oAll.ToArray())
    End Sub

    ' Job 6: the free sky start downloads the templates from the FTP stand-in and reaches the list;
    ' a record saved there is there again at the next start.
    <Fact>
    Public Sub SkyFreeStartKeepsASavedRecord()
        TestProgram.Fresh()
        Dim oMsg As New List(Of String)
        StartSky(Ui.On(Of FirstStepSummaryForm)(Sub(f) f.BtnHyp1.PerformClick()),
                 Ui.On(Of MainForm)(Sub(f) f.AabARibbonButton.PerformClick()),
                 Ui.On(Of MainForm)(Sub(f)
                                        Type(FormLauncher.ToolboxWindow.MainSpread, 2, 1, "空 太郎")
                                        f.SaveButton.PerformClick()
                                    End Sub))
        Assert.True(File.Exists(Path.Combine(TestProgram.Folder, "skl", "kob6x000.mdb")))
        Dim qTxt As String = ""
        StartSky(Ui.On(Of FirstStepSummaryForm)(Sub(f) f.BtnHyp1.PerformClick()),
                 Ui.On(Of MainForm)(Sub(f) qTxt = SpreadHelper.qXss_GetTxt(FormLauncher.AboutWindow.ResultSpread, 2, 1)))
        Assert.Equal("空 太郎", qTxt)
    End Sub
End Class
