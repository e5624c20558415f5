Option Strict On
Option Explicit On

''' <summary>
''' AppSettings モジュール
''' </summary>
''' <remarks></remarks>
Module AppSettings

#Region "アプリケーション メイン処理"

    '■アプリケーション固有定数
    Public Const z1AppId As String = "kob6"                 'アプリケーションID
    Public Const z1AppNme As String = "『顧客番 6.0』"           'アプリケーション名
    Public Const z1AppHed As String = "726"                 'データベースファイル頭文字
    Public Const z1AppTtlCmn As String = "使用目的で選べる、顧客管理アプリ"
    Public Const z1AppTtlEvr As String = "自由自在！顧客管理アプリ"
    Public Const z1AppTtlSky As String = "クラウド共有！顧客管理アプリ"
    Public Const z1AppVer As String = "6.0.1.02.a"                 'バージョン
    Public Const z1AppCpy As String = "Copyright(C) 1998-2021 Example Vendor Co."          '著作権

    'データグリッドビュー用
    Public Const z1ColAabNme1 As Integer = 1                             '列順序（名簿）
    Public Const z1ColAabDat1 As Integer = 2
    Public Const z1ColAabHed1 As Integer = 3
    Public Const z1ColAabMasCll As Integer = 4
    Public Const z1ColAabMasReg As Integer = 5
    Public Const z1ColAabMasEdt As Integer = 6
    Public Const z1ColAabNme2 As Integer = 7
    Public Const z1ColAabDat2 As Integer = 8
    Public Const z1ColAabHed2 As Integer = 9

    Public Const z1ColAahChk As Integer = 1                             '列順序（追加項目）
    Public Const z1ColAahDte As Integer = 2
    Public Const z1ColAahStr1 As Integer = 3
    Public Const z1ColAahStr2 As Integer = 4
    Public Const z1ColAahStr3 As Integer = 5
    Public Const z1ColAahStr4 As Integer = 6
    Public Const z1ColAahNum As Integer = 7
    Public Const z1ColAahSum As Integer = 8
    Public Const z1ColAasSch As Integer = 1                             '列順序（データ）
    Public Const z1ColAasStr01 As Integer = 2
    Public Const z1ColAasStr02 As Integer = 3
    Public Const z1ColAasStr03 As Integer = 4
    Public Const z1ColAasStr04 As Integer = 5
    Public Const z1ColAasStr05 As Integer = 6
    Public Const z1ColAasStr06 As Integer = 7
    Public Const z1ColAasStr07 As Integer = 8
    Public Const z1ColAasStr08 As Integer = 9
    Public Const z1ColAasStr09 As Integer = 10
    Public Const z1ColAasStr10 As Integer = 11
    Public Const z1ColAasStr11 As Integer = 12
    Public Const z1ColAasStr12 As Integer = 13
    Public Const z1ColAasStr13 As Integer = 14
    Public Const z1ColAasStr14 As Integer = 15
    Public Const z1ColAasStr15 As Integer = 16
    Public Const z1ColAasStr16 As Integer = 17
    Public Const z1ColAasStr17 As Integer = 18
    Public Const z1ColAasStr18 As Integer = 19
    Public Const z1ColAasStr19 As Integer = 20
    Public Const z1ColAasStr20 As Integer = 21
    Public Const z1ColAasStr21 As Integer = 22
    Public Const z1ColAasStr22 As Integer = 23
    Public Const z1ColAasStr23 As Integer = 24
    Public Const z1ColAasStr24 As Integer = 25
    Public Const z1ColAasStr25 As Integer = 26
    Public Const z1ColAasStr26 As Integer = 27
    Public Const z1ColAasStr27 As Integer = 28
    Public Const z1ColAasStr28 As Integer = 29
    Public Const z1ColAasStr29 As Integer = 30
    Public Const z1ColAasStr30 As Integer = 31
    Public Const z1ColAasStr31 As Integer = 32
    Public Const z1ColAasStr32 As Integer = 33
    Public Const z1ColAasStr33 As Integer = 34
    Public Const z1ColAasStr34 As Integer = 35
    Public Const z1ColAasStr35 As Integer = 36
    Public Const z1ColAasStr36 As Integer = 37
    Public Const z1ColAasDte01 As Integer = 38
    Public Const z1ColAasDte02 As Integer = 39
    Public Const z1ColAasDte03 As Integer = 40
    Public Const z1ColAasDte04 As Integer = 41
    Public Const z1ColAasDte05 As Integer = 42
    Public Const z1ColAasDte06 As Integer = 43
    Public Const z1ColAasDte07 As Integer = 44
    Public Const z1ColAasDte08 As Integer = 45
    Public Const z1ColAasDte09 As Integer = 46
    Public Const z1ColAasDte10 As Integer = 47
    Public Const z1ColAasDte11 As Integer = 48
    Public Const z1ColAasDte12 As Integer = 49
    Public Const z1ColAasNum01 As Integer = 50
    Public Const z1ColAasNum02 As Integer = 51
    Public Const z1ColAasNum03 As Integer = 52
    Public Const z1ColAasNum04 As Integer = 53
    Public Const z1ColAasNum05 As Integer = 54
    Public Const z1ColAasNum06 As Integer = 55
    Public Const z1ColAasNum07 As Integer = 56
    Public Const z1ColAasNum08 As Integer = 57
    Public Const z1ColAasNum09 As Integer = 58
    Public Const z1ColAasNum10 As Integer = 59
    Public Const z1ColAasNum11 As Integer = 60
    Public Const z1ColAasNum12 As Integer = 61
    Public Const z1ColAasChk01 As Integer = 62
    Public Const z1ColAasChk02 As Integer = 63
    Public Const z1ColAasChk03 As Integer = 64
    Public Const z1ColAasChk04 As Integer = 65
    Public Const z1ColAasChk05 As Integer = 66
    Public Const z1ColAasChk06 As Integer = 67
    Public Const z1ColAasChk07 As Integer = 68
    Public Const z1ColAasChk08 As Integer = 69
    Public Const z1ColAasChk09 As Integer = 70
    Public Const z1ColAasChk10 As Integer = 71
    Public Const z1ColAasChk11 As Integer = 72
    Public Const z1ColAasChk12 As Integer = 73
    Public Const z1ColAasHstRowS As Integer = 74
    Public Const z1ColAasHstChkS As Integer = 75
    Public Const z1ColAasHstDteLast As Integer = 76
    Public Const z1ColAasHstSum As Integer = 77
    Public Const z1ColAasExt1 As Integer = 78
    Public Const z1ColAasExt2 As Integer = 79
    Public Const z1ColAasExt3 As Integer = 80
    Public Const z1ColAasUpd As Integer = 81
    Public Const z1ColAasExt4 As Integer = 82
    Public Const z1ColAasExt5 As Integer = 83
    Public Const z1ColAasExt6 As Integer = 84
    Public Const z1ColAasIdz As Integer = 85

    Public Const z1ColXpdHed As Integer = 1
    Public Const z1ColXpdStr As Integer = 2
    Public Const z1ColXpdMasCll As Integer = 3
    Public Const z1ColXpdMasReg As Integer = 4
    Public Const z1ColXpdMasEdt As Integer = 5
    Public Const z1ColXpdDte As Integer = 6
    Public Const z1ColXpdNum As Integer = 7
    Public Const z1ColXpdChk As Integer = 8

    Public Const z1RowAabStr1 As Integer = 1
    Public Const z1RowAabStr2 As Integer = 36
    Public Const z1RowAabDte1 As Integer = 1
    Public Const z1RowAabDte2 As Integer = 12
    Public Const z1RowAabNum1 As Integer = 13
    Public Const z1RowAabNum2 As Integer = 24
    Public Const z1RowAabChk1 As Integer = 25
    Public Const z1RowAabChk2 As Integer = 36
    Public Const z1RowAabPicImg As Integer = 1
    Public Const z1RowAabPicSet As Integer = 2
    Public Const z1RowAabPicCls As Integer = 3
    Public Const z1RowAabPicDsp As Integer = 4
    Public Const z1RowAabAge As Integer = 5
    Public Const z1RowAabYearS As Integer = 6
    Public Const z1RowAabZza1 As Integer = 7
    Public Const z1RowAabZaz1 As Integer = 8
    Public Const z1RowAabZza2 As Integer = 9
    Public Const z1RowAabZaz2 As Integer = 10
    Public Const z1RowAabMal As Integer = 11
    Public Const z1RowAabMlx As Integer = 12
    Public Const z1RowAabBrw As Integer = 13
    Public Const z1RowAabUpd As Integer = 14
    Public Const z1RowAabObo As Integer = 15
    Public Const z1RowAabXpd As Integer = 16
    Public Const z1RowAabImg As Integer = 17
    Public Const z1RowAabPdf As Integer = 18
    Public Const z1RowAabMap As Integer = 19
    Public Const z1RowAabBcd As Integer = 20

    Public Const BarcodeSize As Integer = 8                           'バーコード選択数

    'ファイル関連定数
    Public Const DbxExeName As String = "dbx1.exe"
    Public Const ExtLocal As String = ".lcl"                          '設定ファイル拡張子
    Public Const z1ExtPdf As String = ".pdf"
    Public Const z1ExtPng As String = ".png"
    Public Const ExtPattern As String = ".ptn"                        'パターン拡張子
    Public Const ExtTsv As String = ".tsv"
    Public Const z1ExtZip As String = ".mde"
    Public Const FileClass As String = "kob6x.cla"                    'サブクラス名ファイル
    Public Const z1FilClpImg As String = "_i"
    Public Const z1FilClpPdf As String = "_p"
    Public Const FileData As String = "kob6x"                         '顧客データ用頭文字
    Public Const FileExcel As String = "kob6x.exc"                    '複数モード用
    Public Const FileGroup As String = "kob6x.grp"                    'グループ登録順ファイル
    Public Const FileHelp As String = "kob6.chm"                      'ヘルプファイル
    Public Const FileMessage As String = "kob6x.mes"                  'メッセージファイル
    Public Const FileMail As String = "kob6x.mly"
    Public Const FileRibbon As String = "rbn.xml"                     'ribbonファイル
    Public Const FileSearchPattern As String = "kob6sch"              '検索パターンファイル
    Public Const FileSpeedLarge As String = "testL.zip"
    Public Const FileSpeedSmall As String = "testS.zip"
    Public Const z1FilZip As String = "zip"                           'zipファイル頭文字
    Public Const FileInfo As String = "kob6inf.dat"                   'お知らせファイル頭文字
    Public Const FolderBackup As String = "bak\"                      '退避フォルダ
    Public Const FolderData As String = "dat\"                        'エバーフォルダ
    Public Const z1FolImg As String = "img\"
    Public Const z1FolPdf As String = "pdf\"
    Public Const FolderSki As String = "ski\"
    Public Const FolderSkl As String = "skl\"
    Public Const z1FolTmp As String = "tmp\"                          '一時フォルダ
    Public Const FolderTemplate As String = "tpl\"                    '雛形フォルダ

    'システム管理定数
    Public Const z1FrmMinHei As Integer = 800                    'フォーム最低高さ(Kobは大きめ)
    Public Const z1FrmMinWid As Integer = 1000                   'フォーム最低幅(Kobは大きめ)
    Public Const z1HedAllS As Integer = 72                           '項目数（全体）
    Public Const z1HedStrS As Integer = 36                           '項目数（文字）
    Public Const HeaderOtherSize As Integer = 12                     '項目数（他）
    Public Const z1LenLng As Integer = 240
    Public Const z1LenMes As Integer = 10000                         '連続処理メッセージレベル
    Public Const z1LenNor As Integer = 60                            '通常データ文字列サイズ
    Public Const z1LenObo As Integer = 1000                          '備考サイズ
    Public Const MailSize As Long = 20000000
    Public Const ModelMagnification As Double = 0.8                  'モーダルフォーム倍率
    Public Const z1PrfColS As Integer = 14                           'プロファイル登録数
    Public Const z1PrfRowS As Integer = 97
    Public Const PasswordDatabase As String = "YOUR_DATABASE_PASSWORD"
    Public Const SkyDatabaseSize As Integer = 30                     'Skyマスターファイル数
    Public Const z1SpanDayS As Integer = 30                          '日報スパン(当日を含む)
    Public Const z1SrtNew As String = "＜新規作成順＞"
    Public Const SortNoneLabel As String = "＜指定なし＞"
    Public Const z1UltAasFixColS As Integer = 12                     '一覧固定列数上限
    Public Const z1UltJumpAas As Integer = 999                       'ジャンプ行数上限（一覧）
    Public Const z1UltJumpPrv As Integer = 99                        'ジャンプ行数上限（プレビュー）
    Public Const z1UltImg As Integer = 99
    Public Const UltimateMasterSize As Integer = 200000
    Public Const z1UltPdf As Integer = 99
    Public Const UltimatePreset As Integer = 20                      'プロファイル数
    Public Const UltimateSearchPattern As Integer = 99
    Public Const UltimateExpand As Integer = 999                     '拡張項目上限

    'URL
    Public Const z1UrlTop As String = "https://www.vendor.example/"
    Public Const UrlQuestion As String = "https://www.vendor.example/qfrm/SslUsr.html"
    Public Const z1UrlSec As String = "https://www.vendor.example/bas/BasSec.html"
    Public Const z1UrlReg As String = "https://www.vendor.example/qfrm/SslReg.html"
    Public Const z1UrlKob As String = "https://www.vendor.example/kob6/"
    Public Const z1UrlBuy As String = "https://www.vendor.example/kob6/KobBuy.html"
    Public Const z1UrlUpd As String = "https://www.vendor.example/kob6/KobUpd.html"
    Public Const UpxPath As String = "https://www.vendor.example/upx/kob6/"
    Public Const UpxFile As String = "kob6.upx"
    Public Const UpyPath As String = "https://www.vendor.example/upy/"
    Public Const UpyFile As String = "zip.upy"
    Public Const z1UrlSky As String = "https://cloud.vendor.example/kob6/"
    Public Const z1UrlSkyAco As String = "https://cloud.vendor.example/kob6/aco/"

    'Skysystem専用
    Public Const FtpRoot As String = "ftp://ftp.cloud.vendor.example/public_html/kob6/"
    Public Const z1FtpKob6Aco As String = "ftp://ftp.cloud.vendor.example/public_html/kob6/aco/"
    Public Const z1FtpKob6Log As String = "ftp://ftp.cloud.vendor.example/public_html/kob6/log/"
    Public Const z1FtpKob6Spd As String = "ftp://ftp.cloud.vendor.example/public_html/kob6/spd/"
    Public Const z1FtpKob6SpdTmp As String = "ftp://ftp.cloud.vendor.example/public_html/kob6/spd/tmp/"
    Public Const z1FtpKob6Tpl As String = "ftp://ftp.cloud.vendor.example/public_html/kob6/tpl/"
    Public Const z1FtpDatS As Integer = 2
    Public Const FtpTestRoot As String = "ftp://ftp.vendor.example/public_html/TstKob6/"
    Public Const z1FtpKob6Dat01 As String = "ftp://ftp.cloud.vendor.example/public_html/kob6/dat/"
    Public Const z1FtpLgi01 As String = "YOUR_FTP_LOGIN_01"
    Public Const z1FtpPwd01 As String = "YOUR_FTP_PASSWORD_01"
    Public Const z1FtpKob6Dat02 As String = "ftp://ftp.vendor.example/public_html/TstKob6/dat/"
    Public Const z1FtpLgi02 As String = "YOUR_FTP_LOGIN_02"
    Public Const z1FtpPwd02 As String = "YOUR_FTP_PASSWORD_02"
    Public Const SkyManageId As String = "YOUR_SKY_MANAGE_ID"
    Public Const SkyManageIdX As String = "YOUR_SKY_MANAGE_ID_X"
    Public Const SkyManagePassword As String = "YOUR_SKY_MANAGE_PASSWORD"

    'メール送信
    Public Const z1AdrFrom As String = "send@vendor.example"
    Public Const z1NmeFrom As String = "Example Vendor Co."
    Public Const SmtpServer As String = "smtp.vendor.example"
    Public Const SmtpPort As String = "587"
    Public Const CreateUser As String = "send@cloud.vendor.example"
    Public Const CreatePassword1 As String = "YOUR_SMTP_PASSWORD_PART1"
    Public Const CreatePassword2 As String = "YOUR_SMTP_PASSWORD_PART2"
    Public Const CreatePassword As String = "YOUR_SMTP_PASSWORD"

    'テーブル名
    Public Const TableAaa As String = "TblAax"
    Public Const TableHeader As String = "TblHed"
    Public Const TableIni As String = "TblIni"
    Public Const TableMaster As String = "TblMas"
    Public Const TablePreset As String = "TblPrs"

    'クリップボードデータ用
    Public ClipAahDateChanged As String                'クリップボード日付文字列変更

    Public BarcodeNames() As String
    '選択用プロフィール名
    Public PresetNames() As String

    'フォーム表示色用
    Public BackColor As System.Drawing.Color = System.Drawing.Color.FromArgb(208, 224, 192)                         '色　背景
    Public ForeColor As System.Drawing.Color = System.Drawing.Color.Black                         '色　文字
    Public EditColor1 As System.Drawing.Color = System.Drawing.Color.FromArgb(248, 255, 240)                         '色　編集可能項目１
    Public EditColor2 As System.Drawing.Color = System.Drawing.Color.Ivory                         '色　編集可能項目２
    Public SelectColor1 As System.Drawing.Color = System.Drawing.Color.MintCream                         '色　選択１
    Public SelectColor2 As System.Drawing.Color = System.Drawing.Color.WhiteSmoke                         '色　選択２

    '定数　起動次第決定
    Public Changed As Boolean = False
    Public FormMagnification As Double = 0
    Public WinBuildHigh As Integer = 0
    Public WinBuildLow As Integer = 0
    Public KtaCount As Integer = 0
    Public KtaLimit As Decimal
    Public j1WinVerH As Decimal
    Public j1WinVerL As Decimal
    Public AaaKind As String = ""
    Public LocalFile As String = ""
    Public FlowState As String = ""
    Public NewIdCopy As String = ""
    Public q1WinOsx As String = ""

