' Lays out one page per sheet of labels, or a single postcard, into a C1 print document, drawing
' one data row from the result spreadsheet per label cell. Settings come from a print-profile
' spreadsheet through bZzp_PrfGet, which fills the shared record o0PrfT that each caller reads
' right after. PrintAndCheckPages calls aZzp_Prf to walk rows from CurrentRange.StartPage to nEnd,
' placing each in the grid. For each cell, aZzp_Tak draws the frame and aZzp_Dat sends every field
' to barcode, postal-code box or text output. The module fields for page size, print origin and
' default font are set by aZzp_Prf, which must therefore run before the drawing routines.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Module PrintLayout
	'================================================================================
	' 機能        Ｐｒｏｃｅｄｕｒｅ　─　印刷出力／プレビュー
	'
	' 関数名  型  機能
	' PrintAndCheckPages    Sub  印刷出力／プレビュー
	' aZzp_Prf    Sub  印刷出力／プレビュー
	' aZzp_Tak    Sub  タック枠印刷
	' aZzp_Dat    Sub  データ印刷
	' aZzp_PostFlame  Sub  データ印刷　─　郵便番号枠
	' aZzp_PostSet    Sub      ┗　郵便番号設定
	' aZzp_PostStamp  Sub  データ印刷　─　はがき郵便マーク等
	' aZzp_Bcd    Sub  データ印刷　─　バーコード
	' aZzp_OutTxt Sub  データ印刷　─　文字印刷
	' bZzp_PrfGet Bool  プロフィール取得　─　基本設定
	'
	' 名称        内容
	' CurrentRange.StartPage   印刷開始ページ番号
	' CurrentRange.nEnd   印刷終了ページ番号
	'
	' 引数
	'  PrintLayout.aZzp_???(ByRef oXpv As C1.WIN.C1Preview.C1PrintPreviewControl, _
	'               ByRef oXpd As C1.C1Preview.C1PrintDocument)
	'================================================================================
	''
	' 印刷制御情報
	Public Structure PrnStr
		Dim IsExecuted As Boolean    ' 印刷実行フラグ
		Dim FlowKind As Integer    ' 印刷種類（1固定）
		''' <summary>
		''' 1-based number of the first data row to print; aZzp_Prf starts its counter one below
		''' this because it increments before use.
		''' </summary>
		Dim StartPage As Integer    ' 印刷開始ページ番号
		''' <summary>
		''' Last data row to print, inclusive; when the counter passes it, page layout stops.
		''' </summary>
		Dim nEnd As Integer    ' 印刷終了ページ番号
		Dim CopyStart As Integer   ' 印刷部数
		''' <summary>
		''' 1-based label position on the first page, counted left to right and then top to bottom;
		''' a value of 1 or less starts at the top-left cell.
		''' </summary>
		Dim nPos As Integer   ' 印刷ポジション
	End Structure

	''' <summary>
	''' Must be filled by the caller before PrintAndCheckPages; aZzp_Prf reads StartPage, nEnd and
	''' nPos from it.
	''' </summary>
	Public CurrentRange As PrnStr   ' 印刷制御情報Type


	''' <summary>
	''' Page width parsed from the document's page settings in aZzp_Prf, with 999 when parsing gives
	''' nothing usable; aZzp_OutTxt passes it to every text draw.
	''' </summary>
	Dim s2PprWid As Single = 0.0! ' メンバーページ幅
	Dim s2PprHei As Single = 0.0!   ' メンバーページ高
	''' <summary>
	''' Print origin: the margin origin plus the "印刷開始座標" offsets. Every label cell is offset from
	''' this point.
	''' </summary>
	Dim s2SttLft As Single = 0.0! ' メンバ印刷開始座標左上
	Dim s2SttTop As Single = 0.0!
	''' <summary>
	''' Default font for fields whose profile names none; set in aZzp_Prf and read by aZzp_OutTxt.
	''' </summary>
	Dim q2FntNme As String = ""
	''' <summary>
	''' Gap between postal-code digit boxes. aZzp_PostFlame uses it to size and draw the boxes, and
	''' aZzp_PostSet uses it to place digits in them, so both stay aligned.
	''' </summary>
	Dim z2PostGap As Single = 0.9   ' 郵便番号枠隙間


	' ***　印刷出力／プレビュー　***

	'********************************************************************************
	'* 処理概要     印刷出力／プレビュー
	'* 戻り値       なし
	'********************************************************************************
	Public Sub PrintAndCheckPages(ByRef oXpv As C1.Win.C1Preview.C1PrintPreviewControl, ByRef oXpd As C1.C1Preview.C1PrintDocument)

		' *********************
		' *  変数定義         *
		' *********************

		Dim nPgeS As Integer    ' ページ数（固定）

		' *********************
		' *  共通初期処理     *
		' *********************

		nPgeS = 0
		' nPgeS comes back as the number of pages the layout loop started.
		aZzp_Prf(oXpv, oXpd, nPgeS)  ' 印刷出力／プレビュー

		' ページ範囲判定
		If oXpd.Pages.Count > nPgeS Then
			' The document holds more pages than were laid out, so some content went past a page
			' edge and spilled onto extra pages. The user is warned to check the print settings.
			q0Msg = "「印刷値設定」の座標設定値等がページの許容範囲より大きいため、複数ページにまたがっている可能性があります。" & _
				vbCrLf & vbCrLf & "「印刷値設定」や Windows プリンタードライバーの設定等をご確認ください。"
			q0Ttl = "■ 印刷出力／プレビュー ■"
			n0Dmy = My.Forms.MessageDialog.n_MsgBox(3, q0Msg, q0Ttl, 30, True)
		End If

	End Sub


	' ***　データ印刷　─　帳票　***

	'********************************************************************************
	'* 処理概要     印刷出力／プレビュー
	'* 戻り値       なし
	'********************************************************************************
	Private Sub aZzp_Prf(ByRef oXpv As C1.Win.C1Preview.C1PrintPreviewControl, ByRef oXpd As C1.C1Preview.C1PrintDocument, ByRef nRetPgeS As Integer)

		' *********************
		' *  変数定義         *
		' *********************
		Dim bExt As Boolean, bHagaki As Boolean
		Dim nPgeS As Integer, nTakNos As Integer    ' タック枚数
		Dim nTakYS As Integer, nTakXS As Integer    ' タック数
		Dim nTakNow As Integer
		Dim nTakNowY As Integer, nTakNowX As Integer
		' 1-based data row number, also used as the spreadsheet row (minus one) in aZzp_Dat.
		Dim nAasNow As Integer    ' データ行カウンタ
		Dim nTakSttY As Integer    ' タック開始行
		Dim sTakHei As Single       ' タック高さ
		Dim sTakWid As Single       ' タック幅
		Dim sGapY As Single   ' タック間隔高
		Dim sGapX As Single   ' タック間隔幅
		' Filled by aXpv_Margin and used as the base that the start-coordinate offsets are added
		' to.
		Dim s4aslft As Single, s4astop As Single
		Dim qPprSiz As String, qPprTyp As String

		Dim qWrkDat As String, nWrk As Integer

		' *********************
		' *  共通初期処理     *
		' *********************

		'印刷原点
		Call aXpv_Margin(oXpv, s4aslft, s4astop, 0.0!, 0.0!, 0.0!, 0.0!)

		' プロフィール取得　基本設定
		If bZzp_PrfGet("共通フォント名") = True Then
			q2FntNme = o0PrfT.qDat
		End If
		' Falls back to a fixed font when the profile has no font setting or it is empty.
		If q2FntNme = "" Then
			q2FntNme = "ＭＳ Ｐゴシック"
		End If

		If bZzp_PrfGet("用紙") = True Then
			qPprSiz = o0PrfT.qDat
		End If

		' 2010/05/26
		If qPprSiz = "" Then
			' With no paper setting, the page is treated as A4 portrait.
			qPprSiz = "A4縦"
		End If

		' はがき取得
		If q_StrLft(qPprSiz, 2, 0) = "葉書" Then bHagaki = True

		' タック設定の取得
		If bZzp_PrfGet("型式") = True Then qPprTyp = o0PrfT.qDat
		' Label grid settings. Missing counts stay 0 and are raised to 1 below; missing sizes or
		' gaps stay 0, which stacks all cells at the origin.
		If bZzp_PrfGet("タック横数（枚）") = True Then nTakXS = (n_Cchg(o0PrfT.qDat))
		If bZzp_PrfGet("タック縦数（枚）") = True Then nTakYS = (n_Cchg(o0PrfT.qDat))
		If bZzp_PrfGet("タック1枚幅（mm）") = True Then sTakWid = (s_Cchg(o0PrfT.qDat))
		If bZzp_PrfGet("タック1枚高（mm）") = True Then sTakHei = (s_Cchg(o0PrfT.qDat))
		If bZzp_PrfGet("タック間横隙間（mm）") = True Then sGapX = (s_Cchg(o0PrfT.qDat))
		If bZzp_PrfGet("タック間縦隙間（mm）") = True Then sGapY = (s_Cchg(o0PrfT.qDat))


		If bZzp_PrfGet("印刷開始座標") = True Then
			s2SttLft = s4aslft + o0PrfT.sCoL
			s2SttTop = s4astop + o0PrfT.sCoT
		End If

		' A postcard is always one cell per page, whatever the label settings say.
		If bHagaki = True Then
			nTakXS = 1 : nTakYS = 1
		Else
			' Keeps the column count at 1 or more, because the start-position math below divides
			' and takes Mod by it.
			If nTakXS < 1 Then nTakXS = 1
			If nTakYS < 1 Then nTakYS = 1
		End If

		nTakNos = nTakXS * nTakYS  ' タック枚数を求める
		bExt = True
		Call aXpv_Ini(oXpd, bExt, AccessRowExporter.Local.bChkPaper, qPprSiz)

		With oXpd
			.StartDoc()       ' ドキュメント生成開始

			s2PprWid = 0.0!
			' The width text has its last two n_LenB units cut off before parsing, so a value like
			' "210mm" becomes 210. If nothing remains, or the parse gives 0 or less, 999 is used.
			qWrkDat = .PageLayout.PageSettings.Width.ToString
			nWrk = n_LenB(qWrkDat) - 2
			If nWrk > 0 Then
				qWrkDat = q_MidB(qWrkDat, 1, nWrk)
				s2PprWid = s_Cchg(qWrkDat)
			End If
			If s2PprWid <= 0.0! Then s2PprWid = 999.0!

			s2PprHei = 0.0!
			' Height is parsed the same way as width.
			qWrkDat = .PageLayout.PageSettings.Height.ToString
			nWrk = n_LenB(qWrkDat) - 2
			If nWrk > 0 Then
				qWrkDat = q_MidB(qWrkDat, 1, nWrk)
				s2PprHei = s_Cchg(qWrkDat)
			End If
			If s2PprHei <= 0.0! Then s2PprHei = 999.0!

			' Each pass lays out one page, then either finishes or opens the next page.
			Do
				nPgeS = nPgeS + 1

				' 印刷開始ポジションがタックの途中だった場合の処理 2010/07/09 -s
				nTakNow = 1 : nTakSttY = 1

				If nPgeS = 1 Then
					nAasNow = CurrentRange.StartPage - 1
					' Converts the linear start position into a column and row. Example: with 3
					' columns and nPos 5, column = 5 Mod 3 = 2 and row = (5+2)\3 = 2. With nPos 6,
					' Mod gives 0, which becomes column 3, and the row is (6+2)\3 = 2.
					If CurrentRange.nPos > 1 Then    ' 開始位置指定ありの場合
						nTakNow = (CurrentRange.nPos Mod nTakXS)
						If nTakNow = 0 Then nTakNow = nTakXS
						nTakSttY = (CurrentRange.nPos + (nTakXS - 1)) \ nTakXS
					End If
				End If
				' 2010/07/09 -e

				' タック印刷処理
				For nTakNowY = nTakSttY To nTakYS
					' The starting column applies only to the first row laid out, because nTakNow
					' is reset to 1 once a cell is printed.
					For nTakNowX = nTakNow To nTakXS    ' 最後だと、次のページに又がる
						nAasNow = nAasNow + 1

						' Leaving through AasEnd skips NewPage, so no blank trailing page is
						' added. If StartPage already exceeds nEnd, nothing is drawn and one page
						' is reported.
						If nAasNow > CurrentRange.nEnd Then
							GoTo AasEnd
						End If

						' Once a cell has been printed, later rows of this page and all later
						' pages start at column 1.
						nTakNow = 1 ' ｶｳﾝﾀリセット

						'タック枠印刷
						aZzp_Tak(oXpd, nTakXS, nTakYS, sTakHei, sTakWid, sGapX, sGapY, nTakNowX, nTakNowY)

						' タックデータ印刷
						aZzp_Dat(oXpd, nAasNow, nTakXS, nTakYS, sTakHei, sTakWid, sGapX, sGapY, nTakNowX, nTakNowY)

					Next    ' nTakNow
				Next    ' nTakNowY

				' Covers the case where the last row fills the final cell of a page. Stopping here
				' avoids an empty extra page.
				If nAasNow >= CurrentRange.nEnd Then Exit Do

				'次ページ印刷開始
				.NewPage()

			Loop

