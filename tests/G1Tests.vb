Imports CustomerFiles
Imports Ui = CustomerFiles.Tests.Ui

' Start-up, exit, help, version and product-number jobs (jobs 2-4, 7-10, 80, 85-89).
Public Class G1Tests
    ''' <summary>
    ''' q starts empty and is handed to AppHelpers.b_Reg with the key under "kob6" and "app". Tests
    ''' compare the returned settings as strings, such as "False" for pas.
    ''' </summary>
    Private Shared Function Reg(qKey As String) As String
        Dim q As String = ""
        AppHelpers.b_Reg(1, "kob6", "app", qKey, q, 0, "")
        Return q
    End Function

    ' Jobs 2, 3: the end button leaves no product chosen; evr with "always use this" is chosen and kept.
    <Fact>
    Public Sub StartupWindowEndsOrChoosesEvr()
        TestProgram.Fresh()
        ' Kind is cleared first, so the end button's result shows: it must stay empty.
        AppModule.Account.Kind = ""
        Ui.Drive(Sub() FormLauncher.ShowFormByKey("fst0"), Ui.On(Of StartupSelectionForm)(Sub(f) f.BtnEnd1.PerformClick()))
        Assert.Equal("", AppModule.Account.Kind)
        Ui.Drive(Sub() FormLauncher.ShowFormByKey("fst0"), Ui.On(Of StartupSelectionForm)(
                 Sub(f)
                     ' With the remember box checked, choosing evr must both set Kind and set
                     ' HasPassword.
                     f.RememberChoiceCheck.Checked = True
                     f.BtnEvr1.PerformClick()
                 End Sub))
        Assert.Equal("evr", AppModule.Account.Kind)
        Assert.True(AppModule.Account.HasPassword)
    End Sub

    ' Jobs 10, 80: exit stores the choice; 「初期選択」復活 clears it, and a second time says it is not needed.
    <Fact>
    Public Sub RestoreStartupWindowThenExitSavesSettings()
        TestProgram.Fresh()
        ' HasPassword starts true, so the stored pas value of "False" after exit shows that the
        ' restore cleared the stored choice.
        AppModule.Account.HasPassword = True
        Dim oMsg As New List(Of String)
        ' Three answers are recorded: the first press's question, its restore notice, and the
        ' second press's not-needed notice.
        TestProgram.StartEvr(True, Ui.On(Of MainForm)(Sub(f) f.FirstRibbonButton.PerformClick()), Ui.Answer(1, oMsg), Ui.Answer(1, oMsg),
                             Ui.On(Of MainForm)(Sub(f) f.FirstRibbonButton.PerformClick()), Ui.Answer(1, oMsg))
        Assert.Contains("復活させました", oMsg(1))
        Assert.Contains("復活処理は不要です", oMsg(2))
        Assert.Equal("False", Reg("pas"))
        ' The stored folder is the test folder plus a Windows-style dat\, the form the program
        ' writes paths in.
        Assert.Equal(TestProgram.Folder & "dat\", Reg("fol"))
        Assert.True(File.Exists(TestProgram.Dat("kob6x.grp")))
    End Sub

    ' Job 10: closing with an edited record asks to save; cancel keeps the window open, yes closes it.
    <Fact>
    Public Sub ExitAsksToSaveTheEditedRecord()
        TestProgram.Fresh()
        Dim oMsg As New List(Of String)
        Ui.Drive(Sub() AppSettings.MainEvr(), Ui.On(Of FirstStepEditForm)(Sub(f) f.BtnHyp1.PerformClick()), Ui.Answer(1), Ui.On(Of MainForm)(
                 Sub(f)
                     Dim x = FormLauncher.EntryWindow.MainSpread
                     ' The cell to the right of the label in row 7 is edited. The column is found
                     ' by the label's text rather than a fixed index.
                     x.ActiveSheet.SetActiveCell(7, Enumerable.Range(0, x.ActiveSheet.ColumnCount).First(Function(c) x.ActiveSheet.GetText(7, c) = "名前1") + 1)
                     x.EditMode = True
                     x.EditingControl.Text = "山田"
                     ' Leaving edit mode commits the text. The record is then edited, so closing
                     ' must ask whether to save.
                     x.EditMode = False
                     ' The first close is answered 0, which keeps the window open. A second close
                     ' is then needed, and its answer ends the session.
                     f.Close()
                 End Sub), Ui.Answer(0, oMsg), Ui.On(Of MainForm)(Sub(f) f.Close()), Ui.Answer(2, oMsg))
        ' Exactly two questions means the cancelled close did not close the window without asking
        ' again.
        Assert.Equal(2, oMsg.Count)
        Assert.Contains("保存しますか", oMsg(0))
    End Sub

    ' Job 7: a one-user (free) edition keeps its data in the default folder, whatever folder was set before.
    <Fact>
    Public Sub DataFolderWithoutDatabaseFallsBackToDefault()
        TestProgram.Fresh()
        ' The trailing separator makes the string end like a folder setting. The folder stays
        ' empty, so it holds no database.
        Dim qEmpty = Path.Combine(Path.GetTempPath(), "g1empty") & "/"
        Directory.CreateDirectory(qEmpty)
        AppModule.Account.EvrFolder = qEmpty
        TestProgram.StartEvr(True)
        ' After start the folder is the default dat\, and the asserts below require that nothing
        ' was written to the empty folder.
        Assert.Equal(TestProgram.Folder & "dat\", AppModule.Account.EvrFolder)
        Assert.Empty(Directory.GetFiles(qEmpty))
    End Sub

    ' Jobs 85, 87: help opens the window's topic through Mono's help viewer; a site opens after yes, not after no.
    <Fact>
    Public Sub HelpAndSitesOpenThroughTheDesktop()
        TestProgram.Fresh()
        ' Mono's help viewer is set to xdg-open, so help is opened through the desktop in the same
        ' way as the sites.
        Environment.SetEnvironmentVariable("MONO_HELP_VIEWER", "xdg-open")
        Dim oMsg As New List(Of String)
        TestProgram.StartEvr(True, Ui.On(Of MainForm)(Sub(f) f.HelpButton.PerformClick()),
                             Ui.On(Of MainForm)(Sub(f) f.HelpWebsiteButton.PerformClick()), Ui.Answer(1),
                             Ui.On(Of MainForm)(Sub(f) f.HelpQueryButton.PerformClick()), Ui.Answer(2))
        ' The topic is given as the chm file, then "::/", then the window's page.
        Assert.Contains("kob6.chm::/kob6aas.html", TestProgram.Opened("kob6aas"))
        Assert.Contains("https://www.vendor.example/" & vbLf, TestProgram.Opened("https://www.vendor.example/" & vbLf))
        ' The site offered after answer 2 must not have been opened.
        Assert.DoesNotContain("SslUsr.html", TestProgram.Opened("SslUsr.html"))
    End Sub

    ' Jobs 86, 88: the shortcut guide and the version window show their tables.
    <Fact>
    Public Sub ShortcutGuideAndVersionShowTheirTables()
        TestProgram.Fresh()
        Dim nKeys As Integer = 0
        Dim qGroups As String = ""
        TestProgram.StartEvr(True, Ui.On(Of MainForm)(Sub(f) f.HelpShortcutButton.PerformClick()),
                             Ui.On(Of ShortcutGuideForm)(Sub(f)
                                                             nKeys = f.ShortcutSpread.ActiveSheet.RowCount
                                                             f.BtnClo1.PerformClick()
                                                         End Sub),
                             Ui.On(Of MainForm)(Sub(f) f.HelpVersionButton.PerformClick()),
                             Ui.On(Of AboutForm)(Sub(f)
                                                     qGroups = f.LimitsSpread.ActiveSheet.GetText(0, 0)
                                                     f.BtnClo1.PerformClick()
                                                 End Sub))
        ' More than five rows is required, not a fixed count, so new shortcuts do not break the
        ' test.
        Assert.True(nKeys > 5)
        ' The limits table's first cell, with its thousands separators removed, must equal
        ' GroupLimit.
        Assert.Equal(AppModule.o1Max.GroupLimit.ToString(), qGroups.Replace(",", ""))
    End Sub

    ' Job 89: a made-up licence key and service code are refused.
    <Fact>
    Public Sub ProductNumberRefusesMadeUpKeys()
        Dim oMsg As New List(Of String)
        Ui.Drive(Sub() FormLauncher.ShowFormByKey("apn1"),
                 Ui.On(Of AppendForm)(Sub(f)
                                          f.TxtKey1.Text = "ABCD-1234-EFGH"
                                          f.BtnReg1.PerformClick()
                                      End Sub), Ui.Answer(1, oMsg),
                 Ui.On(Of AppendForm)(Sub(f)
                                          f.TxtCod1.Text = "XYZ-999"
                                          f.BtnPay1.PerformClick()
                                      End Sub), Ui.Answer(1, oMsg),
                 Ui.On(Of AppendForm)(Sub(f) f.BtnEnd1.PerformClick()))
        Assert.Contains("ライセンスキーが正しくありません", oMsg(0))
        Assert.Contains("サービスコードが正しくありません", oMsg(1))
    End Sub

    ' Jobs 4, 8: the forced update says it is newest, then runs a newer updater; a second start fetches the newer postal dictionary.
    <Fact>
    Public Sub UpdateCheckAndPostalDictionaryAtStart()
        TestProgram.Fresh()
        Dim oMsg As New List(Of String)
        ' The upx folder is created during the test and removed in Finally, so a failure here
        ' cannot leave an update in place for later tests.
        Dim qUpx = Path.Combine(Environment.GetEnvironmentVariable("CUSTOMERFILES_SERVERS"), "public_html", "upx")
        Try
            Ui.Drive(Sub() FormLauncher.ShowFormByKey("fst0"), Ui.On(Of StartupSelectionForm)(Sub(f) f.BtnUpd1.PerformClick()),
                     Ui.Answer(1, oMsg), Ui.On(Of StartupSelectionForm)(
                     Sub(f)
                         Directory.CreateDirectory(Path.Combine(qUpx, "kob6"))
                         File.WriteAllText(Path.Combine(qUpx, "kob6", "kob6.upx"), "6.0.1.99" & vbLf & "kob6upd.exe" & vbLf)
                         File.WriteAllText(Path.Combine(qUpx, "kob6", "kob6upd.exe"), "updater")
                         f.BtnUpd1.PerformClick()
                     End Sub), Ui.Answer(1, oMsg))
        Finally
            If Directory.Exists(qUpx) Then Directory.Delete(qUpx, True)
        End Try
        Assert.Contains("最新版です", oMsg(0))
        Assert.Contains("6.0.1.99", oMsg(1))
        ' Running the updater sets FlowState to "end". It is reset to "" so the starts below run.
        Assert.Equal("end", AppSettings.FlowState)
        Assert.Contains("upx/kob6upd.exe", TestProgram.Opened("upx/kob6upd.exe"))
        AppSettings.FlowState = ""
        Dim qUpy = Path.Combine(Environment.GetEnvironmentVariable("CUSTOMERFILES_SERVERS"), "public_html", "upy")
        Dim qMde = Path.Combine(TestProgram.Folder, "zip99.mde")
        ' Deleting zip99.mde first means its existence at the end proves that the start downloaded
        ' it.
        File.Delete(qMde)
        Directory.CreateDirectory(qUpy)
        ' zip.upy names the dictionary file to fetch, and the file beside it is what gets fetched.
        File.WriteAllText(Path.Combine(qUpy, "zip.upy"), "zip99.mde" & vbLf)
        File.WriteAllText(Path.Combine(qUpy, "zip99.mde"), "dictionary")
        Try
            TestProgram.StartEvr(True)
            ' A second start of the program: new windows, the same folder and registry.
            TestProgram.NewWindows()
            ' This second start passes False and answers the first-step form. Its recorded
            ' message, oMsg(2), must report the dictionary update.
            TestProgram.StartEvr(False, Ui.On(Of FirstStepEditForm)(Sub(f) f.BtnHyp1.PerformClick()), Ui.Answer(1, oMsg))
        Finally
            Directory.Delete(qUpy, True)
        End Try
        Assert.Contains("郵便番号辞書ファイルを更新しました", oMsg(2))
        Assert.True(File.Exists(qMde))
        File.Delete(qMde)
    End Sub
End Class
