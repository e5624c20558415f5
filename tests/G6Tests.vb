Imports CustomerFiles
Imports Ui = CustomerFiles.Tests.Ui

Public Class G6Tests
    ' Job 6: the free sky start downloads the templates from the FTP stand-in and reaches the list;
    ' a record saved there is there again at the next start.
    <Fact>
    Public Sub SkyFreeStartKeepsASavedRecord()
        TestProgram.Fresh()
        Dim oMsg As New List(Of String)
        TestProgram.StartSky(Ui.On(Of FirstStepSummaryForm)(Sub(f) f.BtnHyp1.PerformClick()),
                 Ui.On(Of MainForm)(Sub(f) f.AabARibbonButton.PerformClick()),
                 Ui.On(Of MainForm)(Sub(f)
                                        Type(FormLauncher.EntryWindow.MainSpread, 2, 1, "空 太郎")
                                        f.SaveButton.PerformClick()
                                    End Sub))
        Assert.True(File.Exists(Path.Combine(TestProgram.Folder, "skl", "kob6x000.mdb")))
        Dim qTxt As String = ""
        TestProgram.StartSky(Ui.On(Of FirstStepSummaryForm)(Sub(f) f.BtnHyp1.PerformClick()),
                 Ui.On(Of MainForm)(Sub(f) qTxt = SpreadHelper.qXss_GetTxt(FormLauncher.ListWindow.ResultSpread, 2, 1)))
        Assert.Equal("空 太郎", qTxt)
    End Sub

    ' Job 75: initial settings are saved to the settings file and read back from it; the
    ' mail tab stays locked in the free edition, and closing with changes asks to save.
    <Fact>
    Public Sub InitialSettingsAreSavedAndMailTabIsLocked()
        TestProgram.Fresh()
        Dim oMsg As New List(Of String)
        Dim nTab As Integer = -1
        TestProgram.StartEvr(True,
            Ui.On(Of MainForm)(Sub(f) f.SetupInitializeButton.PerformClick()),
            Ui.On(Of SettingsForm)(Sub(f)
                                       f.TabIni1.SelectedIndex = 1
                                       nTab = f.TabIni1.SelectedIndex
                                       Type(f.StandardSheet, 1, 22, "株式会社テスト")
                                       f.BtnSve1.PerformClick()
                                   End Sub),
            Ui.Answer(1, oMsg),
            Ui.On(Of SettingsForm)(Sub(f)
                                       Type(f.StandardSheet, 1, 23, "未保存")
                                       f.BtnClo1.PerformClick()
                                   End Sub),
            Ui.Answer(2, oMsg))
        Assert.Equal(0, nTab)
        Assert.Equal("保存しました。", oMsg(0))
        Assert.Contains("保存", oMsg(1))
        AccessRowExporter.Ini.CopyTitle1 = ""
        Assert.True(AccessRowExporter.LoadData("ini"))
        Assert.Equal("株式会社テスト", AccessRowExporter.Ini.CopyTitle1)
        Assert.NotEqual("未保存", AccessRowExporter.Ini.CopyTitle2)
    End Sub

    ' Job 77: an item name changed in the item settings is saved and read back from the settings file.
    <Fact>
    Public Sub ItemSettingsSaveAnItemName()
        TestProgram.Fresh()
        Dim oMsg As New List(Of String)
        TestProgram.StartEvr(True,
            Ui.On(Of MainForm)(Sub(f) f.SetupHeaderButton.PerformClick()),
            Ui.On(Of ItemSettingsForm)(Sub(f)
                                           Type(f.FirstSpread, 4, 2, "携帯番号")
                                           f.BtnSve1.PerformClick()
                                       End Sub),
            Ui.Answer(1, oMsg),
            Ui.On(Of ItemSettingsForm)(Sub(f) f.BtnClo1.PerformClick()))
        Assert.Equal("保存しました。", oMsg(0))
        AccessRowExporter.Headers(1).qClpStrNme = ""
        Assert.True(AccessRowExporter.LoadData("hed"))
        Assert.Contains("携帯番号", AccessRowExporter.Headers(1).qClpStrNme)
    End Sub

    ' Jobs 78, 82: the phone number normalisation belongs to the pro edition and the group information
    ' to the paid evr administrator; in the free edition both ribbon buttons stay disabled.
    <Fact>
    Public Sub FreeEditionLocksPhoneNumbersAndGroupInformation()
        TestProgram.Fresh()
        Dim bTln As Boolean = True, bGrj As Boolean = True
        TestProgram.StartEvr(True, Ui.On(Of MainForm)(Sub(f)
                                                          bTln = f.TlnSRibbonButton.Enabled
                                                          bGrj = f.GroupDataButton.Enabled
                                                      End Sub))
        Assert.False(bTln)
        Assert.False(bGrj)
    End Sub

    ' Job 79: the local clear empties tmp\ once confirmed, and leaves it as it is when refused.
    <Fact>
    Public Sub LocalClearEmptiesTmpOnlyWhenConfirmed()
        TestProgram.Fresh()
        Dim qFil As String = Path.Combine(TestProgram.Folder, "tmp", "left.txt")
        Dim bNo As Boolean = False
        Dim oMsg As New List(Of String)
        TestProgram.StartEvr(True,
            Ui.On(Of MainForm)(Sub(f)
                                   File.WriteAllText(qFil, "x")
                                   f.SetupLocalizeButton.PerformClick()
                               End Sub),
            Ui.Answer(2),
            Ui.On(Of MainForm)(Sub(f)
                                   bNo = File.Exists(qFil)
                                   f.SetupLocalizeButton.PerformClick()
                               End Sub),
            Ui.Answer(1), Ui.Answer(1, oMsg))
        Assert.True(bNo)
        Assert.False(File.Exists(qFil))
        Assert.True(Directory.Exists(Path.GetDirectoryName(qFil)))
        Assert.Equal("ローカルの暫定データを クリアしました。", oMsg(0))
    End Sub

    ' Job 81: opening the data folder hands it to the desktop's opener and ends the program.
    <Fact>
    Public Sub OpenDataFolderHandsItOnAndExits()
        TestProgram.Fresh()
        Dim qLog As String = Environment.GetEnvironmentVariable("XDG_OPEN_LOG")
        If File.Exists(qLog) Then File.Delete(qLog)
        Ui.Drive(Sub()
                     AppModule.Account.Kind = "evr"
                     AppSettings.MainEvr()
                 End Sub,
                 Ui.On(Of FirstStepEditForm)(Sub(f) f.BtnHyp1.PerformClick()), Ui.Answer(1),
                 Ui.On(Of MainForm)(Sub(f) f.FolderDeleteButton.PerformClick()), Ui.Answer(1))
        Assert.Equal(AppModule.Account.EvrFolder.TrimEnd("\"c, "/"c), TestProgram.Opened(vbLf).Trim().TrimEnd("\"c, "/"c))
    End Sub

    ' Job 6 (jobs 90, 92, 93 stand behind it): a product-number login needs the paid account; an
    ' empty number is asked for, an unknown one is refused, and the program ends at the first-step form.
    <Fact>
    Public Sub SkyProductNumberLoginIsRefused()
        TestProgram.Fresh()
        Dim oMsg As New List(Of String)
        Ui.Drive(Sub()
                     AppModule.Account.Kind = "sky"
                     AppSettings.MainSky()
                 End Sub,
                 Ui.On(Of FirstStepSummaryForm)(Sub(f) f.BtnCnn1.PerformClick()), Ui.Answer(1, oMsg),
                 Ui.On(Of FirstStepSummaryForm)(Sub(f)
                                                    f.TxtApn1.Text = "KOB6TEST01"
                                                    f.BtnCnn1.PerformClick()
                                                End Sub), Ui.Answer(1, oMsg),
                 Ui.On(Of FirstStepSummaryForm)(Sub(f) f.BtnEnd1.PerformClick()))
        Assert.Equal("製品番号を入力してください。", oMsg(0))
        Assert.StartsWith("スカイに接続できません。", oMsg(1))
        Assert.Equal("end", AppSettings.FlowState)
    End Sub

    ' Job 91: the speed test from the start window reports the download and upload times of the test
    ' file against the FTP server.
    <Fact>
    Public Sub SpeedTestReportsTimes()
        TestProgram.Fresh()
        Dim qDwl As String = "", qUpl As String = ""
        AppModule.Account.Kind = ""
        Ui.Drive(Sub() FormLauncher.ShowFormByKey("fst0"),
                 Ui.On(Of StartupSelectionForm)(Sub(f) f.BtnSpd1.PerformClick()),
                 Ui.On(Of SpeedForm)(Sub(f)
                                         f.BtnSml1.PerformClick()
                                         qDwl = f.LblDwl1.Text : qUpl = f.LblUpl1.Text
                                         f.BtnEnd1.PerformClick()
                                     End Sub),
                 Ui.On(Of StartupSelectionForm)(Sub(f) f.BtnEnd1.PerformClick()))
        Dim qTmp = Path.Combine(Environment.GetEnvironmentVariable("CUSTOMERFILES_SERVERS"), "public_html", "kob6", "spd", "tmp", AppSettings.FileSpeedSmall)
        Assert.True(File.Exists(qTmp))
        File.Delete(qTmp)
        Assert.Matches("^ダウンロード： [0-9.]+ 秒", qDwl)
        Assert.Matches("^アップロード： [0-9.]+ 秒", qUpl)
    End Sub

    ' Job 6, sky exit: the local copies are deleted, but the settings database kob6x000.mdb stays.
    <Fact>
    Public Sub SkyExitDeletesGroupFilesButKeepsTheSettingsFile()
        TestProgram.Fresh()
        Dim qSkl As String = Path.Combine(TestProgram.Folder, "skl")
        Directory.CreateDirectory(qSkl)
        For Each q In {"kob6x000.mdb", "kob6x001.mdb", "kob6x.grp"}
            File.WriteAllText(Path.Combine(qSkl, q), "x")
        Next
        AppModule.Account.SkeletonFolder = TestProgram.Folder & "skl\"
        Assert.True(AppModule.bZzc_EndFilDel())
        Assert.Equal({"kob6x000.mdb"}, Directory.GetFiles(qSkl).Select(Function(q) Path.GetFileName(q)).ToArray())
    End Sub
End Class