AasEnd:
			' Reported back so PrintAndCheckPages can compare it with the document's real page
			' count.
			nRetPgeS = nPgeS

			' ドキュメントの生成を完了する
			.EndDoc()

		End With

	End Sub

	' ***　タック枠印刷　***

	'********************************************************************************
	'* 処理概要     タック枠印刷
	'* 戻り値       なし
	'********************************************************************************
	Private Sub aZzp_Tak(ByRef oXpd As C1.C1Preview.C1PrintDocument, ByVal nTakXS As Integer, ByVal nTakYS As Integer, ByVal sTakHei As Single, ByVal sTakWid As Single, ByVal sGapX As Single, ByVal sGapY As Single, ByVal nColTak As Integer, ByVal nRowTak As Integer)

		' *********************
		' *  変数定義         *
		' *********************
		Dim bPrn As Boolean
		Dim nClrFla As Integer
		Dim nTakNowY As Integer    ' タックカウンタ
		Dim nTakNowX As Integer
		Dim sTakLeft As Single
		Dim sTakTop As Single
		Dim qClr As String
		Dim nClr(4) As Integer

		' プロフィール取得　タック枠設定
		bPrn = False
		qClr = ""
		' The frame profile holds an on/off flag in qDat and a colour string in qClr.
		If bZzp_PrfGet("タック枠") = True Then
			bPrn = b_Cchg(o0PrfT.qDat)
			qClr = o0PrfT.qClr
		End If

		' With frames disabled, nothing is drawn for the frame.
		If bPrn = False Then Exit Sub

		'val2int
		Try
			' The colour string is three 3-digit decimal fields, so "255000128" gives RGB(255, 0,
			' 128). A parse or RGB error is swallowed, and the colour stays 0.
			If qClr <> "" Then
				nClr(1) = n_Cchg(q_MidB(qClr, 1, 3))
				nClr(2) = n_Cchg(q_MidB(qClr, 4, 3))
				nClr(3) = n_Cchg(q_MidB(qClr, 7, 3))
				nClrFla = RGB(nClr(1), nClr(2), nClr(3))
			End If
		Catch ex As Exception
			'nop
		End Try

		' Steps one label width plus one gap for each column before nColTak. Column 1 adds
		' nothing; column 3 with width 60 and gap 2 adds 124. The row offset is found the same
		' way.
		sTakLeft = s2SttLft
		For nTakNowX = 1 To nTakXS
			If nTakNowX = nColTak Then Exit For

			sTakLeft = sTakLeft + sTakWid + sGapX
		Next
		sTakTop = s2SttTop
		For nTakNowY = 1 To nTakYS
			If nTakNowY = nRowTak Then Exit For

			sTakTop = sTakTop + sTakHei + sGapY
		Next

		' 枠印刷
		b0Dmy = bXpv_Box(oXpd, sTakLeft, sTakTop, sTakWid, sTakHei, nClrFla, -1, 0.5!, 0, "")    ' -1:塗り潰ししない


	End Sub

	' ***　帳票　***

	'********************************************************************************
	'* 処理概要     タックデータ印刷
	'* 戻り値       なし
	'********************************************************************************
	Private Sub aZzp_Dat(ByRef oXpd As C1.C1Preview.C1PrintDocument, ByVal nRowAas As Integer, ByVal nTakXS As Integer, ByVal nTakYS As Integer, ByVal sTakHei As Single, ByVal sTakWid As Single, ByVal sGapX As Single, ByVal sGapY As Single, ByVal nColTak As Integer, ByVal nRowTak As Integer)

		' *********************
		' *  変数定義         *
		' *********************
		Dim bPostNum As Boolean    ' 郵便番号配置あり
		' Set when the current field is the postal-code column, so it goes to the digit boxes
		' instead of plain text.
		Dim bOut3sw As Boolean
		Dim bNum As Boolean
		Dim nClass As Integer    ' 伝票区分
		Dim nTakNowY As Integer    ' タックカウンタ
		Dim nTakNowX As Integer
		Dim nCntr As Integer
		Dim sTakLeft As Single
		Dim sTakTop As Single
		Dim qWkZip As String
		Dim qDat As String, qDatExt As String, qTyp As String
		Dim oPrfZip As SpreadHelper.PrfStr
		' Filled by aZzp_PostFlame. Indexes 1–4 hold the left edge, top, single box width and box
		' height for the 3-digit and 4-digit groups.
		Dim sPosStk3(5) As Single   ' Point
		Dim sPosStk4(5) As Single   ' Point
		' Honorific suffixes, indexed 1–3 to match the three name headers.
		Dim qSirWrk(4) As String

		Dim sv As FarPoint.Win.Spread.SheetView = FormLauncher.ListWindow.ResultSpread.ActiveSheet    '高速化

		' Selects which header map in AccessRowExporter.Headers gives the spreadsheet columns; an
		' unset class uses map 1.
		nClass = o0GrpA(AppModule.Account.nGrpNow).nCla
		If nClass = 0 Then nClass = 1    ' 未設定の場合

		'座標基準
		sTakLeft = s2SttLft    ' 処理回数削減
		' Same cell-offset calculation as aZzp_Tak. Both must stay identical, or contents drift
		' away from their frames.
		For nTakNowX = 1 To nTakXS
			If nTakNowX = nColTak Then Exit For    ' 「>=」は使えない 次のページに又がる

			sTakLeft = sTakLeft + sTakWid + sGapX
		Next
		sTakTop = s2SttTop
		For nTakNowY = 1 To nTakYS
			If nTakNowY = nRowTak Then Exit For    ' 「>=」は使えない 次のページに又がる

			sTakTop = sTakTop + sTakHei + sGapY
		Next

		' Suffixes come from the copy-title set when that option is on, otherwise from the
		' person-title set.
		If AppModule.FeatureFlags.Signature Then
			If AccessRowExporter.Local.CopyTitleEnabled = True Then
				qSirWrk(1) = AccessRowExporter.Ini.CopyTitle1
				qSirWrk(2) = AccessRowExporter.Ini.CopyTitle2
				qSirWrk(3) = AccessRowExporter.Ini.CopyTitle3
			Else
				qSirWrk(1) = AccessRowExporter.Ini.PersonTitle1
				qSirWrk(2) = AccessRowExporter.Ini.PersonTitle2
				qSirWrk(3) = AccessRowExporter.Ini.PersonTitle3
			End If
		End If

		'郵便番号位置値の取得
		If bZzp_PrfGet("郵便切手／郵便番号枠") = True Then
			If b_Cchg(o0PrfT.qDat) = True Then
				Call aZzp_PostStamp(oXpd)    ' 切手等印刷      R4.10
				Call aZzp_PostFlame(oXpd, True, sPosStk3, sPosStk4)    '  郵便枠      R4.10
			End If
		End If
		'郵便番号配置
		If bZzp_PrfGet("郵便番号配置") = True Then
			If b_Cchg(o0PrfT.qDat) = True Then
				bPostNum = True
			End If
		End If

		'ポジションタイプの取得

		With sv    '高速化 2010/07/09
			' Slot numbers map to profile headings: 18 is the row number, 19–54 text fields 1–36,
			' 55–66 dates, 67–78 numbers, 79–90 checks, 91 barcode, and 93–97 history fields. For
			' example, 20 gives "<文字2>". Numeric slots set bNum so they print right-aligned.
			For nCntr = 18 To 97  ' データ数分ループ　R3.11
				bNum = False
				Select Case nCntr
					Case 18
						qTyp = "行"
					Case 19 To 54
						qTyp = "<文字" & (nCntr - 18).ToString & ">"
					Case 55 To 66
						qTyp = "<日付" & (nCntr - 54).ToString & ">"
					Case 67 To 78
						qTyp = "<数値" & (nCntr - 66).ToString & ">"
						bNum = True
					Case 79 To 90
						qTyp = "<チェック" & (nCntr - 78).ToString & ">"
					Case 91
						qTyp = "出力バーコード"
					Case 92
						' Slot 92 has no heading and is skipped.
						qTyp = ""
					Case 93
						qTyp = "履歴行数"
						bNum = True
					Case 94
						qTyp = "履歴チェック数"
						bNum = True
					Case 95
						qTyp = "履歴最後日付"
					Case 96
						qTyp = "履歴累計数値"
						bNum = True
					Case 97
						qTyp = "更新日"
				End Select

				If qTyp = "" Then GoTo ContDat
				If qTyp = "出力バーコード" Then
					GoTo DatBcd
				Else
					' データ印刷
					GoTo PrfDat
				End If

				'bar code print
