''' <summary>
''' Lets the user choose or type a search string and records it in the shared search state held by
''' AppModule.FindCurrent. On Load the form is styled and the help tooltip is set. On Shown the
''' combo box is filled from the eight history slots, and the IME mode and fuzzy check box are
''' restored from AccessRowExporter.Ini. The search button checks the text, pushes it onto the
''' history, saves the fuzzy flag and closes the form, so callers read the result from FindCurrent
''' and Ini rather than from a return value; the close button changes neither.
''' </summary>
Public Class SearchForm
    '------------------------------------------------------------------------------
    '   定数定義
    '------------------------------------------------------------------------------
    Const z2FrmTtl As String = "検索"
    Const z2FrmMsg As String = "　検索する文字を入力し、検索開始してください。"

    '==============================================================================
    '   初期処理                                                                    
    '==============================================================================
    '------------------------------------------------------------------------------
    '   初期処理：Form
    '------------------------------------------------------------------------------
    Private Sub SearchForm_Load(ByVal suOD As System.Object,
                          ByVal suEA As System.EventArgs) Handles MyBase.Load
        AppHelpers.a_FrmHid(Me, True)
        ' Only styling and the tooltip are done here, while the controls are filled later in
        ' Shown.
        aFnd_Prp()
    End Sub
    Private Sub SearchForm_Shown(ByVal suOD As Object,
                           ByVal suEA As System.EventArgs) Handles MyBase.Shown

        ' Items are added without clearing the list first, which is fine because Shown is raised
        ' only once for each form instance.
        aFnd_SetCon()                                                               'コントロール設定

        AppHelpers.a_FrmCtr(Me, False)                                              'ﾌｫｰﾑ画面中央表示

        SearchCombo.Focus()                                                         'カーソル→検索する文字
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub
    '==============================================================================
    '   終了処理                                                                    
    '==============================================================================
    '------------------------------------------------------------------------------
    '   閉じるボタン
    '------------------------------------------------------------------------------
    Private Sub BtnClo1_Click(ByVal suOD As System.Object, _
                              ByVal suEA As System.EventArgs) Handles BtnClo1.Click
        Me.Close()
    End Sub

    '==============================================================================
    '　メイン処理　
    '==============================================================================
    '------------------------------------------------------------------------------
    '　検索開始ボタン
    '------------------------------------------------------------------------------
    Private Sub BtnFnd1_Click(ByVal suOD As System.Object, _
                             ByVal suEA As System.EventArgs) _
                                        Handles BtnFnd1.Click
        ' All validation, history handling and closing happen in aFnd_Fnd, so this button does
        ' nothing else.
        aFnd_Fnd()
    End Sub
    '------------------------------------------------------------------------------
    '　ヘルプボタン
    '------------------------------------------------------------------------------
    Private Sub HelpButton_Click(ByVal suOD As System.Object, _
                              ByVal suEA As System.EventArgs) Handles HelpButton.Click
        Dim Frm1 As System.Windows.Forms.Form = Me
        AppModule.ShowHelp(Frm1, "fnd1")
    End Sub

    '==============================================================================
    '   サブルーチン                                                                
    '==============================================================================
    '------------------------------------------------------------------------------
    '   ローカルサブルーチン
    '------------------------------------------------------------------------------
    '------------------------------------------------------------------------------
    '　 検索開始
    '------------------------------------------------------------------------------
    Private Sub aFnd_Fnd()
        Dim FndStr As String = SearchCombo.Text

        ' On empty text the user gets a message and focus back, and the method returns without
        ' closing the form or touching the history, so they can retry; a string of only spaces is
        ' not caught by this check.
        If FndStr = "" Then
            AppHelpers.q0Msg = "検索する文字が入力されていません。"
            AppHelpers.q0Ttl = "■ 検索 ■"
            'mon(suPTN, msg, ttl, ACT, Gcls, HLP)
            AppHelpers.n0Dmy = MessageDialog.n_MsgBox(3, AppHelpers.q0Msg, AppHelpers.q0Ttl, 10, True)
            SearchCombo.Focus()                                         'ｶｰｿﾙ→検索する文字
            Exit Sub
        End If
        With AppModule.FindCurrent
            ' Set on every non-empty search, even when the history below does not change.
            .Enabled = True                                             'ENTERKEY
            '検索履歴を1つずつずらし、先頭に今回の文字をセット
            If FndStr <> .FindKey1 Then
                .FindKey8 = .FindKey7
                .FindKey7 = .FindKey6
                .FindKey6 = .FindKey5
                .FindKey5 = .FindKey4
                .FindKey4 = .FindKey3
                .FindKey3 = .FindKey2
                .FindKey2 = .FindKey1
                .FindKey1 = FndStr
            End If
        End With

        ' The fuzzy flag is written back only on this successful path, so closing without
        ' searching keeps the previous setting.
        AccessRowExporter.Ini.FindFuzzyEnabled = FuzzyCheckBox.Checked        'JOB#15654 20191204
        Me.Close()                                                              '閉じる
    End Sub
    '------------------------------------------------------------------------------
    '   プロパティセット
    '------------------------------------------------------------------------------
    Private Sub aFnd_Prp()
        Dim Frm1 As System.Windows.Forms.Form = Me
        ' Passes the form title and the status-bar guidance message defined in the constants
        ' above.
        AppModule.ApplyFormStyle(Frm1, StatusText, z2FrmTtl, z2FrmMsg)

        AppHelpers.a_TolTip(HelpButton, "表示しているウインドウのヘルプを表示します", 500, 5000)
    End Sub

    '------------------------------------------------------------------------------
    '   コントロール設定
    '------------------------------------------------------------------------------
    Private Sub aFnd_SetCon()
        ' Used as the Select Case value, so the comparison below is simply whether the saved IME
        ' setting is True.
        Dim bBug As Boolean = True                                              '初期値:INIﾃﾞｰﾀ無し時の値

        With SearchCombo
            With .Items                                                         '初期値
                ' Empty slots are skipped, so the list keeps the FindKey1 to FindKey8 order,
                ' newest first, with any gaps closed up.
                If Not AppModule.FindCurrent.FindKey1 = "" Then
                    .Add(AppModule.FindCurrent.FindKey1)
                End If
                If Not AppModule.FindCurrent.FindKey2 = "" Then
                    .Add(AppModule.FindCurrent.FindKey2)
                End If
                If Not AppModule.FindCurrent.FindKey3 = "" Then
                    .Add(AppModule.FindCurrent.FindKey3)
                End If
                If Not AppModule.FindCurrent.FindKey4 = "" Then
                    .Add(AppModule.FindCurrent.FindKey4)
                End If
                If Not AppModule.FindCurrent.FindKey5 = "" Then
                    .Add(AppModule.FindCurrent.FindKey5)
                End If
                If Not AppModule.FindCurrent.FindKey6 = "" Then
                    .Add(AppModule.FindCurrent.FindKey6)
                End If
                If Not AppModule.FindCurrent.FindKey7 = "" Then
                    .Add(AppModule.FindCurrent.FindKey7)
                End If
                If Not AppModule.FindCurrent.FindKey8 = "" Then
                    .Add(AppModule.FindCurrent.FindKey8)
                End If
            End With
            ' Preselects the most recent search, or leaves the box empty when there is no history
            ' yet.
            .Text = AppModule.FindCurrent.FindKey1
            ' A saved True turns the IME on for typing, and any other value turns it off.
            Select Case AccessRowExporter.Ini.FindImeEnabled
                Case bBug   'INIにﾃﾞｰﾀ無しの時、bBugはTrue
                    .ImeMode = System.Windows.Forms.ImeMode.On
                Case Else
                    .ImeMode = System.Windows.Forms.ImeMode.Off
            End Select
        End With

        ' Restores the value that aFnd_Fnd last saved, so the check box carries over between
        ' openings.
        FuzzyCheckBox.Checked = AccessRowExporter.Ini.FindFuzzyEnabled

    End Sub
End Class