#End Region 'アプリケーション メイン処理

    ''' <summary>
    ''' Entry point for the whole program, and STAThread is required for Windows Forms. The steps
    ''' run in this order: clear the temporary folder, take the single-instance start lock, run the
    ''' b_HddSsd check, read the first registry group, and, if there is no stored password flag, let
    ''' the "fst0" form pick the account kind. After the n_XsvReg check it sends control to MainEvr
    ''' or MainSky according to Account.Kind. Every path then ends in the same shutdown lines below.
    ''' </summary>
    <STAThread()>
    Public Sub Main()
        Application.EnableVisualStyles()
        ' Clears a fixed temporary path before anything else runs, so files left from an earlier
        ' run are gone before the single-instance check.
        AppHelpers.a_DelTmp("C:\ProgramWaTmp\")
        ' OrElse short-circuits, so in development mode b_AppOne("stt") is never called. The
        ' shutdown line below skips b_AppOne("end") under the same b_Dev test, so the two calls
        ' stay paired.
        If AppHelpers.b_Dev() OrElse AppHelpers.b_AppOne("stt", z1AppId, z1AppNme, True) Then
            If AppHelpers.b_HddSsd(z1AppNme) Then
                ' With True, only the password flag, account kind, data folder and stored password
                ' are read. This happens before aZza_Ini, which keeps a non-empty EvrFolder, so a
                ' folder read here survives the reset that follows.
                aZza_RegGet(True)
                AppModule.ResetSearchState()
                ' With no stored password flag, Kind is emptied and "fst0" is shown. The Select
                ' below branches on Kind after that form closes, so if Kind is still empty, or is
                ' neither "evr" nor "sky", neither flow runs and the program goes straight to
                ' shutdown.
                If Not AppModule.Account.HasPassword Then
                    AppModule.Account.Kind = ""
                    FormLauncher.ShowFormByKey("fst0")
                End If
                ' A result of -1 from mode 1 skips both flows. Any other result lets the Kind
                ' dispatch run.
                If AppHelpers.n_XsvReg(1, z1AppId, z1AppNme, AppHelpers.o0Xsv, 0, "") <> -1 Then
                    Select Case AppModule.Account.Kind
                        Case "evr"
                            MainEvr()
                        Case "sky"
                            MainSky()
                    End Select
                End If
            End If
        End If
        ' Releases the start lock taken by the "stt" call above. It is skipped in development
        ' mode, matching the skipped "stt" call.
        If Not AppHelpers.b_Dev() Then AppHelpers.b0Dmy = AppHelpers.b_AppOne("end", z1AppId, z1AppNme, True)
        ' Application.Exit is followed by the End statement, which stops the process at once. Any
        ' cleanup has to happen before this point, because nothing after Main's call site runs.
        Application.Exit()
        End
    End Sub

    ''' <summary>
    ''' Runs startup and shutdown for Kind "evr". First aZza_Pre, aZza_Ini and aZza_RegGet(False)
    ''' rebuild account state, in that order, because aZza_Ini resets every field that
    ''' aZza_RegGet(False) then loads. Then the data folder is checked, settings are loaded and the
    ''' main form is shown. Settings are saved only when the main form ends with a FlowState other
    ''' than "abt" or "end".
    ''' </summary>
    Public Sub MainEvr()
        Dim bUpx As Boolean = False
        Dim qMsg As String = ""

        ' Sets bUpx to True only when an earlier run has left its directory in the registry, so
        ' the update steps are skipped on a first run.
        aZza_Pre(bUpx)
        ' Resets all shared tables and the Account fields to defaults for "evr". It must come
        ' before aZza_RegGet(False), or the stored values would be overwritten.
        aZza_Ini("evr")
        If bUpx Then AppHelpers.b0Dmy = AppHelpers.b_Upx(1, z1AppId, AppHelpers.q_StrLft(z1AppVer, 8, 0), "kob6.exe", z1AppNme, UpxPath, UpxFile, "")
        ' Creates the backup, image and PDF folders under the application path chosen by aZza_Ini.
        ' The temporary folder is removed and recreated instead, so it starts empty each run.
        AppHelpers.b0Dmy = AppHelpers.b_FolMak(AppModule.Account.BackupFolder, 0, "")
        AppHelpers.b0Dmy = AppHelpers.b_FolMak(AppModule.Account.qFolImg, 0, "")
        AppHelpers.b0Dmy = AppHelpers.b_FolMak(AppModule.Account.PdfFolder, 0, "")
        AppHelpers.a_FolDelMak(AppModule.Account.qFolTmp)
        ' Loads the rest of the stored account settings and window placement on top of the
        ' aZza_Ini defaults. This also restores IsProEdition when the stored edition is "pro".
        aZza_RegGet(False)

        ' Do ... Loop While False runs the body once. Each Exit Do inside it acts as an early
        ' break that skips the main form and the save steps, and jumps straight to the Exclude
        ' step after the loop.
        Do
            ' EvrKind 0 is the trial state in aZza_Set, and only then is "fste" shown. If that
            ' form leaves FlowState as "end", the pass ends before aZza_Set runs.
            If AppModule.Account.EvrKind = 0 Then
                FormLauncher.ShowFormByKey("fste")
                If FlowState = "end" Then Exit Do
            End If
            ' Feature flags and limits are worked out from the edition and trial state that were
            ' just loaded. They must be set before the data-folder check and the forms that
            ' follow.
            aZza_Set()
            AppModule.InitializeTemplateFolder()
            ' Exit Do inside this While leaves the enclosing Do, not the While, because VB's Exit
            ' Do targets the innermost Do loop. So each dialog answer that exits ends the whole
            ' startup pass. The check repeats only after choice 1 when ChangeDataFolder returns
            ' False, or after the single-user reset.
            While Not AppModule.HasEvrDataFile(False)
                ' The dialog appears only when EvrUserCount is above 1. With 0 or 1 the folder is
                ' reset quietly instead, which matches aZza_RegGet(False) forcing the default
                ' folder for those counts.
                If AppModule.Account.EvrUserCount > 1 Then
                    AppHelpers.q0Msg = "次のデータフォルダーには、『顧客番エバー』DBファイルが存在しません。" & vbCrLf & vbCrLf & AppModule.Account.EvrFolder & vbCrLf & vbCrLf & "データフォルダーを変更します。" & vbCrLf & vbCrLf & "［はい］の場合、データフォルダーを任意に変更できます。" & vbCrLf & "［いいえ」の場合、データフォルダーを既定値に変更します。" & vbCrLf & "［キャンセル］の場合、『顧客番 6.0』を 終了します。"
                    AppHelpers.q0Ttl = "■ データフォルダー不正 ■"
                    ' The three answers the message offers arrive as 1 (choose a folder), 2 (reset
                    ' to the default) and anything else (quit).
                    Select Case My.Forms.MessageDialog.n_MsgBox(-2, AppHelpers.q0Msg, AppHelpers.q0Ttl, 30, True)
                        Case 1
                            If AppModule.ChangeDataFolder(False) Then Exit Do
                        Case 2
                            AppHelpers.b0Dmy = AppModule.ResetEvrDataFolder()
                            Exit Do
                        Case Else
                            Exit Do
                    End Select
                Else
                    ' The default data folder is the application path plus FolderData. Kind 21 of
                    ' aZza_RegSetAlnEvr stores it in plain text, and the While then tests it
                    ' again.
                    AppModule.Account.EvrFolder = AppHelpers.q_AppPth(True) & FolderData
                    aZza_RegSetAlnEvr(21)
                End If
            End While
            ' Runs after aZza_Ini and aZza_Set have put defaults in place, in the fixed order
            ' "lcl", "ini", "hed", "prs", followed by the profile-name load.
            AppHelpers.b0Dmy = AccessRowExporter.LoadData("lcl")
            AppHelpers.b0Dmy = AccessRowExporter.LoadData("ini")
            AppHelpers.b0Dmy = AccessRowExporter.LoadData("hed")
            AppHelpers.b0Dmy = AccessRowExporter.LoadData("prs")
            AppModule.LoadProfileNames()
            ' EvrKind 1 rebuilds the display name from the current edition, user count and pro
            ' flag before "fst1" is shown. An "end" from that form ends the pass.
            If AppModule.Account.EvrKind = 1 Then
                With AppModule.Account
                    .qAppNme = AppModule.qZzc_AppNme(.Kind, False, .EvrEdition, .EvrUserCount, .IsProEdition)
                End With
                FormLauncher.ShowFormByKey("fst1")
                If FlowState = "end" Then Exit Do
            End If
            ' The update steps run only when aZza_Pre found an earlier run. Mode 2 returning True
            ' ends the pass before the main form.
            If bUpx Then
                qMsg = vbCrLf & vbCrLf & "なお、リボンのヘルプタブに 修正版／最新版情報 がありますので、更新内容を確認することができます。"
                If AppHelpers.b_Upx(2, z1AppId, AppHelpers.q_StrLft(z1AppVer, 8, 0), "kob6.exe", z1AppNme, UpxPath, UpxFile, qMsg) Then Exit Do
                If AppModule.FeatureFlags.bZipAdr Then
                    ' The result 21 from n_ZipAdrUpd is the one that leads to the completion
                    ' message, and even then only when DialogFinishEnabled is set.
                    If AppHelpers.n_ZipAdrUpd(UpyPath, UpyFile, AppHelpers.q_AppPth(True), 0, "") = 21 Then
                        If AccessRowExporter.Ini.DialogFinishEnabled Then
                            AppHelpers.q0Msg = "郵便番号辞書ファイルを更新しました。"
                            AppHelpers.q0Ttl = "■ 郵便番号辞書ファイル更新 ■"
                            AppHelpers.n0Dmy = My.Forms.MessageDialog.n_MsgBox(1, AppHelpers.q0Msg, AppHelpers.q0Ttl, 10, True)
                        End If
                    End If
                End If
                ' The Windows range set in aZza_Set (j1WinVerL/H, WinBuildLow/High) is checked
                ' here. A False result ends the pass without showing the main form.
                If Not PrinterHelpers.bSrt_WinVer(j1WinVerL, j1WinVerH, WinBuildLow, WinBuildHigh, z1AppNme, q1WinOsx, True, UrlQuestion) Then Exit Do
            End If
            ' Main form. The FlowState it leaves behind decides whether the save steps below run.
            FormLauncher.ShowFormByKey("aaa1")
            If Not (FlowState = "abt" Or FlowState = "end") Then
                ' Stores the group order file in the data folder, using the current group and the
                ' row count of the list window's active sheet. ListWindow must still be reachable
                ' after "aaa1" closes for this to work.
                AppHelpers.b0Dmy = AppHelpers.b_GrpSve(AppModule.Account.EvrFolder & FileGroup, AppModule.Account.nGrpNow, FormLauncher.ListWindow.ResultSpread.ActiveSheet.RowCount, 0, "")
                ' Writes every account and window setting back to the registry. A side effect is
                ' that EvrEdition and SkyEdition are left as "pro" when IsProEdition is set.
                aZza_RegSet()
                AppHelpers.b0Dmy = AccessRowExporter.SaveData("lcl", False, Nothing)
                ' Mode 4 of b_Upx runs only after a completed main-form session in a run that
                ' found an earlier install.
                If bUpx Then AppHelpers.b0Dmy = AppHelpers.b_Upx(4, z1AppId, "", "", "", "", "", "")
            End If
        Loop While False

        ' Runs after every exit from the block above. The Exclude flag is set only in the "hyp"
        ' branch of aZza_Set.
        If AppModule.FeatureFlags.Exclude Then
            Dim oExc As AppHelpers.ExcStr = Nothing
            AppHelpers.n0Dmy = AppHelpers.n_Exc(3, AppModule.Account.EvrFolder & FileExcel, AppModule.Account.nGrpNow, oExc, 0, "")
        End If
    End Sub

    ''' <summary>
    ''' Runs startup and shutdown for Kind "sky". It follows MainEvr's pattern, with these
    ''' additions: old logs are deleted first, the server table is built by aZza_Sky, the "fsts"
    ''' form gates entry, and for SkyKind 1 the current group's database is uploaded after the main
    ''' form closes. bDel records an early exit from the update steps, so the local database copy of
    ''' the current group can be deleted afterwards.
    ''' </summary>
    Public Sub MainSky()
        Dim bDel As Boolean = False
        Dim bUpx As Boolean = False
        Dim qMsg As String = ""
        Dim qMdb As String = ""
        Dim qMdx As String = ""

        AppHelpers.b0Dmy = SkyManager.bSky_DelLog(AppHelpers.q_AppPth(False), 0, "")
        aZza_Pre(bUpx)
        aZza_Ini("sky")
        ' Must run after aZza_Ini, because it copies Account.qFolTmp into ServerInfos(1).qFolTmp.
        ' The transfer methods used later read ServerInfos entries 1 and 2 as built here.
        aZza_Sky()
        If bUpx Then AppHelpers.b0Dmy = AppHelpers.b_Upx(1, z1AppId, AppHelpers.q_StrLft(z1AppVer, 8, 0), "kob6.exe", z1AppNme, UpxPath, UpxFile, "")
        AppHelpers.b0Dmy = AppHelpers.b_FolMak(AppModule.Account.BackupFolder, 0, "")
        ' Sky uses the skeleton folder rather than the image and PDF folders. Database, index,
        ' class and group files are placed there for upload and download.
        AppHelpers.b0Dmy = AppHelpers.b_FolMak(AppModule.Account.SkeletonFolder, 0, "")
        AppHelpers.a_FolDelMak(AppModule.Account.qFolTmp)
        aZza_RegGet(False)
        ' Shown unconditionally. If it leaves FlowState as "end", the whole Do block is skipped,
        ' but the bDel, FlowState and SkyKind checks below still run.
        FormLauncher.ShowFormByKey("fsts")

        If FlowState <> "end" Then
            ' Do ... Loop While False runs the body once, and each Exit Do here is a jump to the
            ' bDel check after it.
            Do
                aZza_Set()
                AppHelpers.b0Dmy = AccessRowExporter.LoadData("lcl")
                AppHelpers.b0Dmy = AccessRowExporter.LoadData("ini")
                AppHelpers.b0Dmy = AccessRowExporter.LoadData("hed")
                AppHelpers.b0Dmy = AccessRowExporter.LoadData("prs")
                AppModule.LoadProfileNames()
                ' SkyKind 1 shows "fst2", and an "end" from it ends the pass. bDel is left False
                ' on that exit.
                If AppModule.Account.SkyKind = 1 Then
                    FormLauncher.ShowFormByKey("fst2")
                    If FlowState = "end" Then Exit Do
                End If
                ' Removes every .mdx file in the skeleton folder before the update checks and the
                ' main form.
                AppHelpers.b0Dmy = AppHelpers.b_FilDelWil(AppModule.Account.SkeletonFolder, "*.mdx", 0, "")
                If bUpx Then
                    qMsg = vbCrLf & vbCrLf & "なお、リボンのヘルプタブ－サイト表示に 修正版／最新版がありますので、更新内容を確認することができます。"
                    ' Unlike MainEvr, the early exits from the update steps set bDel, so the local
                    ' database file of the current group is deleted after the loop.
                    If AppHelpers.b_Upx(2, z1AppId, AppHelpers.q_StrLft(z1AppVer, 8, 0), "kob6.exe", z1AppNme, UpxPath, UpxFile, qMsg) Then
                        bDel = True
                        Exit Do
                    End If
                    If AppModule.FeatureFlags.bZipAdr Then
                        If AppHelpers.n_ZipAdrUpd(UpyPath, UpyFile, AppHelpers.q_AppPth(True), 0, "") = 21 Then
                            If AccessRowExporter.Ini.DialogFinishEnabled Then
                                AppHelpers.q0Msg = "郵便番号辞書ファイルを更新しました。"
                                AppHelpers.q0Ttl = "■ 郵便番号辞書ファイル更新 ■"
                                AppHelpers.n0Dmy = My.Forms.MessageDialog.n_MsgBox(1, AppHelpers.q0Msg, AppHelpers.q0Ttl, 10, True)
                            End If
                        End If
                    End If
                    If Not PrinterHelpers.bSrt_WinVer(j1WinVerL, j1WinVerH, WinBuildLow, WinBuildHigh, z1AppNme, q1WinOsx, True, UrlQuestion) Then
                        bDel = True
                        Exit Do
                    End If
                End If
                ' After the main form, "abt" or "end" ends the pass before any upload, registry
                ' write or local save.
                FormLauncher.ShowFormByKey("aaa1")
                If FlowState = "abt" Or FlowState = "end" Then Exit Do
                ' Only SkyKind 1 uploads. Kinds 0 and -1 go straight to the save steps.
                Select Case AppModule.Account.SkyKind
                    Case 1
                        ' The database and index file names both come from the current group
                        ' number, and both files are read from SkeletonFolder.
                        qMdb = AppModule.GetDatabaseFileName(AppModule.Account.nGrpNow)
                        qMdx = AppModule.GetIndexFileName(AppModule.Account.nGrpNow)
                        With SkyManager.ServerInfos(AppModule.Account.SkyNumber)
                            ' Uploads to the ServerInfos entry chosen by SkyNumber, under its
                            ' qFtpDat plus SkyAppName and a slash. The two follow-up steps run
                            ' only if this call returns True, and then only one after the other.
                            If SkyManager.UploadFile(True, AppModule.Account.SkyNumber, .qFtpDat & AppModule.Account.SkyAppName & "/", .FtpLogin, .FtpPassword, qMdb, AppModule.Account.SkeletonFolder, AppModule.Account.SkeletonFolder & qMdb, 2, AppModule.Account.SkeletonFolder & qMdx, 0, "") Then
                                ' The group file is uploaded using the list window's active-sheet
                                ' row count. bZzc_EndFilDel runs only after both uploads succeed.
                                If AppModule.UploadGroupFile(AppModule.Account.nGrpNow, FormLauncher.ListWindow.ResultSpread.ActiveSheet.RowCount, 0, "") Then
                                    AppHelpers.b0Dmy = AppModule.bZzc_EndFilDel(0, "")
                                End If
                            End If
                        End With
                End Select
                ' SkyKind -1 is the value TrySetSkyOffline sets, and in that case the registry is
                ' not written.
                If Not (AppModule.Account.SkyKind = -1) Then aZza_RegSet()
                AppHelpers.b0Dmy = AccessRowExporter.SaveData("lcl", False, Nothing)
                ' Unlike MainEvr, mode 4 is called here whether or not bUpx is set.
                AppHelpers.b0Dmy = AppHelpers.b_Upx(4, z1AppId, "", "", "", "", "", "")
            Loop While False
        End If

        ' bDel is True only when an update step ended the pass, and then the local database file
        ' of the current group is deleted.
        If bDel Then
            AppHelpers.b0Dmy = AppHelpers.b_FilDel(AppModule.Account.SkeletonFolder & AppModule.GetDatabaseFileName(AppModule.Account.nGrpNow), 0, "")
        End If
        ' "end" or "abt" returns before the nSky_Use call. This includes an "end" left by the
        ' "fsts" form.
        Select Case FlowState
            Case "end", "abt"
                Return
        End Select
        Select Case AppModule.Account.SkyKind
            Case 1
                With AppModule.Account
                    ' Called only for SkyKind 1. The URL is built from ServerInfos(1).qUrlAco,
                    ' SkyAppName and ".sky", whatever SkyNumber is.
                    AppHelpers.n0Dmy = SkyManager.nSky_Use(0, 0, 0, .SkyAppName, SkyManager.ServerInfos(1).qUrlAco & .SkyAppName & ".sky", .SkyPcName, .SkyUserCount, 0, "")
                End With
        End Select
    End Sub

    ''' <summary>
    ''' Applies b_Reg mode 4 with an empty value to each "app" key this module writes: the eighteen
    ''' written by aZza_RegSet and "pwd" from aZza_RegSetAlnEvr. It then passes the same mode 4 to
    ''' n_XsvReg.
    ''' </summary>
    Public Sub aZza_RegDelLic()
        With AppModule.Account
            AppHelpers.b0Dmy = AppHelpers.b_Reg(4, z1AppId, "app", "pas", "", 0, "")
            AppHelpers.b0Dmy = AppHelpers.b_Reg(4, z1AppId, "app", "knd", "", 0, "")
            AppHelpers.b0Dmy = AppHelpers.b_Reg(4, z1AppId, "app", "fol", "", 0, "")
            AppHelpers.b0Dmy = AppHelpers.b_Reg(4, z1AppId, "app", "pwd", "", 0, "")
            AppHelpers.b0Dmy = AppHelpers.b_Reg(4, z1AppId, "app", "eus", "", 0, "")
            AppHelpers.b0Dmy = AppHelpers.b_Reg(4, z1AppId, "app", "ekd", "", 0, "")
            AppHelpers.b0Dmy = AppHelpers.b_Reg(4, z1AppId, "app", "eed", "", 0, "")
            AppHelpers.b0Dmy = AppHelpers.b_Reg(4, z1AppId, "app", "apn", "", 0, "")
            AppHelpers.b0Dmy = AppHelpers.b_Reg(4, z1AppId, "app", "sid", "", 0, "")
            AppHelpers.b0Dmy = AppHelpers.b_Reg(4, z1AppId, "app", "mry", "", 0, "")
            AppHelpers.b0Dmy = AppHelpers.b_Reg(4, z1AppId, "app", "sus", "", 0, "")
            AppHelpers.b0Dmy = AppHelpers.b_Reg(4, z1AppId, "app", "skd", "", 0, "")
            AppHelpers.b0Dmy = AppHelpers.b_Reg(4, z1AppId, "app", "sed", "", 0, "")
            AppHelpers.b0Dmy = AppHelpers.b_Reg(4, z1AppId, "app", "grp", "", 0, "")
            AppHelpers.b0Dmy = AppHelpers.b_Reg(4, z1AppId, "app", "mdi", "", 0, "")
            AppHelpers.b0Dmy = AppHelpers.b_Reg(4, z1AppId, "app", "lft", "", 0, "")
            AppHelpers.b0Dmy = AppHelpers.b_Reg(4, z1AppId, "app", "top", "", 0, "")
            AppHelpers.b0Dmy = AppHelpers.b_Reg(4, z1AppId, "app", "wid", "", 0, "")
            AppHelpers.b0Dmy = AppHelpers.b_Reg(4, z1AppId, "app", "hei", "", 0, "")
            AppHelpers.n0Dmy = AppHelpers.n_XsvReg(4, z1AppId, z1AppNme, AppHelpers.o0Xsv, 0, "")
        End With
    End Sub

    ''' <summary>
    ''' Writes one setting chosen by nKnd: 11 for the encoded app name, 21 for the data folder in
    ''' plain text, and 31 for the encoded password. Any other value writes nothing.
    ''' </summary>
    Public Sub aZza_RegSetAlnEvr(ByVal nKnd As Integer)
        With AppModule.Account
            Select Case nKnd
                Case 11
                    AppHelpers.b0Dmy = AppHelpers.b_Reg(2, z1AppId, "app", "apn", AppHelpers.q_PwdEnc(2, .EvrAppName, False), 0, "")
                Case 21
                    ' The folder is stored without q_PwdEnc, which matches aZza_RegGet reading
                    ' "fol" without q_PwdDec.
                    AppHelpers.b0Dmy = AppHelpers.b_Reg(2, z1AppId, "app", "fol", .EvrFolder, 0, "")
                Case 31
                    AppHelpers.b0Dmy = AppHelpers.b_Reg(2, z1AppId, "app", "pwd", AppHelpers.q_PwdEnc(2, AppModule.PasswordCurrent.PasswordText, False), 0, "")
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Writes only the kind, user count, evr kind and edition. Unlike aZza_RegSet, it does not turn
    ''' the edition into "pro" when IsProEdition is set.
    ''' </summary>
    Public Sub aZza_RegSetEvr()
        With AppModule.Account
            AppHelpers.b0Dmy = AppHelpers.b_Reg(2, z1AppId, "app", "knd", AppHelpers.q_PwdEnc(2, .Kind.ToString(), False), 0, "")
            AppHelpers.b0Dmy = AppHelpers.b_Reg(2, z1AppId, "app", "eus", AppHelpers.q_PwdEnc(2, .EvrUserCount.ToString(), False), 0, "")
            AppHelpers.b0Dmy = AppHelpers.b_Reg(2, z1AppId, "app", "ekd", AppHelpers.q_PwdEnc(2, .EvrKind.ToString(), False), 0, "")
            ' The edition is written exactly as it is held in memory. When it holds "hyp" for a
            ' pro account, the next aZza_RegGet(False) reads back "hyp" and leaves IsProEdition
            ' False.
            AppHelpers.b0Dmy = AppHelpers.b_Reg(2, z1AppId, "app", "eed", AppHelpers.q_PwdEnc(2, .EvrEdition, False), 0, "")
        End With
    End Sub

    ''' <summary>
    ''' Stored as the plain text of the Boolean. aZza_RegGet treats only the exact string "True" as
    ''' set, so any other stored value reads as no password.
    ''' </summary>
    Public Sub aZza_RegSetPas()
        With AppModule.Account
            AppHelpers.b0Dmy = AppHelpers.b_Reg(2, z1AppId, "app", "pas", .HasPassword.ToString(), 0, "")
        End With
    End Sub

    ''' <summary>
    ''' Writes the kind, member flag, app name and sky kind. User count and edition are left as they
    ''' are in the registry.
    ''' </summary>
    Public Sub aZza_RegSetSky()
        With AppModule.Account
            AppHelpers.b0Dmy = AppHelpers.b_Reg(2, z1AppId, "app", "knd", AppHelpers.q_PwdEnc(2, .Kind.ToString(), False), 0, "")
            ' The member flag is plain text, read back by comparing with "True", like the password
            ' flag.
            AppHelpers.b0Dmy = AppHelpers.b_Reg(2, z1AppId, "app", "mry", .SkyMemberIdFlag.ToString(), 0, "")
            AppHelpers.b0Dmy = AppHelpers.b_Reg(2, z1AppId, "app", "sid", AppHelpers.q_PwdEnc(2, .SkyAppName, False), 0, "")
            AppHelpers.b0Dmy = AppHelpers.b_Reg(2, z1AppId, "app", "skd", AppHelpers.q_PwdEnc(2, .SkyKind.ToString(), False), 0, "")
        End With
    End Sub

    ''' <summary>
    ''' Looks up a licence key in three key lists, in the order "hyp", "pro", "lit", and returns the
    ''' first match with its user count. On a match, qRetEdi and nRetUsrS are set and True is
    ''' returned. With no match both ByRef values are left untouched and False is returned.
    ''' </summary>
    Public Function TryGetEvrEditionUserCount(ByVal qLicKey As String, ByRef qRetEdi As String, ByRef nRetUsrS As Integer) As Boolean
        Dim bRet As Boolean = False
        Dim nPos As Integer = 0
        Dim nIdx As Integer = 0
        ' nKeyS is the number of entries per list, nKeyLen is the width of each compared slice,
        ' and nStart is the character position of the first slice.
        Dim nKeyS As Integer = 20
        Dim nKeyLen As Integer = 30
        Dim nStart As Integer = 11
        ' Maps the slice number to a user count: 1→1, 2→2, 3→3, 4→4, 5→5, 6→7, 7→10, 8→15, 9→20,
        ' 10→30, 11→40, 12→50, 13→70, 14→100, 15→150, 16→200. Index 17 is never assigned, so it
        ' stays 0.
        Dim nUsrA(17) As Integer
        Dim qHypA(nKeyS + 1) As String
        Dim qLitA(nKeyS + 1) As String
        Dim qProA(nKeyS + 1) As String
        Dim qKey As String

        nUsrA(1) = 1
        nUsrA(2) = 2
        nUsrA(3) = 3
        nUsrA(4) = 4
        nUsrA(5) = 5
        nUsrA(6) = 7
        nUsrA(7) = 10
        nUsrA(8) = 15
        nUsrA(9) = 20
        nUsrA(10) = 30
        nUsrA(11) = 40
        nUsrA(12) = 50
        nUsrA(13) = 70
        nUsrA(14) = 100
        nUsrA(15) = 150
        nUsrA(16) = 200

        ' Each list is joined into one string, and the key is then looked for in fixed-width
        ' slices of it, not entry by entry.
        Dim sbHyp As New System.Text.StringBuilder()
        Dim sbLit As New System.Text.StringBuilder()
        Dim sbPro As New System.Text.StringBuilder()

        qHypA(1) = "HYP_LICENSE_KEY_01_PLACEHOLDER"
        qHypA(2) = "HYP_LICENSE_KEY_02_PLACEHOLDER"
        qHypA(3) = "HYP_LICENSE_KEY_03_PLACEHOLDER"
        qHypA(4) = "HYP_LICENSE_KEY_04_PLACEHOLDER"
        qHypA(5) = "HYP_LICENSE_KEY_05_PLACEHOLDER"
        qHypA(6) = "HYP_LICENSE_KEY_06_PLACEHOLDER"
        qHypA(7) = "HYP_LICENSE_KEY_07_PLACEHOLDER"
        qHypA(8) = "HYP_LICENSE_KEY_08_PLACEHOLDER"
        qHypA(9) = "HYP_LICENSE_KEY_09_PLACEHOLDER"
        qHypA(10) = "HYP_LICENSE_KEY_10_PLACEHOLDER"
        qHypA(11) = "HYP_LICENSE_KEY_11_PLACEHOLDER"
        qHypA(12) = "HYP_LICENSE_KEY_12_PLACEHOLDER"
        qHypA(13) = "HYP_LICENSE_KEY_13_PLACEHOLDER"
        qHypA(14) = "HYP_LICENSE_KEY_14_PLACEHOLDER"
        qHypA(15) = "HYP_LICENSE_KEY_15_PLACEHOLDER"
        qHypA(16) = "HYP_LICENSE_KEY_16_PLACEHOLDER"
        qHypA(17) = "HYP_LICENSE_KEY_17_PLACEHOLDER"
        qHypA(18) = "HYP_LICENSE_KEY_18_PLACEHOLDER"
        qHypA(19) = "HYP_LICENSE_KEY_19_PLACEHOLDER"
        qHypA(20) = "HYP_LICENSE_KEY_20_PLACEHOLDER"
        qProA(1) = "PRO_LICENSE_KEY_01_PLACEHOLDER"
        qProA(2) = "PRO_LICENSE_KEY_02_PLACEHOLDER"
        qProA(3) = "PRO_LICENSE_KEY_03_PLACEHOLDER"
        qProA(4) = "PRO_LICENSE_KEY_04_PLACEHOLDER"
        qProA(5) = "PRO_LICENSE_KEY_05_PLACEHOLDER"
        qProA(6) = "PRO_LICENSE_KEY_06_PLACEHOLDER"
        qProA(7) = "PRO_LICENSE_KEY_07_PLACEHOLDER"
        qProA(8) = "PRO_LICENSE_KEY_08_PLACEHOLDER"
        qProA(9) = "PRO_LICENSE_KEY_09_PLACEHOLDER"
        qProA(10) = "PRO_LICENSE_KEY_10_PLACEHOLDER"
        qProA(11) = "PRO_LICENSE_KEY_11_PLACEHOLDER"
        qProA(12) = "PRO_LICENSE_KEY_12_PLACEHOLDER"
        qProA(13) = "PRO_LICENSE_KEY_13_PLACEHOLDER"
        qProA(14) = "PRO_LICENSE_KEY_14_PLACEHOLDER"
        qProA(15) = "PRO_LICENSE_KEY_15_PLACEHOLDER"
        qProA(16) = "PRO_LICENSE_KEY_16_PLACEHOLDER"
        qProA(17) = "PRO_LICENSE_KEY_17_PLACEHOLDER"
        qProA(18) = "PRO_LICENSE_KEY_18_PLACEHOLDER"
        qProA(19) = "PRO_LICENSE_KEY_19_PLACEHOLDER"
        qProA(20) = "PRO_LICENSE_KEY_20_PLACEHOLDER"
        qLitA(1) = "LIT_LICENSE_KEY_01_PLACEHOLDER"
        qLitA(2) = "LIT_LICENSE_KEY_02_PLACEHOLDER"
        qLitA(3) = "LIT_LICENSE_KEY_03_PLACEHOLDER"
        qLitA(4) = "LIT_LICENSE_KEY_04_PLACEHOLDER"
        qLitA(5) = "LIT_LICENSE_KEY_05_PLACEHOLDER"
        qLitA(6) = "LIT_LICENSE_KEY_06_PLACEHOLDER"
        qLitA(7) = "LIT_LICENSE_KEY_07_PLACEHOLDER"
        qLitA(8) = "LIT_LICENSE_KEY_08_PLACEHOLDER"
        qLitA(9) = "LIT_LICENSE_KEY_09_PLACEHOLDER"
        qLitA(10) = "LIT_LICENSE_KEY_10_PLACEHOLDER"
        qLitA(11) = "LIT_LICENSE_KEY_11_PLACEHOLDER"
        qLitA(12) = "LIT_LICENSE_KEY_12_PLACEHOLDER"
        qLitA(13) = "LIT_LICENSE_KEY_13_PLACEHOLDER"
        qLitA(14) = "LIT_LICENSE_KEY_14_PLACEHOLDER"
        qLitA(15) = "LIT_LICENSE_KEY_15_PLACEHOLDER"
        qLitA(16) = "LIT_LICENSE_KEY_16_PLACEHOLDER"
        qLitA(17) = "LIT_LICENSE_KEY_17_PLACEHOLDER"
        qLitA(18) = "LIT_LICENSE_KEY_18_PLACEHOLDER"
        qLitA(19) = "LIT_LICENSE_KEY_19_PLACEHOLDER"
        qLitA(20) = "LIT_LICENSE_KEY_20_PLACEHOLDER"

        For nIdx = 1 To nKeyS
            sbHyp.Append(qHypA(nIdx))
            sbPro.Append(qProA(nIdx))
            sbLit.Append(qLitA(nIdx))
        Next

        nIdx = 0
        ' Slice n starts at nStart + (n − 1) × nKeyLen. For example, nIdx 7 starts at 11 + 6 × 30
        ' = 191 and returns nUsrA(7) = 10 users. If the joined length is below nStart, the loop
        ' does not run.
        For nPos = nStart To sbHyp.Length Step nKeyLen
            nIdx += 1
            ' q_StrMid takes the window at nPos with width nKeyLen, and the comparison below is an
            ' exact string match.
            qKey = AppHelpers.q_StrMid(sbHyp.ToString(), nPos, nKeyLen, 0)
            If qKey = qLicKey Then
                qRetEdi = "hyp"
                nRetUsrS = nUsrA(nIdx)
                bRet = True
                Return bRet
            End If
        Next

        nIdx = 0
        ' The pro list is reached only when no hyp slice matched, and it is walked with the same
        ' start and width.
        For nPos = nStart To sbPro.Length Step nKeyLen
            nIdx += 1
            qKey = AppHelpers.q_StrMid(sbPro.ToString(), nPos, nKeyLen, 0)
            If qKey = qLicKey Then
                qRetEdi = "pro"
                nRetUsrS = nUsrA(nIdx)
                bRet = True
                Return bRet
            End If
        Next

        nIdx = 0
        ' The last list, lit, is walked the same way. Here a match breaks the loop instead of
        ' returning, and the shared Return below hands back bRet.
        For nPos = nStart To sbLit.Length Step nKeyLen
            nIdx += 1
            qKey = AppHelpers.q_StrMid(sbLit.ToString(), nPos, nKeyLen, 0)
            If qKey = qLicKey Then
                qRetEdi = "lit"
                nRetUsrS = nUsrA(nIdx)
                bRet = True
                Exit For
            End If
        Next

        Return bRet
    End Function

    ''' <summary>
    ''' Puts the account into the free Sky state: no app name, one user, SkyKind 0 (trial in
    ''' aZza_Set), group 1 and the given edition. It then downloads the template database twice,
    ''' with the indexes 0 and 1. The result is True only if both downloads succeed, and the second
    ''' is not tried when the first fails. Error details come back through the optional ByRef
    ''' values.
    ''' </summary>
    Public Function TrySetSkyFree(ByVal qEdiFre As String, Optional ByRef nRetErr As Integer = 0, Optional ByRef qRetErr As String = "") As Boolean
        Dim bRet As Boolean = False
        With AppModule.Account
            .SkyAppName = ""
            .SkyMemberIdFlag = False
            .SkyPcName = .SkyPcName
            .SkyLimit = 0
            .SkyUserCount = 1
            .SkyUser = ""
            .SkyMail = ""
            .SkyNumber = 0
            .SkyKind = 0
            .SkyEdition = qEdiFre
            ' The display name is built with the True argument and a user count of 1. The pro flag
            ' is passed as False whatever IsProEdition holds.
            .qAppNme = AppModule.qZzc_AppNme(.Kind, True, qEdiFre, 1, False)
            .nGrpNow = 1
        End With
        ' Always downloads from ServerInfos(1), whatever SkyNumber holds, because only entry 1 has
        ' qFtpTpl set by aZza_Sky.
        With SkyManager.ServerInfos(1)
            If AppModule.DownloadDatabase(.qFtpTpl, .FtpLogin, .FtpPassword, 0, nRetErr, qRetErr) Then
                If AppModule.DownloadDatabase(.qFtpTpl, .FtpLogin, .FtpPassword, 1, nRetErr, qRetErr) Then
                    bRet = True
                End If
            End If
        End With
        Return bRet
    End Function

    ''' <summary>
    ''' Switches Sky to offline mode by clearing the online identity and setting SkyKind to -1. User
    ''' count, edition, folders, group and window placement are kept. Nothing here can fail, so it
    ''' returns True. MainSky then skips both the upload and the registry write for SkyKind -1.
    ''' </summary>
    Public Function TrySetSkyOffline(Optional ByRef nRetErr As Integer = 0, Optional ByRef qRetErr As String = "") As Boolean
        Dim bRet As Boolean = False
        With AppModule.Account
            .SkyAppName = ""
            .SkyMemberIdFlag = False
            .SkyPcName = .SkyPcName
            .SkyLimit = 0
            .SkyUserCount = .SkyUserCount
            .SkyUser = ""
            .SkyMail = ""
            .SkyNumber = 0
            .SkyKind = -1
            .SkyEdition = .SkyEdition
            .BackupFolder = .BackupFolder
            .SkeletonFolder = .SkeletonFolder
            .SkiFolder = .SkiFolder
            ' The name is rebuilt from the kept edition and user count, with the pro flag as it
            ' stands.
            .qAppNme = AppModule.qZzc_AppNme(.Kind, False, .SkyEdition, .SkyUserCount, .IsProEdition)
            .nGrpNow = .nGrpNow
            .nMdiWin = .nMdiWin
            .MdiLeft = .MdiLeft
            .nMdiTop = .nMdiTop
            .MdiWidth = .MdiWidth
            .MdiHeight = .MdiHeight
        End With
        bRet = True
        Return bRet
    End Function

    ''' <summary>
    ''' Puts the account into the paid Sky state (SkyKind 1) from the given values. Then, in order:
    ''' the existing local database is uploaded, and the database, class list and group list are
    ''' downloaded from server nNbr into the skeleton folder. Each download runs only if the one
    ''' before succeeded. The result is True only when all three succeed.
    ''' </summary>
    Public Function bZza_SkyPay(ByVal qSkyId As String, ByVal bMrySkyId As Boolean, ByVal nDteLmt As Integer, ByVal nUsrS As Integer, ByVal qUsrNme As String, ByVal qMal As String, ByVal nNbr As Integer, ByVal qSrv As String, ByVal qEdi As String, Optional ByRef nRetErr As Integer = 0, Optional ByRef qRetErr As String = "") As Boolean
        Dim bDummy As Boolean = False
        Dim bRet As Boolean = False
        With AppModule.Account
            .SkyAppName = qSkyId
            .SkyMemberIdFlag = bMrySkyId
            .SkyPcName = .SkyPcName
            .SkyLimit = nDteLmt
            .SkyUserCount = nUsrS
            .SkyUser = qUsrNme
            .SkyMail = qMal
            .SkyNumber = nNbr
            .SkyKind = 1
            .SkyEdition = qEdi
            .BackupFolder = .BackupFolder
            .SkeletonFolder = .SkeletonFolder
            .SkiFolder = .SkiFolder
            ' The display name uses the new edition and user count, so it matches what aZza_Set
            ' will apply on the next pass.
            .qAppNme = AppModule.qZzc_AppNme(.Kind, False, qEdi, nUsrS, .IsProEdition)
            .nGrpNow = .nGrpNow
            .nMdiWin = .nMdiWin
            .MdiLeft = .MdiLeft
            .nMdiTop = .nMdiTop
            .MdiWidth = .MdiWidth
            .MdiHeight = .MdiHeight
        End With
        ' Runs after the new Sky values are assigned, so it works from the updated Account.
        AppModule.UploadExistingMdb()
        ' nNbr indexes ServerInfos, which aZza_Sky sizes 0 to 3 with entries 1 and 2 filled. Only
        ' the qFtpDat, login and password fields are read from it.
        With SkyManager.ServerInfos(AppModule.Account.SkyNumber)
            If AppModule.DownloadDatabase(.qFtpDat & AppModule.Account.SkyAppName & "/", .FtpLogin, .FtpPassword, 0, nRetErr, qRetErr) Then
                If SkyManager.DownloadClassList(.qFtpDat & AppModule.Account.SkyAppName & "/", .FtpLogin, .FtpPassword, AppModule.Account.SkeletonFolder, FileClass, True, nRetErr, qRetErr) Then
                    If SkyManager.DownloadGroupList(.qFtpDat & AppModule.Account.SkyAppName & "/", .FtpLogin, .FtpPassword, AppModule.Account.SkeletonFolder, FileGroup, True, nRetErr, qRetErr) Then
                        bRet = True
                    End If
                End If
            End If
        End With
        Return bRet
    End Function

    ''' <summary>
    ''' Resets every shared table and Account field to built-in defaults for the given account kind.
    ''' It sizes the class, group, header, barcode and preset arrays, writes default field labels
    ''' into header slots 1 to 99, and sets default Ini, Local and preset values. Both flows call it
    ''' before loading stored settings, so anything it sets that is also stored will be replaced by
    ''' the stored value.
    ''' </summary>
    Private Sub aZza_Ini(ByVal qAcoKnd As String)
        Dim i As Integer = 0
        Dim nCol As Integer = 0
        Dim j As Integer = 0
        Dim nPrf As Integer = 0
        Dim qPrf As String = ""

        ' ReDim without Preserve discards earlier contents. Index 0 is left unfilled in each of
        ' these arrays, and the loops below fill from 1.
        ReDim AppHelpers.q0ClaA(100)
        ReDim AppHelpers.o0GrpA(1000)
        ReDim AccessRowExporter.Headers(100)
        ReDim BarcodeNames(9)
        ReDim PresetNames(21)
        ' Four payment entries are filled at indexes 1 to 4. The sub-values are set only for 2 to
        ' 4, so entry 1 has none.
        AppHelpers.n0XsvPayS = 4
        ReDim AppHelpers.q0XsvPayA(AppHelpers.n0XsvPayS + 1)
        ReDim AppHelpers.q0XsvPaySubA(AppHelpers.n0XsvPayS + 1)
        AppHelpers.q0XsvPayA(1) = "Sx0"
        AppHelpers.q0XsvPayA(2) = "Sx1"
        AppHelpers.q0XsvPayA(3) = "Sx2"
        AppHelpers.q0XsvPayA(4) = "Sx3"
        AppHelpers.q0XsvPaySubA(2) = "300"
        AppHelpers.q0XsvPaySubA(3) = "600"
        AppHelpers.q0XsvPaySubA(4) = "1000"

        ' Fills class labels 1 to 99 and group records 1 to 999. The top index of each array (100,
        ' 1000) stays unfilled.
        For i = 1 To 99
            AppHelpers.q0ClaA(i) = "＜クラス" & i.ToString() & "＞"
        Next
        For nGrp As Integer = 1 To 999
            With AppHelpers.o0GrpA(nGrp)
                .nCla = 0
                .qCla = ""
                .qGrp = "＜グループ" & nGrp.ToString() & "＞"
                .nFilS = 0
                .qExt = ""
            End With
        Next

        ' Kind becomes the given kind. Every other Evr and Sky field is set to its default here,
        ' ahead of aZza_RegGet(False).
        With AppModule.Account
            .Kind = qAcoKnd
            ' A folder already read by aZza_RegGet(True) is kept. Only an empty folder gets the
            ' default application path plus FolderData.
            If .EvrFolder = "" Then .EvrFolder = AppHelpers.q_AppPth(True) & FolderData
            .EvrUserCount = 0
            .EvrKind = 0
            .EvrEdition = ""
            .EvrAppName = ""
            .SkyAppName = ""
            .SkyMemberIdFlag = False
            ' The machine name is filled in only here. The Sky state methods assign SkyPcName to
            ' itself, so it keeps this value.
            .SkyPcName = Environment.MachineName
            .SkyLimit = 0
            .SkyUserCount = 1
            .SkyUser = ""
            .SkyMail = ""
            .SkyNumber = 0
            .SkyKind = 0
            .SkyEdition = ""
            ' Reset to False. aZza_RegGet(False) sets it back to True only when a stored edition
            ' reads "pro".
            .IsProEdition = False
            .BackupFolder = AppHelpers.q_AppPth(True) & FolderBackup
            .qFolImg = AppHelpers.q_AppPth(True) & z1FolImg
            .PdfFolder = AppHelpers.q_AppPth(True) & z1FolPdf
            .SkeletonFolder = AppHelpers.q_AppPth(True) & FolderSkl
            .SkiFolder = AppHelpers.q_AppPth(True) & FolderSki
            .qFolTmp = AppHelpers.q_AppPth(True) & z1FolTmp
            ' Window defaults are mode 2 at 0,0 with the minimum form size. aZza_RegGet(False)
            ' checks stored values before using them.
            .qAppNme = z1AppNme
            .nGrpNow = 1
            .nMdiWin = 2
            .MdiLeft = 0
            .nMdiTop = 0
            .MdiWidth = z1FrmMinWid
            .MdiHeight = z1FrmMinHei
        End With

        ' Each of header slots 1 to 99 gets the same defaults. The per-field values are built as
        ' line-per-field strings, each entry followed by vbCrLf.
        For i = 1 To 99
            With AccessRowExporter.Headers(i)
                .Id = "<idz>"
                .Schema = "<!>"
                ' Text field j (1 to 36): the use flag is True for 1 to 16. Names exist for 1 to
                ' 19, and 20 to 36 get empty names. The IME flag is True for the name and address
                ' fields and False for code, number, mail and URL fields.
                For j = 1 To 36
                    Select Case j
                        Case 1 To 16
                            .qClpStrUse &= "True" & vbCrLf
                        Case Else
                            .qClpStrUse &= "False" & vbCrLf
                    End Select
                    Select Case j
                        Case 1
                            .qClpStrNme &= "顧客分類" & vbCrLf
                            .qClpStrIme &= "True" & vbCrLf
                        Case 2
                            .qClpStrNme &= "顧客コード" & vbCrLf
                            .qClpStrIme &= "False" & vbCrLf
                        Case 3
                            .qClpStrNme &= "顧客種類" & vbCrLf
                            .qClpStrIme &= "True" & vbCrLf
                        Case 4
                            .qClpStrNme &= "郵便番号" & vbCrLf
                            .qClpStrIme &= "False" & vbCrLf
                        Case 5
                            .qClpStrNme &= "住所1" & vbCrLf
                            .qClpStrIme &= "True" & vbCrLf
                        Case 6
                            .qClpStrNme &= "住所2" & vbCrLf
                            .qClpStrIme &= "True" & vbCrLf
                        Case 7
                            .qClpStrNme &= "住所3" & vbCrLf
                            .qClpStrIme &= "True" & vbCrLf
                        Case 8
                            .qClpStrNme &= "名前1" & vbCrLf
                            .qClpStrIme &= "True" & vbCrLf
                        Case 9
                            .qClpStrNme &= "名前2" & vbCrLf
                            .qClpStrIme &= "True" & vbCrLf
                        Case 10
                            .qClpStrNme &= "名前3" & vbCrLf
                            .qClpStrIme &= "True" & vbCrLf
                        Case 11
                            .qClpStrNme &= "かな" & vbCrLf
                            .qClpStrIme &= "True" & vbCrLf
                        Case 12
                            .qClpStrNme &= "電話番号" & vbCrLf
                            .qClpStrIme &= "False" & vbCrLf
                        Case 13
                            .qClpStrNme &= "モバイル番号" & vbCrLf
                            .qClpStrIme &= "False" & vbCrLf
                        Case 14
                            .qClpStrNme &= "FAX番号" & vbCrLf
                            .qClpStrIme &= "False" & vbCrLf
                        Case 15
                            .qClpStrNme &= "メールアドレス" & vbCrLf
                            .qClpStrIme &= "False" & vbCrLf
                        Case 16
                            .qClpStrNme &= "URL" & vbCrLf
                            .qClpStrIme &= "False" & vbCrLf
                        Case 17
                            .qClpStrNme &= "郵便番号予備" & vbCrLf
                            .qClpStrIme &= "False" & vbCrLf
                        Case 18
                            .qClpStrNme &= "住所予備" & vbCrLf
                            .qClpStrIme &= "True" & vbCrLf
                        Case 19
                            .qClpStrNme &= "顧客特徴" & vbCrLf
                            .qClpStrIme &= "True" & vbCrLf
                        Case Else
                            .qClpStrNme &= vbCrLf
                            .qClpStrIme &= "False" & vbCrLf
                    End Select
                Next
                ' Twelve date entries, with only the first two given names and set in use.
                For j = 1 To 12
                    Select Case j
                        Case 1
                            .qClpDteUse &= "True" & vbCrLf
                            .ClipDateName &= "誕生日" & vbCrLf
                        Case 2
                            .qClpDteUse &= "True" & vbCrLf
                            .ClipDateName &= "登録日" & vbCrLf
                        Case Else
                            .qClpDteUse &= "False" & vbCrLf
                            .ClipDateName &= vbCrLf
                    End Select
                Next
                ' Amount entries are numbered 13 to 24 to match z1RowAabNum1/2. Every entry gets a
                ' comma flag of "True" and a key of "0", and only 13 and 14 are named and in use.
                For j = 13 To 24
                    Select Case j
                        Case 13
                            .qClpNumUse &= "True" & vbCrLf
                            .ClipAmountName &= "初回数値" & vbCrLf
                            .ClipAmountComma &= "True" & vbCrLf
                        Case 14
                            .qClpNumUse &= "True" & vbCrLf
                            .ClipAmountName &= "更新数値" & vbCrLf
                            .ClipAmountComma &= "True" & vbCrLf
                        Case Else
                            .qClpNumUse &= "False" & vbCrLf
                            .ClipAmountName &= vbCrLf
                            .ClipAmountComma &= "True" & vbCrLf
                    End Select
                    .ClipAmountKey &= "0" & vbCrLf
                Next
                ' Flag entries are numbered 25 to 36 to match z1RowAabChk1/2, with only 25 and 26
                ' named and in use.
                For j = 25 To 36
                    Select Case j
                        Case 25
                            .qClpChkUse &= "True" & vbCrLf
                            .ClipFlagName &= "毎年年賀状" & vbCrLf
                        Case 26
                            .qClpChkUse &= "True" & vbCrLf
                            .ClipFlagName &= "毎年暑中見舞い" & vbCrLf
                        Case Else
                            .qClpChkUse &= "False" & vbCrLf
                            .ClipFlagName &= vbCrLf
                    End Select
                Next
                ' The pickers join the four name clips one after another: none ends with a line break.
                .qClpStrNme = Left(.qClpStrNme, Len(.qClpStrNme) - 2)
                ' Removing the last two characters drops one trailing vbCrLf. For example, 12 date
                ' entries end in 12 separators, and after trimming, splitting on vbCrLf gives
                ' exactly 12 parts instead of 13. The use, IME, comma and key strings keep their
                ' trailing vbCrLf.
                .ClipDateName = Left(.ClipDateName, Len(.ClipDateName) - 2)
                .ClipAmountName = Left(.ClipAmountName, Len(.ClipAmountName) - 2)
                .ClipFlagName = Left(.ClipFlagName, Len(.ClipFlagName) - 2)
                ' All four history columns and the update column are in use by default, with
                ' default captions.
                .bUseHstRowS = True
                .bUseHstChkS = True
                .bUseHstDteLast = True
                .bUseHstSum = True
                .qHstRowS = "履歴行数"
                .HistoryFlagCountText = "履歴チェック数"
                .qHstDteLast = "履歴最後日付"
                .qHstSum = "履歴累計数値"
                .bUseUpd = True
                .UpdateText = "更新日"
                ' All eight added-item columns (z1ColAahChk to z1ColAahSum) are in use. The four
                ' text ones have IME on, and both number ones have comma formatting with key 0.
                .bUseAahChk = True
                .bUseAahDte = True
                .bUseAahStr1 = True
                .bUseAahStr2 = True
                .bUseAahStr3 = True
                .bUseAahStr4 = True
                .bUseAahNum = True
                .bUseAahSum = True
                .SummaryFlagText = "チェック"
                .SummaryDateText = "日付"
                .SummaryText1 = "文字1"
                .SummaryText2 = "文字2"
                .SummaryText3 = "文字3"
                .SummaryText4 = "文字4"
                .SummaryAmountText = "数値"
                .SummaryTotalText = "累計数値"
                .bImeAahStr1 = True
                .bImeAahStr2 = True
                .bImeAahStr3 = True
                .bImeAahStr4 = True
                .SummaryAmountKey = 0
                .SummaryTotalKey = 0
                .SummaryAmountComma = True
                .SummaryTotalComma = True
                .bUseXpdRow = True
                .bUseXpdStr = True
                .bUseXpdDte = True
                .bUseXpdNum = True
                .bUseXpdChk = True
                .qXpdStr = "拡張文字"
                .ExpandDate = "拡張日付"
                .ExpandAmount = "拡張数値"
                .ExpandFlagText = "拡張チェック"
                .bImeXpdStr = True
                .nKtaXpdNum = 0
                .bCmaXpdNum = True
                .ClipExpand = ""
                ' 999 lines, one per extension number up to UltimateExpand, each ending in vbCrLf
                ' and left untrimmed.
                For j = 1 To 999
                    .ClipExpand &= "拡張" & j.ToString() & vbCrLf
                Next
                ' Default field mapping by text-slot number, matching the name order above: zip 4,
                ' address 5 to 7, names 8 to 10, mail 15 and URL 16, with age and year count on
                ' date slots 1 and 2. The fields set to 0 get no slot number here.
                .nHedNot = 0
                .nHedNotX = 0
                .HeaderBarcode = 0
                .HeaderBarcodeExtra = 0
                .HeaderZip1 = 4
                .HeaderAddressZip1 = 5
                .HeaderZip2 = 0
                .HeaderAddressZip2 = 0
                .HeaderAddress1 = 5
                .HeaderAddress2 = 6
                .HeaderAddress3 = 7
                .HeaderName1 = 8
                .HeaderName2 = 9
                .HeaderName3 = 10
                .HeaderPhone = 0
                .HeaderMail = 15
                .HeaderMailExtra = 0
                .nHedUrl = 16
                .HeaderSchedule = 0
                .nHedAge = 1
                .nHedYearS = 2
            End With
        Next

        ' General option defaults. StartComboIndex and the jump, fixed-column and schedule values
        ' are the starting points that stored settings can replace.
        With AccessRowExporter.Ini
            .StartComboIndex = 1
            .nJumpAas = 50
            .nJumpPrv = 5
            .nAasFixColS = 3
            .FindImeEnabled = True
            .FindFuzzyEnabled = True
            .ImportFuzzyEnabled = True
            .ImportGroupEnabled = False
            ' Index 8 selects the last entry aZza_Set puts in BarcodeNames. nBcfLen 13 and the
            ' check-digit flag go with it.
            .BarcodeComboIndex = 8
            .nBcfLen = 13
            .BarcodeCheckDigit = True
            .BarcodeEditIndex = 0
            .BarcodeGroupEnabled = False
            .HistoryEnabled = True
            .UpdateEnabled = True
            .bChkZipPrf = True
            .bChkZipWid = False
            .bChkMovTab = False
            .MoveEntryEnabled = False
            ' 30 days, the same figure as z1SpanDayS.
            .nSkdDayS = 30
            .nCboImgMod = 4
            .CopyTitle1 = ""
            .CopyTitle2 = ""
            .CopyTitle3 = "様"
            .PersonTitle1 = "様"
            .PersonTitle2 = ""
            .PersonTitle3 = ""
            .DialogFinishEnabled = True
            .ConfirmDeleteEnabled = True
            .bChkDecZero = True
            .bChkPdfDetail = False
            .MailAddress = ""
            .MailName = ""
            .MailTitle = ""
            .MailNameEnabled = True
            .MailSmtpServer = ""
            .qMlxPort = ""
            .MailUser = ""
            .MailPassword = ""
            .MailBccEnabled = False
            .MailBody = ""
        End With

        ' Machine-local defaults. The folder path is the user's documents folder with q_AddYen
        ' applied.
        With AccessRowExporter.Local
            .FolderPath = AppHelpers.q_AddYen(Environment.GetFolderPath(Environment.SpecialFolder.Personal))
            .FilePath = ""
            .CopyTitleEnabled = False
            .bChkPaper = False
            .bChkPassive = True
            .ClipGroupWidth = ""
            ' One "80" plus a tab for each column 1 to z1ColAasIdz, giving 85 entries and a
            ' trailing tab.
            For nCol = 1 To z1ColAasIdz
                .ClipGroupWidth &= "80" & vbTab
            Next
            ' Nine widths for the nine-column grid. The expand list has eight widths, matching the
            ' eight z1ColXpd positions, and the master list has three.
            .ClipBarcodeWidth = "120" & vbTab & "360" & vbTab & "35" & vbTab & "45" & vbTab & "45" & vbTab & "45" & vbTab & "120" & vbTab & "160" & vbTab & "35"
            ' The first column gets 80 and columns 2 to 85 get 120, each followed by a tab, so the
            ' list also holds 85 entries.
            .ClipSummaryWidth = "80" & vbTab
            For nCol = 2 To z1ColAasIdz
                .ClipSummaryWidth &= "120" & vbTab
            Next
            .ClipExpandWidth = "120" & vbTab & "360" & vbTab & "10" & vbTab & "10" & vbTab & "10" & vbTab & "120" & vbTab & "120" & vbTab & "80"
            .ClipMasterWidth = "50" & vbTab & "400" & vbTab & "160"
            .ImportHeaderIndex = 12
            .MasterFuzzy = True
            .MasterLearn = True
            .bMasDel = True
            .MarkFieldIndex = 1
            .MarkDataIndex = 1
            .bDelCma = True
            .bAddHed = False
            .bExpHst = False
            .bExpUpd = False
            .SortField1 = 1
            .SortOrder1 = 1
            ' Sort keys 2 and 3 default to column z1ColAasExt2, key 1 to column 1, and all three
            ' sort in order 1.
            .SortField2 = z1ColAasExt2
            .SortOrder2 = 1
            .SortField3 = z1ColAasExt2
            .SortOrder3 = 1
            .SortFieldHeader = 2
            .SortOrderHeader = 1
            .bPrnMono = False
            .bPrvCustom = True
            .dPrvZoom = 1.0
            .PreviewSmooth = True
            .bPrvMono = False
            .PrintChanged = False
            .ProfileKind = 1
        End With

        ' BuildPrintSettings returns its text through qPrf for each preset 1 to 20, the
        ' UltimatePreset count. The Select is needed because each preset is a separate field, not
        ' an array element.
        With AccessRowExporter.CurrentPrs
            For nPrf = 1 To 20
                AppModule.BuildPrintSettings(nPrf, qPrf)
                Select Case nPrf
                    Case 1
                        .PresetClip01 = qPrf
                    Case 2
                        .PresetClip02 = qPrf
                    Case 3
                        .PresetClip03 = qPrf
                    Case 4
                        .PresetClip04 = qPrf
                    Case 5
                        .PresetClip05 = qPrf
                    Case 6
                        .PresetClip06 = qPrf
                    Case 7
                        .PresetClip07 = qPrf
                    Case 8
                        .PresetClip08 = qPrf
                    Case 9
                        .PresetClip09 = qPrf
                    Case 10
                        .PresetClip10 = qPrf
                    Case 11
                        .PresetClip11 = qPrf
                    Case 12
                        .PresetClip12 = qPrf
                    Case 13
                        .PresetClip13 = qPrf
                    Case 14
                        .PresetClip14 = qPrf
                    Case 15
                        .PresetClip15 = qPrf
                    Case 16
                        .PresetClip16 = qPrf
                    Case 17
                        .PresetClip17 = qPrf
                    Case 18
                        .PresetClip18 = qPrf
                    Case 19
                        .PresetClip19 = qPrf
                    Case 20
                        .PresetClip20 = qPrf
                End Select
            Next
        End With
    End Sub

    ''' <summary>
    ''' Sets bRetUpx to True when the registry already holds the directory of an earlier run. It
    ''' never sets it False, so the caller's initial False stands on a first run. It then records
    ''' the current directory and chooses the local settings file.
    ''' </summary>
    Private Sub aZza_Pre(ByRef bRetUpx As Boolean)
        Dim qReg As String = ""
        Dim qPcName As String = ""

        AppHelpers.b0Dmy = AppHelpers.b_Reg(1, z1AppId, "zzz", "app", qReg, 0, "")
        If qReg <> "" Then bRetUpx = True
        ' Written after the read, so the next run finds a value and turns the update steps on.
        AppHelpers.b0Dmy = AppHelpers.b_Reg(2, z1AppId, "zzz", "app", My.Application.Info.DirectoryPath, 0, "")
        qPcName = Environment.MachineName
        ' The local file is named after the machine, for example the machine name plus ".lcl" in
        ' the application path. If b_FilNme returns False for that path, the shared "lcl.lcl" is
        ' used instead.
        LocalFile = AppHelpers.q_AppPth(True) & qPcName & ExtLocal
        If Not AppHelpers.b_FilNme(LocalFile) Then LocalFile = AppHelpers.q_AppPth(True) & "lcl.lcl"
    End Sub

    ''' <summary>
    ''' Reads stored settings into Account in two parts. With True it reads the password flag, kind,
    ''' data folder and password, as Main needs before the kind is known. With False it reads the
    ''' rest, after aZza_Ini has reset them. Window values outside their accepted ranges fall back
    ''' to the aZza_Ini defaults.
    ''' </summary>
    Private Sub aZza_RegGet(ByVal bFst As Boolean)
        Dim qReg As String = ""
        ' The primary screen's working area, used below to bound the stored window position.
        Dim oArea As Rectangle = Screen.PrimaryScreen.WorkingArea

        With AppModule.Account
            If bFst Then
                AppHelpers.b0Dmy = AppHelpers.b_Reg(1, z1AppId, "app", "pas", qReg, 0, "")
                ' Any stored value other than "True", including none, reads as no password.
                If qReg = "True" Then
                    .HasPassword = True
                Else
                    .HasPassword = False
                End If
                AppHelpers.b0Dmy = AppHelpers.b_Reg(1, z1AppId, "app", "knd", qReg, 0, "")
                ' The kind is stored encoded, so it is decoded with q_PwdDec mode 2, the
                ' counterpart of q_PwdEnc mode 2 used by the writers.
                If qReg <> "" Then .Kind = AppHelpers.q_PwdDec(2, qReg, False)
                AppHelpers.b0Dmy = AppHelpers.b_Reg(1, z1AppId, "app", "fol", qReg, 0, "")
                If qReg <> "" Then .EvrFolder = qReg
                ' In development mode the stored folder is replaced by the default one.
                ' aZza_RegSet then leaves the stored folder unwritten, so the registry keeps its
                ' value.
                If AppHelpers.b_Dev() Then AppModule.Account.EvrFolder = AppHelpers.q_AppPth(True) & FolderData
                AppHelpers.b0Dmy = AppHelpers.b_Reg(1, z1AppId, "app", "pwd", qReg, 0, "")
                If qReg <> "" Then AppModule.PasswordCurrent.PasswordText = AppHelpers.q_PwdDec(2, qReg, False)
            Else
                AppHelpers.b0Dmy = AppHelpers.b_Reg(1, z1AppId, "app", "eus", qReg, 0, "")
                If qReg <> "" Then .EvrUserCount = AppHelpers.n_Cchg(AppHelpers.q_PwdDec(2, qReg, False))
                ' A user count of 1 or less forces the default data folder, whatever was stored
                ' under "fol".
                If Not (.EvrUserCount > 1) Then AppModule.Account.EvrFolder = AppHelpers.q_AppPth(True) & FolderData
                AppHelpers.b0Dmy = AppHelpers.b_Reg(1, z1AppId, "app", "ekd", qReg, 0, "")
                If qReg <> "" Then .EvrKind = AppHelpers.n_Cchg(AppHelpers.q_PwdDec(2, qReg, False))
                AppHelpers.b0Dmy = AppHelpers.b_Reg(1, z1AppId, "app", "eed", qReg, 0, "")
                If qReg <> "" Then .EvrEdition = AppHelpers.q_PwdDec(2, qReg, False)
                ' A stored "pro" becomes "hyp" with IsProEdition set, so aZza_Set's "hyp" branch
                ' applies and the pro limits are added on top. aZza_RegSet reverses this on write.
                If .EvrEdition = "pro" Then
                    .EvrEdition = "hyp"
                    .IsProEdition = True
                End If
                AppHelpers.b0Dmy = AppHelpers.b_Reg(1, z1AppId, "app", "apn", qReg, 0, "")
                If qReg <> "" Then .EvrAppName = AppHelpers.q_PwdDec(2, qReg, False)
                AppHelpers.b0Dmy = AppHelpers.b_Reg(1, z1AppId, "app", "sid", qReg, 0, "")
                If qReg <> "" Then .SkyAppName = AppHelpers.q_PwdDec(2, qReg, False)
                AppHelpers.b0Dmy = AppHelpers.b_Reg(1, z1AppId, "app", "mry", qReg, 0, "")
                ' Stored as plain text, like the password flag, with only "True" counting as set.
                If qReg = "True" Then
                    .SkyMemberIdFlag = True
                Else
                    .SkyMemberIdFlag = False
                End If
                AppHelpers.b0Dmy = AppHelpers.b_Reg(1, z1AppId, "app", "sus", qReg, 0, "")
                If qReg <> "" Then .SkyUserCount = AppHelpers.n_Cchg(AppHelpers.q_PwdDec(2, qReg, False))
                AppHelpers.b0Dmy = AppHelpers.b_Reg(1, z1AppId, "app", "skd", qReg, 0, "")
                If qReg <> "" Then .SkyKind = AppHelpers.n_Cchg(AppHelpers.q_PwdDec(2, qReg, False))
                AppHelpers.b0Dmy = AppHelpers.b_Reg(1, z1AppId, "app", "sed", qReg, 0, "")
                If qReg <> "" Then .SkyEdition = AppHelpers.q_PwdDec(2, qReg, False)
                If .SkyEdition = "pro" Then
                    .SkyEdition = "hyp"
                    .IsProEdition = True
                End If
                AppHelpers.b0Dmy = AppHelpers.b_Reg(1, z1AppId, "app", "grp", qReg, 0, "")
                ' The group number is stored in plain text. aZza_Set later resets it to 1 when it
                ' is outside 1 to GroupLimit.
                If qReg <> "" Then .nGrpNow = AppHelpers.n_Cchg(qReg)
                AppHelpers.b0Dmy = AppHelpers.b_Reg(1, z1AppId, "app", "mdi", qReg, 0, "")
                If qReg <> "" Then
                    .nMdiWin = AppHelpers.n_Cchg(qReg)
                    ' Only 1 and 2 are kept, and anything else becomes 2.
                    Select Case .nMdiWin
                        Case 1, 2
                        Case Else
                            .nMdiWin = 2
                    End Select
                End If
                AppHelpers.b0Dmy = AppHelpers.b_Reg(1, z1AppId, "app", "lft", qReg, 0, "")
                If qReg <> "" Then
                    .MdiLeft = AppHelpers.n_Cchg(qReg)
                    ' Kept only in 1 to working width − 30. For example, with a 1920-wide area,
                    ' 1890 is kept, while 1900 or 0 becomes 0. The top value below is checked the
                    ' same way against the height.
                    Select Case .MdiLeft
                        Case 1 To oArea.Width - 30
                        Case Else
                            .MdiLeft = 0
                    End Select
                End If
                AppHelpers.b0Dmy = AppHelpers.b_Reg(1, z1AppId, "app", "top", qReg, 0, "")
                If qReg <> "" Then
                    .nMdiTop = AppHelpers.n_Cchg(qReg)
                    Select Case .nMdiTop
                        Case 1 To oArea.Height - 30
                        Case Else
                            .nMdiTop = 0
                    End Select
                End If
                AppHelpers.b0Dmy = AppHelpers.b_Reg(1, z1AppId, "app", "wid", qReg, 0, "")
                If qReg <> "" Then
                    ' Width and height are used only when above 0. Otherwise the minimum sizes
                    ' from aZza_Ini stay.
                    If AppHelpers.n_Cchg(qReg) > 0 Then .MdiWidth = AppHelpers.n_Cchg(qReg)
                End If
                AppHelpers.b0Dmy = AppHelpers.b_Reg(1, z1AppId, "app", "hei", qReg, 0, "")
                If qReg <> "" Then
                    If AppHelpers.n_Cchg(qReg) > 0 Then .MdiHeight = AppHelpers.n_Cchg(qReg)
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Writes the full account and window state to the registry, encoding the kind, counts,
    ''' editions and names with q_PwdEnc mode 2. The flags, folder, group and window values are
    ''' stored as plain text, matching how aZza_RegGet reads each one.
    ''' </summary>
    Private Sub aZza_RegSet()
        With AppModule.Account
            AppHelpers.b0Dmy = AppHelpers.b_Reg(2, z1AppId, "app", "pas", .HasPassword.ToString(), 0, "")
            AppHelpers.b0Dmy = AppHelpers.b_Reg(2, z1AppId, "app", "knd", AppHelpers.q_PwdEnc(2, .Kind.ToString(), False), 0, "")
            ' Skipped in development mode, because aZza_RegGet replaces the stored folder with the
            ' default there.
            If Not AppHelpers.b_Dev() Then
                AppHelpers.b0Dmy = AppHelpers.b_Reg(2, z1AppId, "app", "fol", .EvrFolder, 0, "")
            End If
            AppHelpers.b0Dmy = AppHelpers.b_Reg(2, z1AppId, "app", "eus", AppHelpers.q_PwdEnc(2, .EvrUserCount.ToString(), False), 0, "")
            AppHelpers.b0Dmy = AppHelpers.b_Reg(2, z1AppId, "app", "ekd", AppHelpers.q_PwdEnc(2, .EvrKind.ToString(), False), 0, "")
            ' This changes the in-memory edition to "pro" as well as the stored one. aZza_Set's
            ' Select matches only "hyp", so the edition must be read back through
            ' aZza_RegGet(False) before aZza_Set runs again.
            If .IsProEdition Then .EvrEdition = "pro"
            AppHelpers.b0Dmy = AppHelpers.b_Reg(2, z1AppId, "app", "eed", AppHelpers.q_PwdEnc(2, .EvrEdition, False), 0, "")
            AppHelpers.b0Dmy = AppHelpers.b_Reg(2, z1AppId, "app", "apn", AppHelpers.q_PwdEnc(2, .EvrAppName, False), 0, "")
            AppHelpers.b0Dmy = AppHelpers.b_Reg(2, z1AppId, "app", "sid", AppHelpers.q_PwdEnc(2, .SkyAppName, False), 0, "")
            AppHelpers.b0Dmy = AppHelpers.b_Reg(2, z1AppId, "app", "mry", .SkyMemberIdFlag.ToString(), 0, "")
            AppHelpers.b0Dmy = AppHelpers.b_Reg(2, z1AppId, "app", "sus", AppHelpers.q_PwdEnc(2, .SkyUserCount.ToString(), False), 0, "")
            AppHelpers.b0Dmy = AppHelpers.b_Reg(2, z1AppId, "app", "skd", AppHelpers.q_PwdEnc(2, .SkyKind.ToString(), False), 0, "")
            If .IsProEdition Then .SkyEdition = "pro"
            AppHelpers.b0Dmy = AppHelpers.b_Reg(2, z1AppId, "app", "sed", AppHelpers.q_PwdEnc(2, .SkyEdition, False), 0, "")
            AppHelpers.b0Dmy = AppHelpers.b_Reg(2, z1AppId, "app", "grp", .nGrpNow.ToString(), 0, "")
            AppHelpers.b0Dmy = AppHelpers.b_Reg(2, z1AppId, "app", "mdi", .nMdiWin.ToString(), 0, "")
            AppHelpers.b0Dmy = AppHelpers.b_Reg(2, z1AppId, "app", "lft", .MdiLeft.ToString(), 0, "")
            AppHelpers.b0Dmy = AppHelpers.b_Reg(2, z1AppId, "app", "top", .nMdiTop.ToString(), 0, "")
            AppHelpers.b0Dmy = AppHelpers.b_Reg(2, z1AppId, "app", "wid", .MdiWidth.ToString(), 0, "")
            AppHelpers.b0Dmy = AppHelpers.b_Reg(2, z1AppId, "app", "hei", .MdiHeight.ToString(), 0, "")
        End With
    End Sub

    ''' <summary>
    ''' Works out feature flags and limits in three layers. First everything is switched off and the
    ''' base limits are set. Then the edition applies: "hyp" turns most features on, with pro
    ''' raising limits further, and "lit" lowers limits. Finally the trial state cuts limits down
    ''' hard. The current group is then clamped to the group limit and the barcode names are filled.
    ''' An edition other than "hyp" or "lit" keeps the base limits with every feature off.
    ''' </summary>
    Private Sub aZza_Set()
        Dim bTrial As Boolean = False
        Dim qEdi As String = ""

        ' FormMagnification is 0 until this sets it.
        FormMagnification = 0.95
        With AppModule.FeatureFlags
            .bAgeYearS = False
            .Barcode = False
            .Browse = False
            .Change = False
            .Exclude = False
            .InputFile = False
            .Mail = False
            .bMap = False
            .MailList = False
            .MailLayout = False
            .Move = False
            .bNot = False
            .Password = False
            .SearchMagnify = False
            .Signature = False
            .Schedule = False
            .Telephone = False
            .bZipAdr = False
        End With
        ' Base limits for editions with no Select branch. "hyp" keeps these unless IsProEdition
        ' raises some of them.
        With AppModule.o1Max
            .nAahRowS = 300
            .nAasRowS = 10000
            .ClaimLimit = 0
            .GroupLimit = 10
            .nImgS = 15
            .JumpAasLimit = 100
            .JumpPreviousLimit = 10
            .MasterLimit = 50000
            .nPdfS = 5
            .ProfileLimit = 8
            .ExpandLimit = 15
        End With
        KtaCount = 10
        KtaLimit = CDec("9999999999.9999")
        ' The Windows version range and build ceiling read by bSrt_WinVer during the update steps
        ' of both flows, with q1WinOsx as the text it is given.
        j1WinVerL = CDec("10.0")
        j1WinVerH = CDec("10.0")
        WinBuildLow = 0
        WinBuildHigh = 19043
        q1WinOsx = "日本語 Windows 10(大型アップデート考慮制限)"

        ' The edition and trial state come from the Evr fields or the Sky fields depending on
        ' Kind. Trial means EvrKind 0 or SkyKind 0, and any other Kind leaves the edition empty
        ' and trial off.
        With AppModule.Account
            Select Case .Kind
                Case "evr"
                    qEdi = .EvrEdition
                    bTrial = (.EvrKind = 0)
                Case "sky"
                    qEdi = .SkyEdition
                    bTrial = (.SkyKind = 0)
            End Select
        End With

        ' "hyp" switches on every flag except bNot and Telephone, which only a pro account gets.
        Select Case qEdi
            Case "hyp"
                With AppModule.FeatureFlags
                    .bAgeYearS = True
                    .Barcode = True
                    .Browse = True
                    .Change = True
                    .Exclude = True
                    .InputFile = True
                    .Mail = True
                    .bMap = True
                    .MailList = True
                    .MailLayout = True
                    .Move = True
                    .Password = True
                    .SearchMagnify = True
                    .Signature = True
                    .Schedule = True
                    .bZipAdr = True
                End With
                If AppModule.Account.IsProEdition = True Then
                    With AppModule.FeatureFlags
                        .bNot = True
                        .Telephone = True
                    End With
                    With AppModule.o1Max
                        .nAasRowS = 20000
                        .ClaimLimit = 5
                        .GroupLimit = 30
                        .nImgS = 21
                        .nPdfS = 10
                        .ExpandLimit = 30
                    End With
                End If
            ' "lit" changes limits only, so all feature flags stay off. For example, GroupLimit
            ' becomes 3 and nPdfS 0.
            Case "lit"
                With AppModule.o1Max
                    .nAahRowS = 100
                    .nAasRowS = 3000
                    .GroupLimit = 3
                    .nImgS = 4
                    .MasterLimit = 10000
                    .nPdfS = 0
                    .ProfileLimit = 8
                    .ExpandLimit = 5
                End With
        End Select

        ' Applied last, so it overrides the edition values. A "hyp" trial keeps its features
        ' except mail list, mail layout and move, but gets GroupLimit 1, 10 rows and no images or
        ' PDFs.
        If bTrial Then
            With AppModule.FeatureFlags
                .MailList = False
                .MailLayout = False
                .Move = False
            End With
            With AppModule.o1Max
                .nAahRowS = 10
                .nAasRowS = 10
                .ClaimLimit = 0
                .GroupLimit = 1
                .nImgS = 0
                .MasterLimit = 10
                .nPdfS = 0
                .ProfileLimit = 1
                .ExpandLimit = 5
            End With
        End If

        ' A group outside 1 to GroupLimit is reset to 1. For example, a stored group 5 under "lit"
        ' (GroupLimit 3) becomes 1, and under trial any group other than 1 does.
        Select Case AppModule.Account.nGrpNow
            Case 1 To AppModule.o1Max.GroupLimit
            Case Else
                AppModule.Account.nGrpNow = 1
        End Select

        ' Eight names in slots 1 to 8, matching BarcodeSize and the default BarcodeComboIndex 8.
        ' Slots 0 and 9 stay unset.
        BarcodeNames(1) = "EAN_8(JAN8)"
        BarcodeNames(2) = "EAN_13(JAN13)"
        BarcodeNames(3) = "Code39"
        BarcodeNames(4) = "Code_128_A(Code128)"
        BarcodeNames(5) = "Code25intlv(ITF)"
        BarcodeNames(6) = "Codabar(NW7)"
        BarcodeNames(7) = "QRCode"
        BarcodeNames(8) = "JapanesePostal(郵便バーコード)"
    End Sub

    ''' <summary>
    ''' Builds the server table used by the Sky transfer methods. ReDim discards earlier entries and
    ''' sizes the table 0 to 3, and only entries 1 and 2 are filled. Entry 1 gets the full set of
    ''' paths, the file list and the data-server count. Entry 2 gets only its data path and login.
    ''' </summary>
    Private Sub aZza_Sky()
        Dim i As Integer = 0
        Dim nOfs As Integer = 4

        ReDim SkyManager.ServerInfos(3)
        With SkyManager.ServerInfos(1)
            .qFtpRot = FtpRoot
            .qFtpAco = z1FtpKob6Aco
            .qFtpLog = z1FtpKob6Log
            .qFtpTpl = z1FtpKob6Tpl
            .qUrlAco = z1UrlSkyAco
            ' Copies the temporary folder chosen by aZza_Ini. That is why MainSky calls this after
            ' aZza_Ini.
            .qFolTmp = AppModule.Account.qFolTmp
            .HeaderFile = FileData
            ' With nOfs 4 this gives 34 file slots, and the array is sized 0 to 35. Slots 1 to 3
            ' hold the group, class and mail files, slots 4 to 34 hold the 31 data files for i = 0
            ' to 30, and slot 0 stays unset.
            .nFilNewS = 30 + nOfs
            .qFilNewA = New String(.nFilNewS + 1) {}
            .qFilNewA(1) = FileGroup
            .qFilNewA(2) = FileClass
            .qFilNewA(3) = FileMail
            ' Each data file name is FileData, then 1000 + i passed through q_StrRit with length
            ' 3, then ".mdb". The 1000 offset gives every i the same four-digit source before the
            ' trim.
            For i = 0 To 30
                .qFilNewA(i + nOfs) = FileData & AppHelpers.q_StrRit((1000 + i).ToString(), 3, 0) & ".mdb"
            Next
            ' The data-server count is stored only on entry 1, and its value of 2 matches the two
            ' entries filled here.
            .nFtpDatS = z1FtpDatS
            .qFtpDat = z1FtpKob6Dat01
            .FtpLogin = z1FtpLgi01
            .FtpPassword = z1FtpPwd01
        End With
        ' Entry 2 has no template, account or log paths. Callers that need those, such as
        ' TrySetSkyFree and nSky_Use in MainSky, read entry 1 directly.
        With SkyManager.ServerInfos(2)
            .qFtpDat = z1FtpKob6Dat02
            .FtpLogin = z1FtpLgi02
            .FtpPassword = z1FtpPwd02
        End With
    End Sub

End Module