DatBcd:
				' The barcode path leaves o0PrfT unshifted; aZzp_Bcd adds the cell offset itself.
				If bZzp_PrfGet(qTyp) = True Then  ' バーコード設定あり
					If b_Cchg(o0PrfT.qDat) = True Then
						'変数初期化＆
						qDat = ""
						' Index 8 builds a postal barcode from the zip column plus up to three
						' address columns. Any other index reads a ready-made barcode column.
						Select Case AccessRowExporter.Ini.BarcodeComboIndex    ' R12.10
							Case 8

								qWkZip = qXss_GetTxt(FormLauncher.ListWindow.ResultSpread, 1 + AccessRowExporter.Headers(nClass).HeaderZip1, nRowAas)
								' Address parts are read only when a zip exists. Header numbers of
								' 0 mean "no column" and are skipped, and parts are joined with
								' single spaces.
								If qWkZip <> "" Then
									If AccessRowExporter.Headers(nClass).HeaderAddress1 <> 0 Then
										qDatExt = qXss_GetTxt(FormLauncher.ListWindow.ResultSpread, 1 + AccessRowExporter.Headers(nClass).HeaderAddress1, nRowAas)
									End If
									If AccessRowExporter.Headers(nClass).HeaderAddress2 <> 0 Then
										qDatExt = qDatExt & " " & qXss_GetTxt(FormLauncher.ListWindow.ResultSpread, 1 + AccessRowExporter.Headers(nClass).HeaderAddress2, nRowAas)
									End If
									If AccessRowExporter.Headers(nClass).HeaderAddress3 <> 0 Then
										qDatExt = qDatExt & " " & qXss_GetTxt(FormLauncher.ListWindow.ResultSpread, 1 + AccessRowExporter.Headers(nClass).HeaderAddress3, nRowAas)
									End If
								End If
								qDat = q_PostBcd(qWkZip, qDatExt)   ' 郵便バーコード編集
							Case Else
								' With no barcode column mapped, qDat stays empty and nothing is
								' drawn.
								If AccessRowExporter.Headers(nClass).HeaderBarcode <> 0 Then
									qDat = qXss_GetTxt(FormLauncher.ListWindow.ResultSpread, 1 + AccessRowExporter.Headers(nClass).HeaderBarcode, nRowAas)
								End If
						End Select

						' バーコード印刷
						If qDat <> "" Then
							Call aZzp_Bcd(oXpd, qDat, sTakLeft, sTakTop)
						End If
					End If
				End If
				GoTo ContDat

