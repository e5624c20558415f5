Imports CustomerFiles
Imports Ui = CustomerFiles.Tests.Ui

Public Class G11Tests
    ''' <summary>Starts sky with the free hyper edition (its "new file" message answered), runs the steps, then closes the main window.</summary>
    Private Shared Sub StartSkyFree(ParamArray steps() As Ui.Stp)
        Dim oAll As New List(Of Ui.Stp) From {Ui.On(Of FirstStepSummaryForm)(Sub(f) f.BtnHyp1.PerformClick())}
        If Not File.Exists(Path.Combine(TestProgram.Folder, "skl", "kob6x001.mdb")) Then oAll.Add(Ui.Answer(1))
        oAll.AddRange(steps)
        TestProgram.StartSky(oAll.ToArray())
    End Sub

    ' Job 19 in sky's free edition (one group, SkyKind 0): the ribbon's and the list's group buttons
    ' are off and F2 is ignored, so no picker opens, nothing goes to the server and group 1 stays.
    <Fact>
    Public Sub SkyGroupChangeIsRefusedInTheFreeEdition()
        TestProgram.Fresh()
        Dim bOn As Boolean = True, nRows As Integer = 0
        StartSkyFree(Ui.On(Of MainForm)(Sub(f)
                                            bOn = f.GroupButton.Enabled OrElse FormLauncher.ListWindow.BtnGrp1.Enabled
                                            f.GroupButton.PerformClick()
                                            f.GetType().GetMethod("OnKeyUp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {New Windows.Forms.KeyEventArgs(Windows.Forms.Keys.F2)})
                                        End Sub),
                     Ui.On(Of MainForm)(Sub(f) nRows = FormLauncher.ListWindow.ResultSpread.ActiveSheet.RowCount))
        Assert.False(bOn)
        Assert.Equal(1, nRows)
        Assert.Equal(1, AppModule.Account.nGrpNow)
    End Sub

    ' Jobs 20, 21 in sky's free edition: with one group a copy and a move stay in the current group's
    ' local file (skl\), which the next start shows again; the free edition uploads nothing.
    <Fact>
    Public Sub SkyFreeCopyAndMoveStayInTheLocalGroupFile()
        TestProgram.Fresh()
        Dim oMsg As New List(Of String)
        Dim qDat As String = Path.Combine(Environment.GetEnvironmentVariable("CUSTOMERFILES_SERVERS"), "public_html", "kob6", "dat")
        Dim nDat As Integer = Directory.GetFiles(qDat, "*", SearchOption.AllDirectories).Length
        StartSkyFree(Ui.On(Of MainForm)(Sub(f) f.AabARibbonButton.PerformClick()),
                     Ui.On(Of MainForm)(Sub(f)
                                            Dim o = FormLauncher.EntryWindow.MainSpread
                                            o.ActiveSheet.SetActiveCell(0, 1)
                                            o.EditMode = True
                                            o.EditingControl.Text = "空 花子"
                                            o.StopCellEditing()
                                            f.SaveButton.PerformClick()
                                            f.SelectAllButton.PerformClick()
                                        End Sub),
                     Ui.On(Of MainForm)(Sub(f) f.FileCopyButton.PerformClick()), Ui.Answer(1, oMsg), Ui.Answer(1, oMsg),
                     Ui.On(Of MainForm)(Sub(f) f.FileMoveButton.PerformClick()), Ui.Answer(1, oMsg), Ui.Answer(1, oMsg))
        Dim oNames As New List(Of String)
        StartSkyFree(Ui.On(Of MainForm)(Sub(f)
                                            Dim o = FormLauncher.ListWindow.ResultSpread
                                            For n = 1 To o.ActiveSheet.RowCount
                                                oNames.Add(SpreadHelper.qXss_GetTxt(o, 2, n))
                                            Next
                                        End Sub))
        Assert.Equal({"現在の顧客ファイル（1行目）をコピーします。", "顧客ファイルを コピーしました。",
                      "現在の顧客ファイル（2行目）を移動します。", "顧客ファイルを 移動しました。"},
                     oMsg.Select(Function(q) q.Split(ChrW(13))(0)).ToArray())
        Assert.Equal({"空 花子", "空 花子"}, oNames.ToArray())
        Assert.Equal(nDat, Directory.GetFiles(qDat, "*", SearchOption.AllDirectories).Length)
    End Sub

    ' Jobs 19-21 offline: offline use (SkyKind -1) would keep the last edition without the trial's
    ' limits, so after a free session its button stays off and the start form can only be left.
    <Fact>
    Public Sub SkyOfflineStartIsOffAfterAFreeSession()
        TestProgram.Fresh()
        StartSkyFree()
        TestProgram.NewWindows()
        Dim bOn As Boolean = True
        Ui.Drive(Sub()
                     AppModule.Account.Kind = "sky"
                     AppSettings.MainSky()
                 End Sub,
                 Ui.On(Of FirstStepSummaryForm)(Sub(f)
                                                    bOn = f.BtnOff1.Enabled
                                                    f.BtnOff1.PerformClick()
                                                    f.BtnEnd1.PerformClick()
                                                End Sub))
        Assert.False(bOn)
        Assert.Equal("end", AppSettings.FlowState)
        Assert.Equal(0, AppModule.Account.SkyKind)
    End Sub
End Class
