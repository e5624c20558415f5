' Shortcut key guide dialog: Load runs a_FrmHid and then aGrj_Prp for the form style, tooltip and
' grid setup, Shown positions the form and focuses the close button, and the two buttons close it
' or open help topic "sht1".
Option Explicit On

Public Class ShortcutGuideForm

    Const z2FrmTtl As String = "ショートカットキーガイド"
    Const z2FrmMsg As String = "　ショートカットキーガイドを表示しています。"

    '終了時（処理なし）
    Private Sub ShortcutGuideForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
    End Sub

    '起動時（画面サイズ＆位置指定）
    Private Sub ShortcutGuideForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        AppHelpers.a_FrmHid(Me, True)
        aGrj_Prp()
    End Sub

    '表示／アクティブ時（画面中央表示＆初期カーソル）
    Private Sub ShortcutGuideForm_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' Runs in Shown rather than Load, so it acts only after all the setup in aGrj_Prp has
        ' finished.
        AppHelpers.a_FrmCtr(Me, False)
        BtnClo1.Focus()                                     '初期カーソル
        Cursor = Cursors.Default
    End Sub

    '「閉じる」ボタンクリック時（画面を終了する）
    Private Sub BtnClo1_Click(sender As Object, e As EventArgs) Handles BtnClo1.Click
        Me.Close()
    End Sub

    '「Help」ボタンクリック時（Ver.9追加）（ヘルプを表示する）
    Private Sub HelpButton_Click(sender As Object, e As EventArgs) Handles HelpButton.Click
        AppModule.ShowHelp(Me, "sht1")
    End Sub

    '画面の初期プロパティーを設定
    Private Sub aGrj_Prp()
        '画面共通
        AppModule.ApplyFormStyle(Me, StatusLabel, z2FrmTtl, z2FrmMsg)
        '-----ShortcutSpreadスプレッドのプロパティー-----
        AppHelpers.a_TolTip(HelpButton, "表示しているウインドウのヘルプを表示します", 500, 5000)
        SpreadHelper.aXss_Ini(ShortcutSpread, 2, True, True, True, False, False, False, False)

        ' Called after aXss_Ini, so it acts on ShortcutSpread once the grid is already set up.
        AppModule.ClearSpreadColors(ShortcutSpread, 1, 1)

    End Sub

End Class