PrfDat:    'データセット
				If bZzp_PrfGet(qTyp) = True Then  ' データ設定あり　R3.11
					If b_Cchg(o0PrfT.qDat) = True Then
						With o0PrfT  ' 　R12.10
							' *印刷位置座標加算
							.sCoL = .sCoL + sTakLeft
							.sCoT = .sCoT + sTakTop
							.sCoR = .sCoR + sTakLeft
							.sCoB = .sCoB + sTakTop

							Select Case nCntr
								Case 18
									' Row 7, for example, prints as "【7】".
									qDat = "【" & nRowAas.ToString & "】"
								Case 19 To 54
									' Sheet rows are 0-based, so data row nRowAas is sheet row
									' nRowAas-1. Slot nCntr reads column nCntr-18, so slots 19–90
									' read columns 1–72.
									qDat = sv.GetValue(nRowAas - 1, nCntr - 17 - 1)
								Case 55 To 66
									qDat = sv.GetValue(nRowAas - 1, nCntr - 17 - 1)
								Case 67 To 78
									qDat = sv.GetValue(nRowAas - 1, nCntr - 17 - 1)
								Case 79 To 90
									qDat = sv.GetValue(nRowAas - 1, nCntr - 17 - 1)

								Case 93
									' History slots read fixed columns: 93 reads column 73, 94–96
									' read columns 74–76, and 97 reads column 80.
									qDat = sv.GetValue(nRowAas - 1, 73)
								Case 94 To 96  ' データ数が追加になる毎に追加 R3.11
									qDat = sv.GetValue(nRowAas - 1, 74 + (nCntr - 94))
								Case 97
									qDat = sv.GetValue(nRowAas - 1, 80)
								Case Else
									qDat = ""
							End Select

							Select Case nCntr  ' 御芳名に敬称を付加   R4.08　R3.11
								Case 19 To 54

									If AppModule.FeatureFlags.Signature Then  ' R4.08
										' The field number nCntr-18 is compared with each name
										' header. A match appends the matching suffix, but only to
										' non-empty text.
										Select Case nCntr - 18
											Case AccessRowExporter.Headers(nClass).HeaderName1
												If qDat <> "" Then qDat = qDat & qSirWrk(1)
											Case AccessRowExporter.Headers(nClass).HeaderName2
												If qDat <> "" Then qDat = qDat & qSirWrk(2)
											Case AccessRowExporter.Headers(nClass).HeaderName3
												If qDat <> "" Then qDat = qDat & qSirWrk(3)
										End Select
									End If

									' The zip column is recognised by its field number and flagged
									' for box printing.
									If nCntr - 18 = AccessRowExporter.Headers(nClass).HeaderZip1 Then
										oPrfZip = o0PrfT
										bOut3sw = True
									End If
								Case Else
							End Select
						End With
						' aZzp_PostFlame with False only recomputes the box positions without
						' drawing, so aZzp_PostSet has coordinates. Clearing the flag makes the
						' following fields print as normal text.
						If bOut3sw = True And bPostNum = True Then
							' 郵便番号印刷
							Call aZzp_PostFlame(oXpd, False, sPosStk3, sPosStk4)    ' 番号枠      R4.10
							Call aZzp_PostSet(oXpd, qTyp, qDat, sPosStk3, sPosStk4)
							bOut3sw = False
						Else
							'通常印刷
							Call aZzp_OutTxt(oXpd, bNum, qDat)
						End If
					End If
				End If
