' Loads one class's settings record from _headerDefinitions into five spread controls and writes
' the edited cells back into the same record. aHed_SetCon fills the class list and resets each
' spread's active cell. It then either focuses the current class row in ClassSpread (when
' ClaimLimit exceeds 1) or calls aHed_SetCla directly. aHed_SetDat picks the class from
' ClassSpread's active row and reads back every cell address that aHed_SetCla writes, so the two
' methods must be changed together. Combo selections are held in the record one lower than the
' index the sheets use: +1 on load, -1 on save.
Partial Public Class ItemSettingsForm
    Inherits System.Windows.Forms.Form

#Region "Aスプレッドのセッティング(aHed_SetCla) "
    ''' <summary>
    ''' Copies every field of the nCla entry into the sheets, with no bounds check of its own, so
    ''' the caller must pass an index that exists in _headerDefinitions.
    ''' </summary>
    Private Sub aHed_SetCla(ByVal nCla As Integer)

        With FirstSpread
            ' Each SuspendLayout is paired with a ResumeLayout at the end of its block, so the
            ' many cell writes are laid out once; dropping the resume would leave the spread's
            ' layout suspended.
            .SuspendLayout()

            With _headerDefinitions(nCla) 'X1サ
                ' aXss_SetClp spreads a clip string across a rectangular range, here row 3,
                ' columns 1 to 36. aHed_SetDat reads the same ranges with qXss_GetClp, so any
                ' change to a range must be made in both places.
                aXss_SetClp(FirstSpread, 3, 1, 3, 36, .qClpStrUse, False, True)
                aXss_SetClp(FirstSpread, 4, 1, 4, 36, .qClpStrNme, False, True)
                aXss_SetClp(FirstSpread, 5, 1, 5, 36, .qClpStrIme, False, True)

                ' Rows 8 to 11 hold three side-by-side 12-column groups: columns 1-12, 13-24 and
                ' 25-36. Only the middle group uses rows 10 and 11.
                aXss_SetClp(FirstSpread, 8, 1, 8, 12, .qClpDteUse, False, True)
                aXss_SetClp(FirstSpread, 9, 1, 9, 12, .ClipDateName, False, True)

                aXss_SetClp(FirstSpread, 8, 13, 8, 24, .qClpNumUse, False, True)
                aXss_SetClp(FirstSpread, 9, 13, 9, 24, .ClipAmountName, False, True)
                aXss_SetClp(FirstSpread, 10, 13, 10, 24, .ClipAmountKey, False, True)
                aXss_SetClp(FirstSpread, 11, 13, 11, 24, .ClipAmountComma, False, True)

                aXss_SetClp(FirstSpread, 8, 25, 8, 36, .qClpChkUse, False, True)
                aXss_SetClp(FirstSpread, 9, 25, 9, 36, .ClipFlagName, False, True)

                ' Rows 13 and 14 pair a checkbox with its text in each of columns 1 to 5.
                aXss_SetChk(FirstSpread, 13, 1, .bUseHstRowS)
                aXss_SetTxt(FirstSpread, 14, 1, .qHstRowS)
                aXss_SetChk(FirstSpread, 13, 2, .bUseHstChkS)
                aXss_SetTxt(FirstSpread, 14, 2, .HistoryFlagCountText)
                aXss_SetChk(FirstSpread, 13, 3, .bUseHstDteLast)
                aXss_SetTxt(FirstSpread, 14, 3, .qHstDteLast)
                aXss_SetChk(FirstSpread, 13, 4, .bUseHstSum)
                aXss_SetTxt(FirstSpread, 14, 4, .qHstSum)
                aXss_SetChk(FirstSpread, 13, 5, .bUseUpd)
                aXss_SetTxt(FirstSpread, 14, 5, .UpdateText)
            End With

            .ResumeLayout()
        End With

        With AahSheet
            .SuspendLayout()

            With _headerDefinitions(nCla) 'X2サ
                ' Column 1 holds the use checkbox and column 2 the caption for each row. Column 3
                ' holds an extra checkbox on the text rows 3 to 6, and columns 4 and 5 hold a
                ' combo and a checkbox on the numeric rows 7 and 8.
                aXss_SetChk(AahSheet, 1, 1, .bUseAahChk)
                aXss_SetTxt(AahSheet, 2, 1, .SummaryFlagText)
                aXss_SetChk(AahSheet, 1, 2, .bUseAahDte)
                aXss_SetTxt(AahSheet, 2, 2, .SummaryDateText)
                aXss_SetChk(AahSheet, 1, 3, .bUseAahStr1)
                aXss_SetTxt(AahSheet, 2, 3, .SummaryText1)
                aXss_SetChk(AahSheet, 3, 3, .bImeAahStr1)
                aXss_SetChk(AahSheet, 1, 4, .bUseAahStr2)
                aXss_SetTxt(AahSheet, 2, 4, .SummaryText2)
                aXss_SetChk(AahSheet, 3, 4, .bImeAahStr2)
                aXss_SetChk(AahSheet, 1, 5, .bUseAahStr3)
                aXss_SetTxt(AahSheet, 2, 5, .SummaryText3)
                aXss_SetChk(AahSheet, 3, 5, .bImeAahStr3)
                aXss_SetChk(AahSheet, 1, 6, .bUseAahStr4)
                aXss_SetTxt(AahSheet, 2, 6, .SummaryText4)
                aXss_SetChk(AahSheet, 3, 6, .bImeAahStr4)
                aXss_SetChk(AahSheet, 1, 7, .bUseAahNum)
                aXss_SetTxt(AahSheet, 2, 7, .SummaryAmountText)
                ' The sheet index is the stored value plus one. A stored key of 0 selects index 1
                ' here, and aHed_SetDat turns index 1 back into 0.
                aXss_SetCboIdx(AahSheet, 4, 7, .SummaryAmountKey + 1)
                aXss_SetChk(AahSheet, 5, 7, .SummaryAmountComma)
                aXss_SetChk(AahSheet, 1, 8, .bUseAahSum)
                aXss_SetTxt(AahSheet, 2, 8, .SummaryTotalText)
                aXss_SetCboIdx(AahSheet, 4, 8, .SummaryTotalKey + 1)
                aXss_SetChk(AahSheet, 5, 8, .SummaryTotalComma)
            End With

            .ResumeLayout()
        End With

        With ExpandSpread
            .SuspendLayout()

            With _headerDefinitions(nCla) 'X3サ
                ' Row 1 has only a checkbox. Rows 2 to 5 follow the same column layout as
                ' AahSheet.
                aXss_SetChk(ExpandSpread, 1, 1, .bUseXpdRow)
                aXss_SetChk(ExpandSpread, 1, 2, .bUseXpdStr)
                aXss_SetTxt(ExpandSpread, 2, 2, .qXpdStr)
                aXss_SetChk(ExpandSpread, 3, 2, .bImeXpdStr)
                aXss_SetChk(ExpandSpread, 1, 3, .bUseXpdDte)
                aXss_SetTxt(ExpandSpread, 2, 3, .ExpandDate)
                aXss_SetChk(ExpandSpread, 1, 4, .bUseXpdNum)
                aXss_SetTxt(ExpandSpread, 2, 4, .ExpandAmount)
                aXss_SetCboIdx(ExpandSpread, 4, 4, .nKtaXpdNum + 1)
                aXss_SetChk(ExpandSpread, 5, 4, .bCmaXpdNum)
                aXss_SetChk(ExpandSpread, 1, 5, .bUseXpdChk)
                aXss_SetTxt(ExpandSpread, 2, 5, .ExpandFlagText)
            End With

            .ResumeLayout()
        End With

        ' This range is a single row, 1 to o1Max.ExpandLimit columns wide. The read in aHed_SetDat
        ' uses the same limit, so both sides see the same number of cells.
        aXss_SetClp(ExpandSpreadTwo, 1, 1, 1, o1Max.ExpandLimit, _headerDefinitions(nCla).ClipExpand, False, True)

        With XssGen1
            .SuspendLayout()

            With _headerDefinitions(nCla) 'Gen1
                ' XssGen1 holds 21 combos in column 1, one per row, each shifted by +1 like the
                ' other combos.
                aXss_SetCboIdx(XssGen1, 1, 1, .nHedNot + 1)
                aXss_SetCboIdx(XssGen1, 1, 2, .nHedNotX + 1)
                aXss_SetCboIdx(XssGen1, 1, 3, .HeaderBarcode + 1)
                aXss_SetCboIdx(XssGen1, 1, 4, .HeaderBarcodeExtra + 1)
                aXss_SetCboIdx(XssGen1, 1, 5, .HeaderZip1 + 1)
                aXss_SetCboIdx(XssGen1, 1, 6, .HeaderAddressZip1 + 1)
                aXss_SetCboIdx(XssGen1, 1, 7, .HeaderZip2 + 1)
                aXss_SetCboIdx(XssGen1, 1, 8, .HeaderAddressZip2 + 1)
                aXss_SetCboIdx(XssGen1, 1, 9, .HeaderAddress1 + 1)
                aXss_SetCboIdx(XssGen1, 1, 10, .HeaderAddress2 + 1)
                aXss_SetCboIdx(XssGen1, 1, 11, .HeaderAddress3 + 1)
                aXss_SetCboIdx(XssGen1, 1, 12, .HeaderName1 + 1)
                aXss_SetCboIdx(XssGen1, 1, 13, .HeaderName2 + 1)
                aXss_SetCboIdx(XssGen1, 1, 14, .HeaderName3 + 1)
                aXss_SetCboIdx(XssGen1, 1, 15, .HeaderPhone + 1)
                aXss_SetCboIdx(XssGen1, 1, 16, .HeaderMail + 1)
                aXss_SetCboIdx(XssGen1, 1, 17, .HeaderMailExtra + 1)
                aXss_SetCboIdx(XssGen1, 1, 18, .nHedUrl + 1)
                aXss_SetCboIdx(XssGen1, 1, 19, .HeaderSchedule + 1)
                aXss_SetCboIdx(XssGen1, 1, 20, .nHedAge + 1)
                aXss_SetCboIdx(XssGen1, 1, 21, .nHedYearS + 1)
            End With

            .ResumeLayout()
        End With
    End Sub
#End Region

#Region "画面のセッティング(aHed_SetCon) "
    ''' <summary>
    ''' Prepares the whole screen: class names, starting cells, and then the first class load.
    ''' </summary>
    Private Sub aHed_SetCon()
        Dim nCla As Integer = 0
        Dim i As Integer = 0
        Dim nRow As Integer = 0

        ' When ClaimLimit is 0, nRow is raised to 1, so the class list still gets one row.
        nRow = o1Max.ClaimLimit

        If nRow = 0 Then
            nRow = 1
        End If

        ' The class of the current group (o0GrpA indexed by Account.nGrpNow) is the starting
        ' class; a value of 0 is treated as class 1.
        nCla = o0GrpA(Account.nGrpNow).nCla

        If nCla = 0 Then
            nCla = 1
        End If

        For i = 1 To nRow 'ClaS(対象クラス)
            ' Row i of ClassSpread gets q0ClaA(i), so q0ClaA must have entries 1 to nRow.
            aXss_SetTxt(ClassSpread, 1, i, q0ClaA(i))
        Next i

        ' Moves each spread's active cell to its first editable cell before any class data is
        ' shown.
        aXss_CelMve(FirstSpread, 4, 1, False, False, False)
        aXss_CelMve(AahSheet, 2, 1, False, False, False) 'フォーカスの再設定
        aXss_CelMve(ExpandSpread, 2, 2, False, False, False)
        aXss_CelMve(ExpandSpreadTwo, 1, 1, False, False, False)
        aXss_CelMve(XssGen1, 1, 1, False, False, False)

        ' This test uses the raw ClaimLimit, not nRow. With limit 0 or 1 the class is loaded
        ' directly here; with 2 or more, this method only focuses row nCla and does not call
        ' aHed_SetCla itself.
        If o1Max.ClaimLimit > 1 Then
            aXss_SelFoc(ClassSpread, 1, nCla)
        Else
            Call aHed_SetCla(nCla) 'クラス別会計項目
        End If
    End Sub
#End Region

#Region "データ保存(aHed_SetDat)"
    ''' <summary>
    ''' Writes the current sheet contents into the record of the class whose row is active in
    ''' ClassSpread. Any edits not yet stored are lost if a different class is loaded into the
    ''' sheets first.
    ''' </summary>
    Private Sub aHed_SetDat()
        Dim nCla As Integer = 0 'クラス

        ' ActiveRowIndex counts from 0, so row 0 maps to class 1. Only an index of -1 gives 0, and
        ' that case falls back to class 1.
        nCla = ClassSpread.ActiveSheet.ActiveRowIndex + 1

        If nCla = 0 Then
            nCla = 1
        End If

        With _headerDefinitions(nCla)
            ' Each read mirrors a write in aHed_SetCla with the same sheet, row and column range,
            ' so the value round-trips into the same field.
            .qClpStrUse = qXss_GetClp(FirstSpread, 3, 1, 3, 36, False)
            .qClpStrNme = qXss_GetClp(FirstSpread, 4, 1, 4, 36, False)
            .qClpStrIme = qXss_GetClp(FirstSpread, 5, 1, 5, 36, False)

            .qClpDteUse = qXss_GetClp(FirstSpread, 8, 1, 8, 12, False)
            .ClipDateName = qXss_GetClp(FirstSpread, 9, 1, 9, 12, False)

            .qClpNumUse = qXss_GetClp(FirstSpread, 8, 13, 8, 24, False)
            .ClipAmountName = qXss_GetClp(FirstSpread, 9, 13, 9, 24, False)
            .ClipAmountKey = qXss_GetClp(FirstSpread, 10, 13, 10, 24, False)
            .ClipAmountComma = qXss_GetClp(FirstSpread, 11, 13, 11, 24, False)

            .qClpChkUse = qXss_GetClp(FirstSpread, 8, 25, 8, 36, False)
            .ClipFlagName = qXss_GetClp(FirstSpread, 9, 25, 9, 36, False)

            ' Checkbox cells come back as Boolean values and text cells as strings, matching the
            ' row 13 and row 14 layout.
            .bUseHstRowS = bXss_GetChk(FirstSpread, 13, 1)
            .qHstRowS = qXss_GetTxt(FirstSpread, 14, 1)
            .bUseHstChkS = bXss_GetChk(FirstSpread, 13, 2)
            .HistoryFlagCountText = qXss_GetTxt(FirstSpread, 14, 2)
            .bUseHstDteLast = bXss_GetChk(FirstSpread, 13, 3)
            .qHstDteLast = qXss_GetTxt(FirstSpread, 14, 3)
            .bUseHstSum = bXss_GetChk(FirstSpread, 13, 4)
            .qHstSum = qXss_GetTxt(FirstSpread, 14, 4)
            .bUseUpd = bXss_GetChk(FirstSpread, 13, 5)
            .UpdateText = qXss_GetTxt(FirstSpread, 14, 5)

            .bUseAahChk = bXss_GetChk(AahSheet, 1, 1)
            .SummaryFlagText = qXss_GetTxt(AahSheet, 2, 1)
            .bUseAahDte = bXss_GetChk(AahSheet, 1, 2)
            .SummaryDateText = qXss_GetTxt(AahSheet, 2, 2)
            .bUseAahStr1 = bXss_GetChk(AahSheet, 1, 3)
            .SummaryText1 = qXss_GetTxt(AahSheet, 2, 3)
            .bImeAahStr1 = bXss_GetChk(AahSheet, 3, 3)
            .bUseAahStr2 = bXss_GetChk(AahSheet, 1, 4)
            .SummaryText2 = qXss_GetTxt(AahSheet, 2, 4)
            .bImeAahStr2 = bXss_GetChk(AahSheet, 3, 4)
            .bUseAahStr3 = bXss_GetChk(AahSheet, 1, 5)
            .SummaryText3 = qXss_GetTxt(AahSheet, 2, 5)
            .bImeAahStr3 = bXss_GetChk(AahSheet, 3, 5)
            .bUseAahStr4 = bXss_GetChk(AahSheet, 1, 6)
            .SummaryText4 = qXss_GetTxt(AahSheet, 2, 6)
            .bImeAahStr4 = bXss_GetChk(AahSheet, 3, 6)
            .bUseAahNum = bXss_GetChk(AahSheet, 1, 7)
            .SummaryAmountText = qXss_GetTxt(AahSheet, 2, 7)
            ' Subtracting one undoes the +1 from loading. For example, sheet index 3 is stored as
            ' 2.
            .SummaryAmountKey = nXss_GetCboIdx(AahSheet, 4, 7) - 1
            .SummaryAmountComma = bXss_GetChk(AahSheet, 5, 7)
            .bUseAahSum = bXss_GetChk(AahSheet, 1, 8)
            .SummaryTotalText = qXss_GetTxt(AahSheet, 2, 8)
            .SummaryTotalKey = nXss_GetCboIdx(AahSheet, 4, 8) - 1
            .SummaryTotalComma = bXss_GetChk(AahSheet, 5, 8)

            .bUseXpdRow = bXss_GetChk(ExpandSpread, 1, 1)
            .bUseXpdStr = bXss_GetChk(ExpandSpread, 1, 2)
            .qXpdStr = qXss_GetTxt(ExpandSpread, 2, 2)
            .bImeXpdStr = bXss_GetChk(ExpandSpread, 3, 2)
            .bUseXpdDte = bXss_GetChk(ExpandSpread, 1, 3)
            .ExpandDate = qXss_GetTxt(ExpandSpread, 2, 3)
            .bUseXpdNum = bXss_GetChk(ExpandSpread, 1, 4)
            .ExpandAmount = qXss_GetTxt(ExpandSpread, 2, 4)
            ' The same -1 shift applies to the ExpandSpread combo at column 4, row 4.
            .nKtaXpdNum = nXss_GetCboIdx(ExpandSpread, 4, 4) - 1
            .bCmaXpdNum = bXss_GetChk(ExpandSpread, 5, 4)
            .bUseXpdChk = bXss_GetChk(ExpandSpread, 1, 5)
            .ExpandFlagText = qXss_GetTxt(ExpandSpread, 2, 5)

            ' The width comes from o1Max.ExpandLimit at save time, as on load.
            .ClipExpand = qXss_GetClp(ExpandSpreadTwo, 1, 1, 1, o1Max.ExpandLimit, False)

            ' All 21 XssGen1 rows are read back in the same row order they were written, each
            ' shifted by -1.
            .nHedNot = nXss_GetCboIdx(XssGen1, 1, 1) - 1
            .nHedNotX = nXss_GetCboIdx(XssGen1, 1, 2) - 1
            .HeaderBarcode = nXss_GetCboIdx(XssGen1, 1, 3) - 1
            .HeaderBarcodeExtra = nXss_GetCboIdx(XssGen1, 1, 4) - 1
            .HeaderZip1 = nXss_GetCboIdx(XssGen1, 1, 5) - 1
            .HeaderAddressZip1 = nXss_GetCboIdx(XssGen1, 1, 6) - 1
            .HeaderZip2 = nXss_GetCboIdx(XssGen1, 1, 7) - 1
            .HeaderAddressZip2 = nXss_GetCboIdx(XssGen1, 1, 8) - 1
            .HeaderAddress1 = nXss_GetCboIdx(XssGen1, 1, 9) - 1
            .HeaderAddress2 = nXss_GetCboIdx(XssGen1, 1, 10) - 1
            .HeaderAddress3 = nXss_GetCboIdx(XssGen1, 1, 11) - 1
            .HeaderName1 = nXss_GetCboIdx(XssGen1, 1, 12) - 1
            .HeaderName2 = nXss_GetCboIdx(XssGen1, 1, 13) - 1
            .HeaderName3 = nXss_GetCboIdx(XssGen1, 1, 14) - 1
            .HeaderPhone = nXss_GetCboIdx(XssGen1, 1, 15) - 1
            .HeaderMail = nXss_GetCboIdx(XssGen1, 1, 16) - 1
            .HeaderMailExtra = nXss_GetCboIdx(XssGen1, 1, 17) - 1
            .nHedUrl = nXss_GetCboIdx(XssGen1, 1, 18) - 1
            .HeaderSchedule = nXss_GetCboIdx(XssGen1, 1, 19) - 1
            .nHedAge = nXss_GetCboIdx(XssGen1, 1, 20) - 1
            .nHedYearS = nXss_GetCboIdx(XssGen1, 1, 21) - 1
        End With
    End Sub
#End Region

End Class
