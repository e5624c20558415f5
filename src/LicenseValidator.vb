' Decodes an entered code with AppHelpers.b_XsvDec and turns it into display text, an expiry value
' and a status code. ValidateCustomCode matches the decoded lock code against its own table of
' customisation codes. nZzx_Pay instead collects one feature line for each AppHelpers.q0XsvPayA
' code found in it. Both return 0 if decoding fails, -1 if nothing matches, -2 if the expiry is
' nonzero and earlier than AppHelpers.n_Dte("now"), and 1 otherwise, and they pass results back
' through their ByRef arguments.
Option Strict Off
Option Explicit On
Module LicenseValidator
    '========================< ValidateCustomCode >
    ' 機能      : サービス契約マスタのデータを取得するための関数
    ' 返り値    : 異常：負の値
    '               正常：サービス番号
    Function ValidateCustomCode(qCodCst As String,
                      ByRef qRetIdx As String, ByRef nRetLmt As Integer,
                      ByRef qRetDsp As String) As Integer
        Dim ii As Integer
        Dim nFlg As Integer
        Dim nLmt As Integer
        Dim qMsg As String = ""
        Dim Sx As String = ""
        Dim qCodLck As String = ""
        Dim qOyaCst As String = ""

        ' The table is filled and searched from index 1 to nMax, so a new entry needs nMax raised
        ' and both qCode and qSvo set at that index.
        Dim nMax As Integer = 2
        Dim qSvo(nMax + 1) As String
        Dim qCode(nMax + 1) As String

        qCode(1) = "x01"
        qSvo(1) = "●テスト様仕様" & vbNewLine _
               & vbNewLine _
               & "○テスト1" & vbNewLine _
               & "○テスト2" & vbNewLine _
               & "○テスト3"

        qCode(2) = "x10"
        qSvo(2) = "●サンプル技研様仕様" & vbNewLine _
               & vbNewLine _
               & "○「初期メニュー（スカイ）」に、臨時的なカスタマイズ開発コード入力を設置" & vbNewLine _
               & "○「初期メニュー（エバー）」に、特別なボタンを設置" & vbNewLine _
               & "○「基本入力」の右に自由入力欄設置"


        ' From the decoded fields, qCodLck selects the table entry and qOyaCst carries the expiry
        ' value.
        If AppHelpers.b_XsvDec(qCodCst, nFlg, Sx, qOyaCst, qCodLck) Then
        Else
            ' No return value is set on this path, so the caller gets 0 and the ByRef outputs keep
            ' whatever they held.
            Exit Function
        End If

        '****************************************************************
        ' 復号変換したコードから必要な情報を取り出す
        '****************************************************************
        For ii = 1 To nMax
            ' An exact match is needed: a decoded qCodLck of "x10" picks entry 2 and ends the
            ' loop.
            If qCode(ii) = qCodLck Then
                nLmt = AppHelpers.n_Cchg(qOyaCst)

                qMsg = qSvo(ii)
                ' A zero limit means no expiry, so no date line is added and the expiry test below
                ' is skipped.
                If nLmt Then
                    qMsg = qMsg & vbNewLine & "【有効期限： " & AppHelpers.q_Dte(nLmt, False, 11) & " 】"
                End If
                qRetIdx = qCodLck
                nRetLmt = nLmt
                qRetDsp = qMsg
                Exit For
            End If
        Next

        '****************************************************************
        ' 警告チェック
        '****************************************************************
        If qRetIdx = "" Then
            ' Only an empty qRetIdx marks the case where no table entry matched.
            ValidateCustomCode = -1
        Else
            ' Unlike nZzx_Pay, an expired code here still leaves its index, limit and text in the
            ' ByRef outputs.
            If (nRetLmt <> 0) And (nRetLmt < AppHelpers.n_Dte("now")) Then
                ValidateCustomCode = -2
            Else
                ValidateCustomCode = 1
            End If
        End If
    End Function

    '========================< zzx_Pay >
    ' 機能      : サービス支払マスタのデータを取得するための関数
    ' 返り値    : 異常：負の値
    '               正常：サービス番号
    '===============================================================
    Function nZzx_Pay(qCodPay As String,
                      ByRef qRetIdx As String, ByRef nRetLmt As Integer,
                      ByRef qRetDsp As String) As Integer

        Dim bCheck As Boolean
        Dim nFlg As Integer
        Dim cLck As Integer
        Dim ii As Integer
        Dim qMsg As String
        Dim qCodLck As String = ""
        Dim qDat2 As String = ""
        Dim qDatL As String = ""

        '****************************************************************
        ' 代表コードの検索と取得
        '****************************************************************
        If AppHelpers.b_XsvDec(qCodPay, nFlg, qDatL, qDat2, qCodLck) Then
        Else

            Exit Function
        End If

        '****************************************************************
        ' 復号変換したコードから必要な情報を取り出す
        '****************************************************************
        qMsg = ""
        ' The test below looks for a substring, not an exact match: a qCodLck holding both "Sx1"
        ' and "★" adds both lines, in q0XsvPayA order.
        For ii = 1 To AppHelpers.n0XsvPayS

            '****************************************
            ' レベルリストにコードが含まれているか確認
            '****************************************
            If InStr(qCodLck, AppHelpers.q0XsvPayA(ii)) = 0 Then
            Else
                bCheck = True
                ' A listed code without a Case here still sets bCheck but adds no text.
                Select Case AppHelpers.q0XsvPayA(ii)
                    Case "Sx0"
                        qMsg = qMsg & "○弊社サーバー送信（1メール単位）機能" & vbNewLine
                    Case "Sx1"
                        qMsg = qMsg & "○弊社サーバー一括送信（一日最大300メール）機能" & vbNewLine
                    Case "Sx2"
                        qMsg = qMsg & "○弊社サーバー一括送信（一日最大600メール）機能" & vbNewLine
                    Case "Sx3"
                        qMsg = qMsg & "○弊社サーバー一括送信（一日最大1,000メール）機能" & vbNewLine

                    Case "★"
                        qMsg = qMsg & "○★" & vbNewLine

                End Select
            End If
        Next

        '****************************************************************
        ' 警告チェック
        '****************************************************************
        If Not bCheck Then
            nZzx_Pay = -1

        Else
            '****************************************
            ' 有効期限
            '****************************************
            cLck = AppHelpers.n_Cchg(qDat2)
            If cLck Then
                If (cLck <> 0) And (cLck < AppHelpers.n_Dte("now")) Then
                    ' This returns before the ByRef outputs are written, so an expired code gives
                    ' -2 and leaves the caller's values untouched.
                    Return -2
                End If
                qMsg = qMsg & "【有効期限： " & AppHelpers.q_Dte(cLck, False, 11) & " 】"
            End If

            '****************************************
            ' マスタから有効データを取得
            '****************************************
            qRetIdx = qCodLck
            nRetLmt = cLck
            qRetDsp = qMsg

            Return 1
        End If
    End Function
End Module