ContDat:
			Next
		End With
	End Sub

	' ***　データ印刷　─　郵便番号枠　***

	'********************************************************************************
	'* 処理概要     郵便枠
	'* 戻り値       なし
	'********************************************************************************
	Private Sub aZzp_PostFlame(ByRef oXpd As C1.C1Preview.C1PrintDocument, ByVal bOutFla As Boolean, ByRef sRetPost3() As Single, ByRef sRetPost4() As Single)

		' *********************
		' *  変数定義         *
		' *********************
		Dim nClrFla As Integer
		Dim nLinClr As Integer    ' 郵便情報線色
		Dim sTakHei As Single    ' 郵便枠高さ
		Dim sTakWid As Single    ' 郵便枠幅
		Dim sTakLeft As Single
		Dim sP3rig As Single, sP3bot As Single
		Dim sLinSta As Single
		Dim sLinSiz As Single

		'プロフィール取得　郵便番号枠
		If bZzp_PrfGet("郵便番号前3桁枠") = True Then
			'prf
			With o0PrfT
				'色
				nClrFla = nXpv_Clr(.qClr)

				'郵便枠サイズ
				sTakWid = .sCoR - .sCoL
				' Three boxes share the frame width minus two gaps. Example: left 10, right 40,
				' gap 0.9 gives (30−1.8)/3 = 9.4 per box.
				sTakWid = (sTakWid - (z2PostGap * 2)) / 3
				sTakHei = .sCoB - .sCoT

				sTakLeft = .sCoL
				If bOutFla = True Then
					b0Dmy = bXpv_Box(oXpd, sTakLeft, .sCoT, sTakWid, sTakHei, nClrFla, -1, .sSiz, 0, "")
				End If
				' The next box starts one box width plus one gap to the right.
				sTakLeft = sTakLeft + sTakWid + z2PostGap
				If bOutFla = True Then    '枠印刷
					b0Dmy = bXpv_Box(oXpd, sTakLeft, .sCoT, sTakWid, sTakHei, nClrFla, -1, .sSiz, 0, "")
				End If

				sTakLeft = sTakLeft + sTakWid + z2PostGap
				If bOutFla = True Then    '枠印刷
					b0Dmy = bXpv_Box(oXpd, sTakLeft, .sCoT, sTakWid, sTakHei, nClrFla, -1, .sSiz, 0, "")
				End If
				' Right edge of the third box, where the connecting line starts.
				sP3rig = sTakLeft + sTakWid

				'連結線座標（中央）
				sP3bot = .sCoT + (sTakHei / 2)
				nLinClr = nClrFla    '線色
				sLinSiz = .sSiz
				' Returned layout: first-box left edge, top, one box's width and height.
				' aZzp_PostSet steps through the boxes from these.
				sRetPost3(1) = .sCoL
				sRetPost3(2) = .sCoT
				sRetPost3(3) = sTakWid
				sRetPost3(4) = sTakHei
			End With

		End If

		If bZzp_PrfGet("郵便番号後4桁枠") = True Then
			'prf
			With o0PrfT

				'色
				nClrFla = nXpv_Clr(.qClr)

				'郵便枠サイズ
				sTakWid = .sCoR - .sCoL
				' Four boxes share the width minus three gaps. A width of 40 gives (40−2.7)/4 =
				' 9.325.
				sTakWid = (sTakWid - (z2PostGap * 3)) / 4
				sTakHei = .sCoB - .sCoT

				' Left edge of the 4-digit group, where the connecting line ends.
				sLinSta = .sCoL
				sTakLeft = .sCoL
				If bOutFla = True Then
					b0Dmy = bXpv_Box(oXpd, sTakLeft, .sCoT, sTakWid, sTakHei, nClrFla, -1, .sSiz, 0, "")
				End If

				sTakLeft = sTakLeft + sTakWid + z2PostGap

				If bOutFla = True Then
					b0Dmy = bXpv_Box(oXpd, sTakLeft, .sCoT, sTakWid, sTakHei, nClrFla, -1, .sSiz, 0, "")
				End If

				sTakLeft = sTakLeft + sTakWid + z2PostGap

				If bOutFla = True Then
					b0Dmy = bXpv_Box(oXpd, sTakLeft, .sCoT, sTakWid, sTakHei, nClrFla, -1, .sSiz, 0, "")
				End If

				sTakLeft = sTakLeft + sTakWid + z2PostGap

				If bOutFla = True Then
					b0Dmy = bXpv_Box(oXpd, sTakLeft, .sCoT, sTakWid, sTakHei, nClrFla, -1, .sSiz, 0, "")
				End If

				sRetPost4(1) = .sCoL
				sRetPost4(2) = .sCoT
				sRetPost4(3) = sTakWid
				sRetPost4(4) = sTakHei
			End With
		End If


		' The line is drawn only when both groups were found. A group whose coordinate is exactly
		' 0 counts as missing.
		If sP3rig <> 0 And sLinSta <> 0 Then
			If bOutFla = True Then
				b0Dmy = bXpv_Lin(oXpd, sP3rig, sP3bot, sLinSta, sP3bot, nLinClr, sLinSiz, 0, "")
			End If
		End If


	End Sub

	'********************************************************************************
	'* 処理概要     郵便番号設定
	'* 戻り値       なし
	'********************************************************************************
	Private Sub aZzp_PostSet(ByRef oXpd As C1.C1Preview.C1PrintDocument, ByVal qHed As String, ByVal qZip As String, ByVal sPost3() As Single, ByVal sPost4() As Single)

		Dim nCntr As Integer, nCount As Integer, nNum As Integer
		Dim sp3lft As Single, sp3tp As Single
		Dim sp4lft As Single, sp4tp As Single

		Dim qWrk As String

		' Slots 1–7 hold the extracted digits. Slots past the digit count found stay unset and
		' draw nothing.
		Dim nZipCut(8) As String

		' 2010/05/26 郵便番号の桁数を限定する。
		For nCntr = 1 To Len(qZip)
			qWrk = q_StrMid(qZip, nCntr, 1, 0) ' 分割
			Select Case qWrk
				Case "1", "2", "3", "4", "5", "6", "7", "8", "9", "0", _
						 "１", "２", "３", "４", "５", "６", "７", "８", "９", "０"
					nCount = nCount + 1
					If nCount > 7 Then Exit For  ' 7桁まで
					nZipCut(nCount) = qWrk
				Case Else
			End Select
		Next

		' qHed is the zip field's own heading. Its profile supplies the font, size, colour and
		' styles for the digits.
		If bZzp_PrfGet(qHed) = True Then  '郵便番号枠ある

			With o0PrfT

				sp3lft = sPost3(1)    '左座標から
				' Bottom edge of the boxes, so each digit is drawn inside its box's rectangle.
				sp3tp = sPost3(2) + sPost3(4)  ' +sPost3(4)・郵便番号片下
				nNum = 1
				For nCntr = 1 To 3 ' R4.08 1開始

					b0Dmy = bXpv_TblTxt(oXpd, 5, sp3lft, sPost3(2), sp3lft + sPost3(3), sp3tp, nZipCut(nNum), .qFntNme, .sFntSiz, nXpv_Clr(.qClr), .bFntB, .bFntU, .bFntI, -1, 0, 0.5!, 0, "")

					' Advances by one box width plus the same gap aZzp_PostFlame used, so digits
					' stay centred in their boxes.
					sp3lft = sp3lft + sPost3(3) + z2PostGap   ' 次ポジ
					nNum = nNum + 1
				Next

				sp4lft = sPost4(1)    '左座標から
				sp4tp = sPost4(2) + sPost4(4)  ' 座標下
				' Digits 4–7 go into the four boxes of the second group.
				For nCntr = 4 To 7 ' R4.08 1開始
					b0Dmy = bXpv_TblTxt(oXpd, 5, sp4lft, sPost4(2), sp4lft + sPost4(3), sp4tp, nZipCut(nCntr), .qFntNme, .sFntSiz, nXpv_Clr(.qClr), .bFntB, .bFntU, .bFntI, -1, 0, 0.5!, 0, "")

					sp4lft = sp4lft + sPost4(3) + z2PostGap   ' 次ポジ
				Next

			End With


		End If

	End Sub

	'********************************************************************************
	'* 処理概要     郵便切手枠・はがき表示印刷
	'* 戻り値       なし
	'********************************************************************************
	Private Sub aZzp_PostStamp(ByRef oXpd As C1.C1Preview.C1PrintDocument)

		'********************
		' 変数定義         *
		'********************

		Dim sHaStCoL As Single
		Dim sHaStCoT As Single
		Dim sHaStWid As Single
		Dim sHaStHei As Single
		Dim sRotLft As Single
		Dim sRotTop As Single


		' Fixed sizes and positions in page units, independent of the profile and the label cell.
		' When called per label, the stamp box and captions repeat at the same spot.
		sHaStHei = 22.0!    ' 郵便枠高さ
		sHaStCoL = 11.0!    ' 前の箱の座標左
		sHaStCoT = 11.0!    ' 前の箱の座標上

		sHaStWid = 18.0!    ' 郵便枠幅
		sRotLft = 44.0!  ' 「郵便はがき」座標左
		sRotTop = 6.0!   ' 「郵便はがき」座標上


		'枠描画
		b0Dmy = bXpv_Box(oXpd, sHaStCoL, sHaStCoT, sHaStWid, sHaStHei, _
		RGB(128, 192, 128), _
		 RGB(224, 255, 224), 1.0!, 0, "")

		'文字描画「葉書」
		b0Dmy = bXpv_Txt(oXpd, False, sHaStCoL + 4.0!, sHaStCoT + 8.0!, -1.0!, "葉書", "ＭＳ Ｐゴシック", 14.0!, RGB(0, 192, 0), False, False, False, 0, "")

		'文字描画「日本郵便」
		b0Dmy = bXpv_Txt(oXpd, False, sHaStCoL + 3.0!, sHaStCoT + sHaStHei + 1.0!, -1.0!, "日本郵便", "ＭＳ Ｐゴシック", 9.0!, RGB(0, 192, 0), False, False, False, 0, "")

		'文字描画「郵便はがき」
		b0Dmy = bXpv_Txt(oXpd, False, sRotLft, sRotTop, -1.0!, "郵   便   は   が   き", "ＭＳ Ｐゴシック", 10.0!, RGB(240, 0, 0), False, False, False, 0, "")

	End Sub


	' ***　データ印刷　─　バーコード　***

	'********************************************************************************
	'* 処理概要     バーコード印刷
	'* 戻り値       なし
	'********************************************************************************
	Private Sub aZzp_Bcd(ByRef oXpd As C1.C1Preview.C1PrintDocument, ByVal qBcd As String, ByVal sAddX As Single, ByVal sAddY As Single)

		' *********************
		' *  変数定義         *
		' *********************
		'
		Dim sBcdLft As Single, sBcdTop As Single, sBcdWid As Single, sBcdHei As Single
		Dim biBcdImg As System.Drawing.Image

		' The image is built from the selected barcode type and the text.
		biBcdImg = AppModule.oZzc_BcdImg(AccessRowExporter.Ini.BarcodeComboIndex, qBcd)   ' R12.10 バーコードイメージ取得

		With o0PrfT
			' The profile rectangle is shifted by the cell origin here, because the barcode path
			' in aZzp_Dat does not shift o0PrfT.
			sBcdLft = sAddX + .sCoL
			sBcdTop = sAddY + .sCoT
			sBcdWid = .sCoR - .sCoL
			sBcdHei = .sCoB - .sCoT

			b0Dmy = bXpv_ImgImg(oXpd, biBcdImg, sBcdLft, sBcdTop, sBcdWid, sBcdHei, True, 0, "")
		End With



	End Sub


	' ***　データ印刷　─　文字印刷　***

	'********************************************************************************
	'* 処理概要     データ印刷　─　文字印刷
	'* 戻り値       なし
	'********************************************************************************
	Private Sub aZzp_OutTxt(ByRef oXpd As C1.C1Preview.C1PrintDocument, ByVal bRit As Boolean, ByVal qTxt As String)

		' *********************
		' *  変数定義         *
		' *********************
		Dim nClrFnt As Integer
		Dim sPosX As Single, sPosY As Single
		Dim sOutSiz As Single
		Dim qFntNme As String

		With o0PrfT

			sPosY = .sCoT

			' Right-aligned text is anchored at the field's right edge; other text is anchored at
			' its left edge.
			If bRit = True Then         ' 右寄せ
				sPosX = .sCoR           ' 右寄せの場合は右座標をセット
			Else
				sPosX = .sCoL
			End If

			' Falls back to the module default font set in aZzp_Prf, and to size 10 when the
			' profile size is 0 or less.
			If .qFntNme <> "" Then
				qFntNme = .qFntNme
			Else
				qFntNme = q2FntNme
			End If
			If .sFntSiz > 0 Then        ' 文字の大きさの指定がある
				sOutSiz = .sFntSiz
			Else
				sOutSiz = 10.0!
			End If

			nClrFnt = nXpv_Clr(.qClr)

			' The page width from aZzp_Prf is passed along with the anchor position.
			b0Dmy = bXpv_Txt(oXpd, bRit, sPosX, sPosY, s2PprWid, qTxt, qFntNme, sOutSiz, nClrFnt, .bFntB, .bFntU, .bFntI, 0, "")
		End With


	End Sub


	' ***　基本設定　プロフィール取得　***

	'********************************************************************************
	'* 処理概要     プロフィール取得　─　基本設定
	'* 戻り値       True  : 取得成功
	'*              False : 資料なし
	'********************************************************************************
	Private Function bZzp_PrfGet(ByVal qHed As String) As Boolean

		'
		Dim bRet As Boolean   ' 返り値ワーク

		' Looks up the heading in the print-profile spreadsheet and overwrites the shared o0PrfT.
		' Callers must read o0PrfT before the next lookup.
		bRet = bXss_PrfGet(FormLauncher.MainWindow.PrintSpread, qHed, o0PrfT)

		bZzp_PrfGet = bRet

	End Function
End Module
