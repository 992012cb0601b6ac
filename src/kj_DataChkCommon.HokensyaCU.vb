Imports System.Text
Imports Microsoft.VisualBasic.FileIO

Partial Module kj_DataChkCommon

    ' <summary>
    ' 国保用資格回検チェック
    ' </summary>
    ' <returns></returns>
    Function HS_chkHokensyaCU() As Boolean

        ' Checks kj_hs_details_rec and returns False if any check fails or any ratio warning
        ' fires. It takes no parameters and works only on module-level state, so it must run after
        ' the record is filled and before the flags are read. It never stops early, so one call
        ' marks every failing item. Throughout, the row index in kj_errmsg_item_info_hs and
        ' Err_Renamed is the err_no number minus one (err_no_001 is row 0, err_no_048 is row 47),
        ' and err_no_049(i) uses row 48 + i.
        Dim i As Short
        ' Reused as the accumulator for every sum and as one side of most comparisons, so each
        ' check first resets it before use. Because it is Decimal, sums of fractional text values
        ' are exact. That keeps the equality checks (K sum against K16, K_n against I_n + T_n, H06
        ' against H04 + H05) free of binary rounding. Later it also serves as the divisor K16 for
        ' warnings 046 and 047 and as the numerator H06 for warning 048.
        Dim total As Decimal
        ' Second operand for two-sided checks. It holds the I_n + T_n side of each category check,
        ' the I16 + T16 side of the K16 check, H04 + H05 for the H06 check and H07 for the H06 >=
        ' H07 bound. It is also H06 as the numerator of the K16 ratio and H07 as the divisor of
        ' the 048 ratio. Like total, it is cleared before each use, since a value left over would
        ' be added into the next comparison.
        Dim total2 As Decimal

        ' Every dotted name below is a field of kj_hs_details_rec. Fields are read as text,
        ' trimmed, and converted with CDec only after IsNumeric accepts them. The function never
        ' writes to the record; it writes only to datachk_hs_errors, kj_errmsg_item_info_hs and
        ' kj_errmsg_info_hs. The field groups read here are H01–H07, K01–K20, I01–I16, and T01–T14
        ' plus T16.
        With kj_hs_details_rec

            ' Starts as passed. Each failing check sets False and nothing sets it back to True, so
            ' one failure anywhere decides the result.
            HS_chkHokensyaCU = True

            ' エラー情報の初期化
            datachk_hs_errors.Initialize()

            ' すべてのエラーフラグを0にする
            For i = 0 To kj_errmsg_info_hs.Err_Num - 1
                ' Clears the flags before any check runs, so flags from an earlier record do not
                ' linger. Each flag is the code page 932 bytes of one digit plus a null, two bytes
                ' in all: "1" marks an error and "2" a warning. Item_no entries are not cleared
                ' here and a row is rewritten only when its check fails, so Err_Flg is what tells
                ' a reader which rows belong to this record.
                kj_errmsg_info_hs.Err_Renamed(i).Err_Flg = (System.Text.Encoding.GetEncoding(932)).GetBytes("0" & vbNullChar)
            Next

            ' *「H01:団体コード」のチェック
            If kj_ChkTodoufuken(.H_01) = True Then
                ' Whether H01 is accepted rests entirely on kj_ChkTodoufuken.
                datachk_hs_errors.err_no_001 = "0"  ' エラー無し
            Else
                ' Each check keeps two parallel results. One is the err_no string in
                ' datachk_hs_errors, "0" for pass and "1" for fail. The other is the byte flag and
                ' item codes in the kj_errmsg tables. Changing one check's outcome means updating
                ' both, or readers of the two structures will disagree about the same record.
                datachk_hs_errors.err_no_001 = "1"  ' エラー有り
                ' Item codes are padded with nulls to eight characters before encoding. "H01"
                ' becomes H01 followed by five nulls, eight single-byte characters, so eight
                ' bytes.
                kj_errmsg_item_info_hs.Item(0, 0).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("H01" & vbNullChar).PadRight(8, vbNullChar))
                ' Row 0 in kj_errmsg_item_info_hs and entry 0 in Err_Renamed must refer to the
                ' same check. Changing one index without the other detaches the item marks from
                ' their flag.
                kj_errmsg_info_hs.Err_Renamed(0).Err_Flg = (System.Text.Encoding.GetEncoding(932)).GetBytes("1" & vbNullChar)
                ' Assigning to the function name sets the return value without leaving the
                ' function. Control falls through to the H02 check, and every later check still
                ' runs on this record.
                HS_chkHokensyaCU = False

            End If

            ' *「H02:還付年度」のチェック
            If Len(.H_02) = 3 And "001" <= .H_02 And .H_02 <= "999" Then
                ' The comparison works on the untrimmed text. Example: "025" passes; "000" fails
                ' because it sorts below "001"; "25" fails the length test. " 25", three
                ' characters with a leading space, fails because a space sorts below "0".
                datachk_hs_errors.err_no_002 = "0"  ' エラー無し
            Else
                ' Recorded under err_no_002, with row and flag index 1 following the err_no minus
                ' one rule.
                datachk_hs_errors.err_no_002 = "1"  ' エラー有り
                ' A single item, H02, goes in column 0 of row 1. Every check that involves only
                ' one field uses column 0 alone.
                kj_errmsg_item_info_hs.Item(1, 0).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("H02" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_info_hs.Err_Renamed(1).Err_Flg = (System.Text.Encoding.GetEncoding(932)).GetBytes("1" & vbNullChar)
                ' Same pattern as the H01 failure: string result, item code, byte flag and return
                ' value are all set together.
                HS_chkHokensyaCU = False
            End If

            ' *「H03:保険者区分」のチェック
            If kj_ChkHokensyaKbn(.H_03) = True Then
                ' Whether an H03 code is valid rests on kj_ChkHokensyaKbn. The later Select Case
                ' blocks test H03 again on their own terms, so a code rejected here can still
                ' reach their Case Else branches and be recorded as passing there.
                datachk_hs_errors.err_no_003 = "0"  ' エラー無し
            Else
                datachk_hs_errors.err_no_003 = "1"  ' エラー有り
                ' H03 goes in row 2. The same code also appears in rows 35, 36, 43 and 44 when
                ' those checks fail, so one bad H03 can be marked several times.
                kj_errmsg_item_info_hs.Item(2, 0).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("H03" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_info_hs.Err_Renamed(2).Err_Flg = (System.Text.Encoding.GetEncoding(932)).GetBytes("1" & vbNullChar)
                HS_chkHokensyaCU = False
            End If

            'ver3.7 2009/10/08 震災対応
            ' *「K01～K15:療養の給付等の種類別の件数」の合計が０より大きいのかチェック
            total = 0
            ' Blank or non-numeric fields are skipped, so a blank counts as zero and text such as
            ' a letter is left out of the sum. The format check near the end is what reports such
            ' text. This first line assigns instead of adding, which is correct only because total
            ' was set to 0 just above.
            If IsNumeric(Trim(.K_01)) Then total = CDec(Trim(.K_01))
            ' Each field is added only if IsNumeric accepts its trimmed text, so a negative entry
            ' lowers the sum. Example: K01=5 and K02=-8 with the rest blank give -3, and this
            ' check fails.
            If IsNumeric(Trim(.K_02)) Then total = total + CDec(Trim(.K_02))
            If IsNumeric(Trim(.K_03)) Then total = total + CDec(Trim(.K_03))
            If IsNumeric(Trim(.K_04)) Then total = total + CDec(Trim(.K_04))
            If IsNumeric(Trim(.K_05)) Then total = total + CDec(Trim(.K_05))
            If IsNumeric(Trim(.K_06)) Then total = total + CDec(Trim(.K_06))
            If IsNumeric(Trim(.K_07)) Then total = total + CDec(Trim(.K_07))
            If IsNumeric(Trim(.K_08)) Then total = total + CDec(Trim(.K_08))
            If IsNumeric(Trim(.K_09)) Then total = total + CDec(Trim(.K_09))
            If IsNumeric(Trim(.K_10)) Then total = total + CDec(Trim(.K_10))
            If IsNumeric(Trim(.K_11)) Then total = total + CDec(Trim(.K_11))
            If IsNumeric(Trim(.K_12)) Then total = total + CDec(Trim(.K_12))
            If IsNumeric(Trim(.K_13)) Then total = total + CDec(Trim(.K_13))
            If IsNumeric(Trim(.K_14)) Then total = total + CDec(Trim(.K_14))
            ' K15 is the last summed field. K16 is kept out of this total because it is the value
            ' the same sum is compared with in err_no_006.
            If IsNumeric(Trim(.K_15)) Then total = total + CDec(Trim(.K_15))

            ' Fails only when the sum is negative. A sum of zero, including all fifteen fields
            ' blank, passes.
            If total >= 0 Then
                ' Passing writes "0" explicitly, so err_no_004 is set by this check on both
                ' outcomes and does not depend on Initialize.
                datachk_hs_errors.err_no_004 = "0"  ' エラー無し
            Else
                datachk_hs_errors.err_no_004 = "1"  ' エラー有り
                ' On failure all fifteen K items are listed in row 3, columns 0–14, so the display
                ' marks every field that feeds the sum.
                kj_errmsg_item_info_hs.Item(3, 0).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("K01" & vbNullChar).PadRight(8, vbNullChar))
                ' Column j holds K(j+1), so column order follows the field numbers. A reader
                ' walking columns 0 to 14 meets K01 through K15 in sequence.
                kj_errmsg_item_info_hs.Item(3, 1).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("K02" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(3, 2).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("K03" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(3, 3).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("K04" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(3, 4).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("K05" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(3, 5).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("K06" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(3, 6).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("K07" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(3, 7).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("K08" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(3, 8).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("K09" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(3, 9).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("K10" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(3, 10).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("K11" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(3, 11).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("K12" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(3, 12).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("K13" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(3, 13).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("K14" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(3, 14).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("K15" & vbNullChar).PadRight(8, vbNullChar))
                ' Flag 3 matches row 3; both belong to err_no_004.
                kj_errmsg_info_hs.Err_Renamed(3).Err_Flg = (System.Text.Encoding.GetEncoding(932)).GetBytes("1" & vbNullChar)
                HS_chkHokensyaCU = False

            End If

            ' *「K16:被保険者人員」が０より大きいのかチェック
            If IsNumeric(Trim(.K_16)) Then
                ' A blank or non-numeric K16 skips both outcomes, so err_no_005 keeps the value
                ' left by datachk_hs_errors.Initialize above.
                If CDec(Trim(.K_16)) >= 0 Then
                    ' Zero passes as well as positive counts, because the test is >= 0.
                    datachk_hs_errors.err_no_005 = "0"  ' エラー無し
                Else
                    datachk_hs_errors.err_no_005 = "1"  ' エラー有り
                    ' Row 4, column 0 names only K16, since this check reads no other field.
                    kj_errmsg_item_info_hs.Item(4, 0).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("K16" & vbNullChar).PadRight(8, vbNullChar))
                    kj_errmsg_info_hs.Err_Renamed(4).Err_Flg = (System.Text.Encoding.GetEncoding(932)).GetBytes("1" & vbNullChar)
                    HS_chkHokensyaCU = False
                End If
            End If

            ' *「K16:被保険者人員」が「K01～K15:療養の給付等の種類別の件数」の合計と一致するのかチェック 
            total = 0
            ' The sum is rebuilt from the record instead of reusing the earlier total, so this
            ' check does not depend on code placed between the two loops.
            If IsNumeric(Trim(.K_01)) Then total = total + CDec(Trim(.K_01))
            ' Same fifteen fields with the same skipping of blanks as the first sum, so for any
            ' record the two totals come out equal.
            If IsNumeric(Trim(.K_02)) Then total = total + CDec(Trim(.K_02))
            If IsNumeric(Trim(.K_03)) Then total = total + CDec(Trim(.K_03))
            If IsNumeric(Trim(.K_04)) Then total = total + CDec(Trim(.K_04))
            If IsNumeric(Trim(.K_05)) Then total = total + CDec(Trim(.K_05))
            If IsNumeric(Trim(.K_06)) Then total = total + CDec(Trim(.K_06))
            If IsNumeric(Trim(.K_07)) Then total = total + CDec(Trim(.K_07))
            If IsNumeric(Trim(.K_08)) Then total = total + CDec(Trim(.K_08))
            If IsNumeric(Trim(.K_09)) Then total = total + CDec(Trim(.K_09))
            If IsNumeric(Trim(.K_10)) Then total = total + CDec(Trim(.K_10))
            If IsNumeric(Trim(.K_11)) Then total = total + CDec(Trim(.K_11))
            If IsNumeric(Trim(.K_12)) Then total = total + CDec(Trim(.K_12))
            If IsNumeric(Trim(.K_13)) Then total = total + CDec(Trim(.K_13))
            If IsNumeric(Trim(.K_14)) Then total = total + CDec(Trim(.K_14))
            If IsNumeric(Trim(.K_15)) Then total = total + CDec(Trim(.K_15))

            ' K16 is converted only inside this guard, so CDec never sees blank or letter text
            ' here.
            If IsNumeric(Trim(.K_16)) Then
                ' Decimal comparison is exact, so "10" and "10.0" match but any other difference
                ' fails. Example: K01=7, K02=3 and the rest blank give 10, so K16 must be 10. A
                ' blank K16 skips the check entirely.
                If total = CDec(Trim(.K_16)) Then
                    ' Written only when K16 is numeric and the totals agree. When K16 is not
                    ' numeric, neither value is written.
                    datachk_hs_errors.err_no_006 = "0"  ' エラー無し
                Else
                    datachk_hs_errors.err_no_006 = "1"  ' エラー有り
                    ' Row 5 marks K01–K16, sixteen items, because either side of the equation may
                    ' be the one in error.
                    kj_errmsg_item_info_hs.Item(5, 0).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("K01" & vbNullChar).PadRight(8, vbNullChar))
                    kj_errmsg_item_info_hs.Item(5, 1).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("K02" & vbNullChar).PadRight(8, vbNullChar))
                    kj_errmsg_item_info_hs.Item(5, 2).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("K03" & vbNullChar).PadRight(8, vbNullChar))
                    kj_errmsg_item_info_hs.Item(5, 3).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("K04" & vbNullChar).PadRight(8, vbNullChar))
                    kj_errmsg_item_info_hs.Item(5, 4).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("K05" & vbNullChar).PadRight(8, vbNullChar))
                    kj_errmsg_item_info_hs.Item(5, 5).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("K06" & vbNullChar).PadRight(8, vbNullChar))
                    kj_errmsg_item_info_hs.Item(5, 6).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("K07" & vbNullChar).PadRight(8, vbNullChar))
                    kj_errmsg_item_info_hs.Item(5, 7).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("K08" & vbNullChar).PadRight(8, vbNullChar))
                    kj_errmsg_item_info_hs.Item(5, 8).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("K09" & vbNullChar).PadRight(8, vbNullChar))
                    kj_errmsg_item_info_hs.Item(5, 9).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("K10" & vbNullChar).PadRight(8, vbNullChar))
                    kj_errmsg_item_info_hs.Item(5, 10).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("K11" & vbNullChar).PadRight(8, vbNullChar))
                    kj_errmsg_item_info_hs.Item(5, 11).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("K12" & vbNullChar).PadRight(8, vbNullChar))
                    kj_errmsg_item_info_hs.Item(5, 12).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("K13" & vbNullChar).PadRight(8, vbNullChar))
                    kj_errmsg_item_info_hs.Item(5, 13).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("K14" & vbNullChar).PadRight(8, vbNullChar))
                    kj_errmsg_item_info_hs.Item(5, 14).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("K15" & vbNullChar).PadRight(8, vbNullChar))
                    ' K16 sits in column 15, after the fifteen summed fields in columns 0–14.
                    kj_errmsg_item_info_hs.Item(5, 15).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("K16" & vbNullChar).PadRight(8, vbNullChar))
                    ' Flag 5 pairs with row 5 and err_no_006.
                    kj_errmsg_info_hs.Err_Renamed(5).Err_Flg = (System.Text.Encoding.GetEncoding(932)).GetBytes("1" & vbNullChar)
                    HS_chkHokensyaCU = False

                End If
            End If

            ' *「K17:療養諸費の件数計」が０より大きいのかチェック
            datachk_hs_errors.err_no_007 = "0"  ' エラー無し
            ' err_no_007 is set to "0" first, so a blank or non-numeric K17 counts as passing,
            ' unlike err_no_005, which is left untouched in that case.
            If IsNumeric(Trim(.K_17)) Then
                ' The Then branch is empty. A value of zero or more keeps the "0" already written,
                ' and only the Else path changes anything.
                If CDec(Trim(.K_17)) >= 0 Then
                Else
                    datachk_hs_errors.err_no_007 = "1"  ' エラー有り
                    ' Row 6 names K17 alone.
                    kj_errmsg_item_info_hs.Item(6, 0).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("K17" & vbNullChar).PadRight(8, vbNullChar))
                    kj_errmsg_info_hs.Err_Renamed(6).Err_Flg = (System.Text.Encoding.GetEncoding(932)).GetBytes("1" & vbNullChar)
                    HS_chkHokensyaCU = False
                End If
            End If

            ' *「K17:療養諸費の件数計<= K16:被保険者人員」のチェック
            datachk_hs_errors.err_no_008 = "0"  ' エラー無し
            ' And does not short-circuit, so both IsNumeric calls always run; IsNumeric does not
            ' throw, so that is harmless. The comparison happens only when both are numbers, so a
            ' blank K16 lets any K17 pass.
            If IsNumeric(Trim(.K_17)) And IsNumeric(Trim(.K_16)) Then
                ' Example: K16=50 with K17=50 passes, while K17=51 fails. Both values are
                ' converted from trimmed text, so surrounding spaces do not affect the result.
                If CDec(Trim(.K_17)) <= CDec(Trim(.K_16)) Then
                Else
                    datachk_hs_errors.err_no_008 = "1"  ' エラー有り
                    ' Row 7 lists K17 first, then K16, the field being bounded before its bound.
                    kj_errmsg_item_info_hs.Item(7, 0).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("K17" & vbNullChar).PadRight(8, vbNullChar))
                    kj_errmsg_item_info_hs.Item(7, 1).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("K16" & vbNullChar).PadRight(8, vbNullChar))
                    ' Flag index 7 belongs to err_no_008 and matches row 7.
                    kj_errmsg_info_hs.Err_Renamed(7).Err_Flg = (System.Text.Encoding.GetEncoding(932)).GetBytes("1" & vbNullChar)
                    HS_chkHokensyaCU = False
                End If
            End If

            ' *「K18:療養諸費の対象者数」が０より大きいのかチェック
            datachk_hs_errors.err_no_009 = "0"  ' エラー無し
            ' K18 is checked like K17. err_no_009 starts at "0", and only a negative number turns
            ' it to "1"; blank or non-numeric text leaves it passing.
            If IsNumeric(Trim(.K_18)) Then
                If CDec(Trim(.K_18)) >= 0 Then
                Else
                    datachk_hs_errors.err_no_009 = "1"  ' エラー有り
                    ' Row 8 names K18 alone.
                    kj_errmsg_item_info_hs.Item(8, 0).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("K18" & vbNullChar).PadRight(8, vbNullChar))
                    kj_errmsg_info_hs.Err_Renamed(8).Err_Flg = (System.Text.Encoding.GetEncoding(932)).GetBytes("1" & vbNullChar)
                    HS_chkHokensyaCU = False
                End If
            End If

            ' *「K18：療養諸費の対象者数<= K16:被保険者人員」のチェック
            datachk_hs_errors.err_no_010 = "0"  ' エラー無し
            ' Same shape as the K17 bound: a blank K16 or K18 skips the test. Example: K16=50
            ' allows K18 up to 50.
            If IsNumeric(Trim(.K_18)) And IsNumeric(Trim(.K_16)) Then
                ' Example: K16=50 with K18=51 fails and writes K18, then K16, into row 9.
                If CDec(Trim(.K_18)) <= CDec(Trim(.K_16)) Then
                Else
                    datachk_hs_errors.err_no_010 = "1"  ' エラー有り
                    kj_errmsg_item_info_hs.Item(9, 0).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("K18" & vbNullChar).PadRight(8, vbNullChar))
                    kj_errmsg_item_info_hs.Item(9, 1).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("K16" & vbNullChar).PadRight(8, vbNullChar))
                    kj_errmsg_info_hs.Err_Renamed(9).Err_Flg = (System.Text.Encoding.GetEncoding(932)).GetBytes("1" & vbNullChar)
                    HS_chkHokensyaCU = False
                End If
            End If

            ' *「K19：療養費の件数」が０より大きいのかチェック
            datachk_hs_errors.err_no_011 = "0"  ' エラー無し
            ' K19 follows the same non-negative rule, with err_no_011 in row 10.
            If IsNumeric(Trim(.K_19)) Then
                If CDec(Trim(.K_19)) >= 0 Then
                Else
                    datachk_hs_errors.err_no_011 = "1"  ' エラー有り
                    kj_errmsg_item_info_hs.Item(10, 0).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("K19" & vbNullChar).PadRight(8, vbNullChar))
                    kj_errmsg_info_hs.Err_Renamed(10).Err_Flg = (System.Text.Encoding.GetEncoding(932)).GetBytes("1" & vbNullChar)
                    HS_chkHokensyaCU = False
                End If
            End If

            ' *「K20：療養費の対象者数」が０より大きいのかチェック
            datachk_hs_errors.err_no_012 = "0"  ' エラー無し
            ' K20 uses err_no_012 and row 11. A value of 0 passes, and a blank K20 counts as
            ' passing.
            If IsNumeric(Trim(.K_20)) Then
                If CDec(Trim(.K_20)) >= 0 Then
                Else
                    datachk_hs_errors.err_no_012 = "1"  ' エラー有り
                    kj_errmsg_item_info_hs.Item(11, 0).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("K20" & vbNullChar).PadRight(8, vbNullChar))
                    kj_errmsg_info_hs.Err_Renamed(11).Err_Flg = (System.Text.Encoding.GetEncoding(932)).GetBytes("1" & vbNullChar)
                    HS_chkHokensyaCU = False
                End If
            End If

            ' *「K20：療養費の対象者数<=K19：療養費の件数」のチェック
            datachk_hs_errors.err_no_013 = "0"  ' エラー無し
            ' Here the bound is the K19 count, not K16. Example: K19=12 with K20=13 fails.
            If IsNumeric(Trim(.K_20)) And IsNumeric(Trim(.K_19)) Then
                ' K20 is bounded by K19, not by K16. Example: K19=12 with K20=12 passes.
                If CDec(Trim(.K_20)) <= CDec(Trim(.K_19)) Then
                Else
                    datachk_hs_errors.err_no_013 = "1"  ' エラー有り
                    ' Row 12 lists K20 then K19, the bounded field before its bound, as rows 7 and
                    ' 9 do.
                    kj_errmsg_item_info_hs.Item(12, 0).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("K20" & vbNullChar).PadRight(8, vbNullChar))
                    kj_errmsg_item_info_hs.Item(12, 1).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("K19" & vbNullChar).PadRight(8, vbNullChar))
                    kj_errmsg_info_hs.Err_Renamed(12).Err_Flg = (System.Text.Encoding.GetEncoding(932)).GetBytes("1" & vbNullChar)
                    HS_chkHokensyaCU = False
                End If
            End If

            ' *「I01～I15:一部負担金等の種類別の件数」の合計が０より大きいのかチェック
            total = 0
            If IsNumeric(Trim(.I_01)) Then total = total + CDec(Trim(.I_01))
            If IsNumeric(Trim(.I_02)) Then total = total + CDec(Trim(.I_02))
            If IsNumeric(Trim(.I_03)) Then total = total + CDec(Trim(.I_03))
            If IsNumeric(Trim(.I_04)) Then total = total + CDec(Trim(.I_04))
            If IsNumeric(Trim(.I_05)) Then total = total + CDec(Trim(.I_05))
            If IsNumeric(Trim(.I_06)) Then total = total + CDec(Trim(.I_06))
            If IsNumeric(Trim(.I_07)) Then total = total + CDec(Trim(.I_07))
            If IsNumeric(Trim(.I_08)) Then total = total + CDec(Trim(.I_08))
            If IsNumeric(Trim(.I_09)) Then total = total + CDec(Trim(.I_09))
            If IsNumeric(Trim(.I_10)) Then total = total + CDec(Trim(.I_10))
            If IsNumeric(Trim(.I_11)) Then total = total + CDec(Trim(.I_11))
            If IsNumeric(Trim(.I_12)) Then total = total + CDec(Trim(.I_12))
            If IsNumeric(Trim(.I_13)) Then total = total + CDec(Trim(.I_13))
            If IsNumeric(Trim(.I_14)) Then total = total + CDec(Trim(.I_14))
            ' I16 stays out of the sum because it is the value compared with this same sum in
            ' err_no_016.
            If IsNumeric(Trim(.I_15)) Then total = total + CDec(Trim(.I_15))

            ' As with the K sum, only a negative total fails, so all-blank I01–I15 pass.
            If total >= 0 Then
                datachk_hs_errors.err_no_014 = "0"  ' エラー無し
            Else
                datachk_hs_errors.err_no_014 = "1"  ' エラー有り
                ' Row 13 lists I01–I15 in columns 0–14, the same layout row 3 uses for K01–K15.
                kj_errmsg_item_info_hs.Item(13, 0).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("I01" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(13, 1).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("I02" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(13, 2).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("I03" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(13, 3).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("I04" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(13, 4).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("I05" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(13, 5).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("I06" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(13, 6).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("I07" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(13, 7).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("I08" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(13, 8).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("I09" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(13, 9).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("I10" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(13, 10).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("I11" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(13, 11).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("I12" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(13, 12).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("I13" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(13, 13).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("I14" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(13, 14).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("I15" & vbNullChar).PadRight(8, vbNullChar))
                ' Flag 13 pairs with row 13 and err_no_014.
                kj_errmsg_info_hs.Err_Renamed(13).Err_Flg = (System.Text.Encoding.GetEncoding(932)).GetBytes("1" & vbNullChar)
                HS_chkHokensyaCU = False
            End If

            ' *「I16:一部負担金等の件数」が０より大きいのかチェック
            If IsNumeric(Trim(.I_16)) Then
                ' A blank or non-numeric I16 leaves err_no_015 as set by Initialize.
                If CDec(Trim(.I_16)) >= 0 Then
                    ' An I16 of zero or more passes; only a negative I16 writes "1".
                    datachk_hs_errors.err_no_015 = "0"  ' エラー無し
                Else
                    datachk_hs_errors.err_no_015 = "1"  ' エラー有り
                    ' Row 14 names I16 alone.
                    kj_errmsg_item_info_hs.Item(14, 0).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("I16" & vbNullChar).PadRight(8, vbNullChar))
                    kj_errmsg_info_hs.Err_Renamed(14).Err_Flg = (System.Text.Encoding.GetEncoding(932)).GetBytes("1" & vbNullChar)
                    HS_chkHokensyaCU = False
                End If
            End If

            ' *「I01～I15:一部負担金等の種類別の件数」の合計と「I16:一部負担金等の件数」が一致するのかチェック
            total = 0
            If IsNumeric(Trim(.I_01)) Then total = total + CDec(Trim(.I_01))
            If IsNumeric(Trim(.I_02)) Then total = total + CDec(Trim(.I_02))
            If IsNumeric(Trim(.I_03)) Then total = total + CDec(Trim(.I_03))
            If IsNumeric(Trim(.I_04)) Then total = total + CDec(Trim(.I_04))
            If IsNumeric(Trim(.I_05)) Then total = total + CDec(Trim(.I_05))
            If IsNumeric(Trim(.I_06)) Then total = total + CDec(Trim(.I_06))
            If IsNumeric(Trim(.I_07)) Then total = total + CDec(Trim(.I_07))
            If IsNumeric(Trim(.I_08)) Then total = total + CDec(Trim(.I_08))
            If IsNumeric(Trim(.I_09)) Then total = total + CDec(Trim(.I_09))
            If IsNumeric(Trim(.I_10)) Then total = total + CDec(Trim(.I_10))
            If IsNumeric(Trim(.I_11)) Then total = total + CDec(Trim(.I_11))
            If IsNumeric(Trim(.I_12)) Then total = total + CDec(Trim(.I_12))
            If IsNumeric(Trim(.I_13)) Then total = total + CDec(Trim(.I_13))
            If IsNumeric(Trim(.I_14)) Then total = total + CDec(Trim(.I_14))
            If IsNumeric(Trim(.I_15)) Then total = total + CDec(Trim(.I_15))

            If IsNumeric(Trim(.I_16)) Then
                ' Example: I01=4, I02=6 and the rest blank need I16=10. A blank I16 skips the
                ' check and leaves err_no_016 as Initialize set it.
                If total = CDec(Trim(.I_16)) Then
                    datachk_hs_errors.err_no_016 = "0"  ' エラー無し
                Else
                    datachk_hs_errors.err_no_016 = "1"  ' エラー有り
                    ' Row 15 lists I01–I15, then I16 in column 15, mirroring row 5 for the K
                    ' fields.
                    kj_errmsg_item_info_hs.Item(15, 0).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("I01" & vbNullChar).PadRight(8, vbNullChar))
                    kj_errmsg_item_info_hs.Item(15, 1).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("I02" & vbNullChar).PadRight(8, vbNullChar))
                    kj_errmsg_item_info_hs.Item(15, 2).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("I03" & vbNullChar).PadRight(8, vbNullChar))
                    kj_errmsg_item_info_hs.Item(15, 3).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("I04" & vbNullChar).PadRight(8, vbNullChar))
                    kj_errmsg_item_info_hs.Item(15, 4).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("I05" & vbNullChar).PadRight(8, vbNullChar))
                    kj_errmsg_item_info_hs.Item(15, 5).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("I06" & vbNullChar).PadRight(8, vbNullChar))
                    kj_errmsg_item_info_hs.Item(15, 6).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("I07" & vbNullChar).PadRight(8, vbNullChar))
                    kj_errmsg_item_info_hs.Item(15, 7).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("I08" & vbNullChar).PadRight(8, vbNullChar))
                    kj_errmsg_item_info_hs.Item(15, 8).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("I09" & vbNullChar).PadRight(8, vbNullChar))
                    kj_errmsg_item_info_hs.Item(15, 9).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("I10" & vbNullChar).PadRight(8, vbNullChar))
                    kj_errmsg_item_info_hs.Item(15, 10).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("I11" & vbNullChar).PadRight(8, vbNullChar))
                    kj_errmsg_item_info_hs.Item(15, 11).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("I12" & vbNullChar).PadRight(8, vbNullChar))
                    kj_errmsg_item_info_hs.Item(15, 12).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("I13" & vbNullChar).PadRight(8, vbNullChar))
                    kj_errmsg_item_info_hs.Item(15, 13).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("I14" & vbNullChar).PadRight(8, vbNullChar))
                    kj_errmsg_item_info_hs.Item(15, 14).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("I15" & vbNullChar).PadRight(8, vbNullChar))
                    kj_errmsg_item_info_hs.Item(15, 15).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("I16" & vbNullChar).PadRight(8, vbNullChar))
                    ' Flag 15 pairs with row 15 and err_no_016.
                    kj_errmsg_info_hs.Err_Renamed(15).Err_Flg = (System.Text.Encoding.GetEncoding(932)).GetBytes("1" & vbNullChar)
                    HS_chkHokensyaCU = False
                End If
            End If

            ' *「H03:保険者区分＝05～07以外の場合」のチェック
            ' *「T01～T14:左の項目の金額」のうち、１つでも入力されている場合
            ' *「T01～T14:左の項目の金額計」>= 0 であること
            Dim kngk_nyuryoku_flg As Boolean = False
            ' Select Case on the raw H03 text. Types 05–07 skip the sign check on T01–T14 and are
            ' always recorded as passing. Every other value, including one with extra spaces or an
            ' invalid code, gets the check.
            Select Case .H_03
                ' Matching is exact text. "5", " 05" or "05 " fall to Case Else and get the sign
                ' check, because H03 is not trimmed here.
                Case "05", "06", "07"
                    datachk_hs_errors.err_no_017 = "0"  ' エラー無し
                Case Else
                    ' Reset here because total still holds the I01–I15 sum from the previous
                    ' check.
                    total = 0
                    ' The sum covers T01–T14 only, since the record has no T15 field. T16 is
                    ' compared with this kind of sum further down.
                    If IsNumeric(Trim(.T_01)) Then
                        total = total + CDec(Trim(.T_01))
                        kngk_nyuryoku_flg = True
                    End If
                    If IsNumeric(Trim(.T_02)) Then
                        total = total + CDec(Trim(.T_02))
                        kngk_nyuryoku_flg = True
                    End If
                    If IsNumeric(Trim(.T_03)) Then
                        total = total + CDec(Trim(.T_03))
                        kngk_nyuryoku_flg = True
                    End If
                    If IsNumeric(Trim(.T_04)) Then
                        total = total + CDec(Trim(.T_04))
                        kngk_nyuryoku_flg = True
                    End If
                    If IsNumeric(Trim(.T_05)) Then
                        total = total + CDec(Trim(.T_05))
                        kngk_nyuryoku_flg = True
                    End If
                    If IsNumeric(Trim(.T_06)) Then
                        total = total + CDec(Trim(.T_06))
                        kngk_nyuryoku_flg = True
                    End If
                    If IsNumeric(Trim(.T_07)) Then
                        total = total + CDec(Trim(.T_07))
                        kngk_nyuryoku_flg = True
                    End If
                    If IsNumeric(Trim(.T_08)) Then
                        total = total + CDec(Trim(.T_08))
                        kngk_nyuryoku_flg = True
                    End If
                    If IsNumeric(Trim(.T_09)) Then
                        total = total + CDec(Trim(.T_09))
                        kngk_nyuryoku_flg = True
                    End If
                    If IsNumeric(Trim(.T_10)) Then
                        total = total + CDec(Trim(.T_10))
                        kngk_nyuryoku_flg = True
                    End If
                    If IsNumeric(Trim(.T_11)) Then
                        total = total + CDec(Trim(.T_11))
                        kngk_nyuryoku_flg = True
                    End If
                    If IsNumeric(Trim(.T_12)) Then
                        total = total + CDec(Trim(.T_12))
                        kngk_nyuryoku_flg = True
                    End If
                    If IsNumeric(Trim(.T_13)) Then
                        total = total + CDec(Trim(.T_13))
                        kngk_nyuryoku_flg = True
                    End If
                    If IsNumeric(Trim(.T_14)) Then
                        total = total + CDec(Trim(.T_14))
                        kngk_nyuryoku_flg = True
                    End If

                    ' Only a negative total fails, so single negative amounts pass if the total
                    ' stays at or above zero. Example: T01=500, T02=-200 gives 300 and passes.
                    If total >= 0 Then
                        ' Zero passes, including the case where T01–T14 are all blank.
                        datachk_hs_errors.err_no_017 = "0"  ' エラー無し
                    Else
                        datachk_hs_errors.err_no_017 = "1"  ' エラー有り
                        kj_errmsg_item_info_hs.Item(16, 0).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("T01" & vbNullChar).PadRight(8, vbNullChar))
                        kj_errmsg_item_info_hs.Item(16, 1).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("T02" & vbNullChar).PadRight(8, vbNullChar))
                        kj_errmsg_item_info_hs.Item(16, 2).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("T03" & vbNullChar).PadRight(8, vbNullChar))
                        kj_errmsg_item_info_hs.Item(16, 3).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("T04" & vbNullChar).PadRight(8, vbNullChar))
                        kj_errmsg_item_info_hs.Item(16, 4).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("T05" & vbNullChar).PadRight(8, vbNullChar))
                        kj_errmsg_item_info_hs.Item(16, 5).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("T06" & vbNullChar).PadRight(8, vbNullChar))
                        kj_errmsg_item_info_hs.Item(16, 6).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("T07" & vbNullChar).PadRight(8, vbNullChar))
                        kj_errmsg_item_info_hs.Item(16, 7).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("T08" & vbNullChar).PadRight(8, vbNullChar))
                        kj_errmsg_item_info_hs.Item(16, 8).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("T09" & vbNullChar).PadRight(8, vbNullChar))
                        kj_errmsg_item_info_hs.Item(16, 9).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("T10" & vbNullChar).PadRight(8, vbNullChar))
                        kj_errmsg_item_info_hs.Item(16, 10).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("T11" & vbNullChar).PadRight(8, vbNullChar))
                        kj_errmsg_item_info_hs.Item(16, 11).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("T12" & vbNullChar).PadRight(8, vbNullChar))
                        kj_errmsg_item_info_hs.Item(16, 12).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("T13" & vbNullChar).PadRight(8, vbNullChar))
                        kj_errmsg_item_info_hs.Item(16, 13).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("T14" & vbNullChar).PadRight(8, vbNullChar))
                        ' Flag 16 pairs with row 16 and err_no_017.
                        kj_errmsg_info_hs.Err_Renamed(16).Err_Flg = (System.Text.Encoding.GetEncoding(932)).GetBytes("1" & vbNullChar)
                        HS_chkHokensyaCU = False

                    End If
            End Select

            ' *「金額入力」が入力されている場合
            datachk_hs_errors.err_no_018 = "0" 'エラー無し
            ' Reset before rebuilding the T01–T14 sum. For types other than 05–07 the same sum was
            ' just built above, but it is built again here so this check does not depend on which
            ' Select branch ran.
            total = 0
            ' This sum runs for every H03 value, including 05–07, which skipped the sign check
            ' above.
            If IsNumeric(Trim(.T_01)) Then total = total + CDec(Trim(.T_01))
            If IsNumeric(Trim(.T_02)) Then total = total + CDec(Trim(.T_02))
            If IsNumeric(Trim(.T_03)) Then total = total + CDec(Trim(.T_03))
            If IsNumeric(Trim(.T_04)) Then total = total + CDec(Trim(.T_04))
            If IsNumeric(Trim(.T_05)) Then total = total + CDec(Trim(.T_05))
            If IsNumeric(Trim(.T_06)) Then total = total + CDec(Trim(.T_06))
            If IsNumeric(Trim(.T_07)) Then total = total + CDec(Trim(.T_07))
            If IsNumeric(Trim(.T_08)) Then total = total + CDec(Trim(.T_08))
            If IsNumeric(Trim(.T_09)) Then total = total + CDec(Trim(.T_09))
            If IsNumeric(Trim(.T_10)) Then total = total + CDec(Trim(.T_10))
            If IsNumeric(Trim(.T_11)) Then total = total + CDec(Trim(.T_11))
            If IsNumeric(Trim(.T_12)) Then total = total + CDec(Trim(.T_12))
            If IsNumeric(Trim(.T_13)) Then total = total + CDec(Trim(.T_13))
            ' T16 is not added, because it is the value this sum must equal.
            If IsNumeric(Trim(.T_14)) Then total = total + CDec(Trim(.T_14))

            ' A blank or non-numeric T16 skips the comparison and leaves err_no_019 as Initialize
            ' set it. Example: T01=1200, T02=300 need T16=1500.
            If IsNumeric(Trim(.T_16)) Then
                ' Example: T01=1200, T02=300 with T16=1499 fails and writes all fifteen items into
                ' row 18.
                If total = CDec(Trim(.T_16)) Then
                    datachk_hs_errors.err_no_019 = "0"  ' エラー無し
                Else
                    datachk_hs_errors.err_no_019 = "1"  ' エラー有り
                    ' Row 18 holds fifteen items, T01–T14 then T16. No T15 field is read anywhere
                    ' in this function.
                    kj_errmsg_item_info_hs.Item(18, 0).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("T01" & vbNullChar).PadRight(8, vbNullChar))
                    kj_errmsg_item_info_hs.Item(18, 1).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("T02" & vbNullChar).PadRight(8, vbNullChar))
                    kj_errmsg_item_info_hs.Item(18, 2).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("T03" & vbNullChar).PadRight(8, vbNullChar))
                    kj_errmsg_item_info_hs.Item(18, 3).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("T04" & vbNullChar).PadRight(8, vbNullChar))
                    kj_errmsg_item_info_hs.Item(18, 4).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("T05" & vbNullChar).PadRight(8, vbNullChar))
                    kj_errmsg_item_info_hs.Item(18, 5).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("T06" & vbNullChar).PadRight(8, vbNullChar))
                    kj_errmsg_item_info_hs.Item(18, 6).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("T07" & vbNullChar).PadRight(8, vbNullChar))
                    kj_errmsg_item_info_hs.Item(18, 7).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("T08" & vbNullChar).PadRight(8, vbNullChar))
                    kj_errmsg_item_info_hs.Item(18, 8).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("T09" & vbNullChar).PadRight(8, vbNullChar))
                    kj_errmsg_item_info_hs.Item(18, 9).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("T10" & vbNullChar).PadRight(8, vbNullChar))
                    kj_errmsg_item_info_hs.Item(18, 10).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("T11" & vbNullChar).PadRight(8, vbNullChar))
                    kj_errmsg_item_info_hs.Item(18, 11).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("T12" & vbNullChar).PadRight(8, vbNullChar))
                    kj_errmsg_item_info_hs.Item(18, 12).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("T13" & vbNullChar).PadRight(8, vbNullChar))
                    kj_errmsg_item_info_hs.Item(18, 13).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("T14" & vbNullChar).PadRight(8, vbNullChar))
                    kj_errmsg_item_info_hs.Item(18, 14).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("T16" & vbNullChar).PadRight(8, vbNullChar))
                    ' Flag 18 pairs with row 18 and err_no_019.
                    kj_errmsg_info_hs.Err_Renamed(18).Err_Flg = (System.Text.Encoding.GetEncoding(932)).GetBytes("1" & vbNullChar)
                    HS_chkHokensyaCU = False
                End If
            End If

            ' *「K01:一般治療」が入力されている場合、その金額が同じであること
            total = 0
            ' Both sides are cleared before each category check below. Without the reset, category
            ' 02 would compare against values carried over from category 01.
            total2 = 0

            ' For each category n from 01 to 14, K_n must equal I_n + T_n, with blanks as zero.
            ' All three blank gives 0 = 0 and passes.
            If IsNumeric(Trim(.K_01)) Then total = total + CDec(Trim(.K_01))
            ' I01 and T01 both feed total2, so K01 must equal their combined value.
            If IsNumeric(Trim(.I_01)) Then total2 = total2 + CDec(Trim(.I_01))
            If IsNumeric(Trim(.T_01)) Then total2 = total2 + CDec(Trim(.T_01))
            ' Example: K01=10, I01=6, T01=4 passes; K01=10, I01=6 with T01 blank gives 10 against
            ' 6 and fails.
            If total = total2 Then
                datachk_hs_errors.err_no_020 = "0"  ' エラー無し
            Else
                datachk_hs_errors.err_no_020 = "1"  ' エラー有り
                ' Row 19 lists K01, I01, T01 in that order. Every category row from 19 to 32 uses
                ' the same K, I, T column layout.
                kj_errmsg_item_info_hs.Item(19, 0).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("K01" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(19, 1).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("I01" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(19, 2).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("T01" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_info_hs.Err_Renamed(19).Err_Flg = (System.Text.Encoding.GetEncoding(932)).GetBytes("1" & vbNullChar)
                HS_chkHokensyaCU = False
            End If

            ' *「K02:歯科診療(医科一部除く)」が入力されている場合、その金額が同じであること
            total = 0
            total2 = 0

            ' Category 02 has K02 on one side and I02 plus T02 on the other, with each blank or
            ' non-numeric field counting as zero.
            If IsNumeric(Trim(.K_02)) Then total = total + CDec(Trim(.K_02))
            If IsNumeric(Trim(.I_02)) Then total2 = total2 + CDec(Trim(.I_02))
            If IsNumeric(Trim(.T_02)) Then total2 = total2 + CDec(Trim(.T_02))
            ' Same rule for category 02, recorded in err_no_021 and row 20. Example: K02=3, I02=3,
            ' T02=0 passes.
            If total = total2 Then
                datachk_hs_errors.err_no_021 = "0"  ' エラー無し
            Else
                datachk_hs_errors.err_no_021 = "1"  ' エラー有り
                ' Row 20 holds K02, I02 and T02, with flag 20 set alongside.
                kj_errmsg_item_info_hs.Item(20, 0).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("K02" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(20, 1).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("I02" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(20, 2).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("T02" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_info_hs.Err_Renamed(20).Err_Flg = (System.Text.Encoding.GetEncoding(932)).GetBytes("1" & vbNullChar)
                HS_chkHokensyaCU = False
            End If

            ' *「K03:入院外食事」が入力されている場合、その金額が同じであること
            total = 0
            total2 = 0

            ' Category 03 follows the same pattern; its three fields are read fresh from the
            ' record.
            If IsNumeric(Trim(.K_03)) Then total = total + CDec(Trim(.K_03))
            If IsNumeric(Trim(.I_03)) Then total2 = total2 + CDec(Trim(.I_03))
            If IsNumeric(Trim(.T_03)) Then total2 = total2 + CDec(Trim(.T_03))
            ' Category 03 uses err_no_022 and row 21. Example: K03=8 with I03=5 and T03=2 gives 8
            ' against 7 and fails.
            If total = total2 Then
                datachk_hs_errors.err_no_022 = "0"  ' エラー無し
            Else
                datachk_hs_errors.err_no_022 = "1"  ' エラー有り
                kj_errmsg_item_info_hs.Item(21, 0).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("K03" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(21, 1).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("I03" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(21, 2).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("T03" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_info_hs.Err_Renamed(21).Err_Flg = (System.Text.Encoding.GetEncoding(932)).GetBytes("1" & vbNullChar)
                HS_chkHokensyaCU = False
            End If

            ' *「K04:訪問看護」が入力されている場合、その金額が同じであること
            total = 0
            total2 = 0

            If IsNumeric(Trim(.K_04)) Then total = total + CDec(Trim(.K_04))
            If IsNumeric(Trim(.I_04)) Then total2 = total2 + CDec(Trim(.I_04))
            If IsNumeric(Trim(.T_04)) Then total2 = total2 + CDec(Trim(.T_04))
            ' Category 04 uses err_no_023 and row 22. A negative T04 is not rejected here: K04=5,
            ' I04=7, T04=-2 passes.
            If total = total2 Then
                datachk_hs_errors.err_no_023 = "0"  ' エラー無し
            Else
                datachk_hs_errors.err_no_023 = "1"  ' エラー有り
                kj_errmsg_item_info_hs.Item(22, 0).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("K04" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(22, 1).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("I04" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(22, 2).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("T04" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_info_hs.Err_Renamed(22).Err_Flg = (System.Text.Encoding.GetEncoding(932)).GetBytes("1" & vbNullChar)
                HS_chkHokensyaCU = False
            End If

            ' *「K05:療養費(柔整)」が入力されている場合、その金額が同じであること
            total = 0
            total2 = 0

            ' Example: a blank K05 with I05=0 and T05=0 gives 0 against 0 and passes, so a blank K
            ' value can match explicit zeros.
            If IsNumeric(Trim(.K_05)) Then total = total + CDec(Trim(.K_05))
            If IsNumeric(Trim(.I_05)) Then total2 = total2 + CDec(Trim(.I_05))
            If IsNumeric(Trim(.T_05)) Then total2 = total2 + CDec(Trim(.T_05))
            ' Category 05 uses err_no_024 and row 23.
            If total = total2 Then
                datachk_hs_errors.err_no_024 = "0"  ' エラー無し
            Else
                datachk_hs_errors.err_no_024 = "1"  ' エラー有り
                kj_errmsg_item_info_hs.Item(23, 0).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("K05" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(23, 1).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("I05" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(23, 2).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("T05" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_info_hs.Err_Renamed(23).Err_Flg = (System.Text.Encoding.GetEncoding(932)).GetBytes("1" & vbNullChar)
                HS_chkHokensyaCU = False
            End If

            ' *「K06:療養費(その他)」が入力されている場合、その金額が同じであること
            total = 0
            total2 = 0

            ' Example: K06=20, I06=15 and T06=5 pass.
            If IsNumeric(Trim(.K_06)) Then total = total + CDec(Trim(.K_06))
            If IsNumeric(Trim(.I_06)) Then total2 = total2 + CDec(Trim(.I_06))
            If IsNumeric(Trim(.T_06)) Then total2 = total2 + CDec(Trim(.T_06))
            ' Category 06 uses err_no_025 and row 24.
            If total = total2 Then
                datachk_hs_errors.err_no_025 = "0"  ' エラー無し
            Else
                datachk_hs_errors.err_no_025 = "1"  ' エラー有り
                kj_errmsg_item_info_hs.Item(24, 0).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("K06" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(24, 1).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("I06" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(24, 2).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("T06" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_info_hs.Err_Renamed(24).Err_Flg = (System.Text.Encoding.GetEncoding(932)).GetBytes("1" & vbNullChar)
                HS_chkHokensyaCU = False
            End If

            ' *「K07:療養費(あんま)」が入力されている場合、その金額が同じであること
            total = 0
            total2 = 0

            ' Example: K07=0 with I07 blank and T07=3 fails, 0 against 3.
            If IsNumeric(Trim(.K_07)) Then total = total + CDec(Trim(.K_07))
            If IsNumeric(Trim(.I_07)) Then total2 = total2 + CDec(Trim(.I_07))
            If IsNumeric(Trim(.T_07)) Then total2 = total2 + CDec(Trim(.T_07))
            ' Category 07 uses err_no_026 and row 25.
            If total = total2 Then
                datachk_hs_errors.err_no_026 = "0"  ' エラー無し
            Else
                datachk_hs_errors.err_no_026 = "1"  ' エラー有り
                kj_errmsg_item_info_hs.Item(25, 0).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("K07" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(25, 1).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("I07" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(25, 2).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("T07" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_info_hs.Err_Renamed(25).Err_Flg = (System.Text.Encoding.GetEncoding(932)).GetBytes("1" & vbNullChar)
                HS_chkHokensyaCU = False
            End If

            ' *「K08:療養費(はり)」が入力されている場合、その金額が同じであること
            total = 0
            total2 = 0

            ' Non-numeric text such as a letter in I08 is skipped and counts as zero here. The
            ' format check near the end is the one that reports it.
            If IsNumeric(Trim(.K_08)) Then total = total + CDec(Trim(.K_08))
            If IsNumeric(Trim(.I_08)) Then total2 = total2 + CDec(Trim(.I_08))
            If IsNumeric(Trim(.T_08)) Then total2 = total2 + CDec(Trim(.T_08))
            ' Category 08 uses err_no_027 and row 26.
            If total = total2 Then
                datachk_hs_errors.err_no_027 = "0"  ' エラー無し
            Else
                datachk_hs_errors.err_no_027 = "1"  ' エラー有り
                kj_errmsg_item_info_hs.Item(26, 0).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("K08" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(26, 1).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("I08" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(26, 2).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("T08" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_info_hs.Err_Renamed(26).Err_Flg = (System.Text.Encoding.GetEncoding(932)).GetBytes("1" & vbNullChar)
                HS_chkHokensyaCU = False
            End If

            ' *「K09:移送」が入力されている場合、その金額が同じであること
            total = 0
            total2 = 0

            ' Example: K09=100, I09=60 and T09=40 pass.
            If IsNumeric(Trim(.K_09)) Then total = total + CDec(Trim(.K_09))
            If IsNumeric(Trim(.I_09)) Then total2 = total2 + CDec(Trim(.I_09))
            If IsNumeric(Trim(.T_09)) Then total2 = total2 + CDec(Trim(.T_09))
            ' Category 09 uses err_no_028 and row 27.
            If total = total2 Then
                datachk_hs_errors.err_no_028 = "0"  ' エラー無し
            Else
                datachk_hs_errors.err_no_028 = "1"  ' エラー有り
                kj_errmsg_item_info_hs.Item(27, 0).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("K09" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(27, 1).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("I09" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(27, 2).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("T09" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_info_hs.Err_Renamed(27).Err_Flg = (System.Text.Encoding.GetEncoding(932)).GetBytes("1" & vbNullChar)
                HS_chkHokensyaCU = False
            End If

            ' *「K10:療養費(結補)」が入力されている場合、その金額が同じであること
            total = 0
            total2 = 0

            ' Example: K10=9 with I10 and T10 both blank fails, 9 against 0.
            If IsNumeric(Trim(.K_10)) Then total = total + CDec(Trim(.K_10))
            If IsNumeric(Trim(.I_10)) Then total2 = total2 + CDec(Trim(.I_10))
            If IsNumeric(Trim(.T_10)) Then total2 = total2 + CDec(Trim(.T_10))
            ' Category 10 uses err_no_029 and row 28.
            If total = total2 Then
                datachk_hs_errors.err_no_029 = "0"  ' エラー無し
            Else
                datachk_hs_errors.err_no_029 = "1"  ' エラー有り
                kj_errmsg_item_info_hs.Item(28, 0).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("K10" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(28, 1).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("I10" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(28, 2).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("T10" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_info_hs.Err_Renamed(28).Err_Flg = (System.Text.Encoding.GetEncoding(932)).GetBytes("1" & vbNullChar)
                HS_chkHokensyaCU = False
            End If

            ' *「K11:療養費(精補)」が入力されている場合、その金額が同じであること
            total = 0
            total2 = 0

            ' Category 11 reads K11, I11 and T11 in the same way, so an all-blank category passes.
            If IsNumeric(Trim(.K_11)) Then total = total + CDec(Trim(.K_11))
            If IsNumeric(Trim(.I_11)) Then total2 = total2 + CDec(Trim(.I_11))
            If IsNumeric(Trim(.T_11)) Then total2 = total2 + CDec(Trim(.T_11))
            ' Category 11 uses err_no_030 and row 29.
            If total = total2 Then
                datachk_hs_errors.err_no_030 = "0"  ' エラー無し
            Else
                datachk_hs_errors.err_no_030 = "1"  ' エラー有り
                kj_errmsg_item_info_hs.Item(29, 0).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("K11" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(29, 1).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("I11" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(29, 2).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("T11" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_info_hs.Err_Renamed(29).Err_Flg = (System.Text.Encoding.GetEncoding(932)).GetBytes("1" & vbNullChar)
                HS_chkHokensyaCU = False
            End If

            ' *「K12:その他の助成」が入力されている場合、その金額が同じであること
            total = 0
            total2 = 0

            ' Example: K12=0, I12=0 and T12 blank give 0 against 0 and pass.
            If IsNumeric(Trim(.K_12)) Then total = total + CDec(Trim(.K_12))
            If IsNumeric(Trim(.I_12)) Then total2 = total2 + CDec(Trim(.I_12))
            If IsNumeric(Trim(.T_12)) Then total2 = total2 + CDec(Trim(.T_12))
            ' Category 12 uses err_no_031 and row 30.
            If total = total2 Then
                datachk_hs_errors.err_no_031 = "0"  ' エラー無し
            Else
                datachk_hs_errors.err_no_031 = "1"  ' エラー有り
                kj_errmsg_item_info_hs.Item(30, 0).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("K12" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(30, 1).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("I12" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(30, 2).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("T12" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_info_hs.Err_Renamed(30).Err_Flg = (System.Text.Encoding.GetEncoding(932)).GetBytes("1" & vbNullChar)
                HS_chkHokensyaCU = False
            End If

            ' *「K13:訪問看護<医療>」が入力されている場合、その金額が同じであること
            total = 0
            total2 = 0

            ' Example: K13=4, I13=1 and T13=2 give 4 against 3 and fail, marking row 31.
            If IsNumeric(Trim(.K_13)) Then total = total + CDec(Trim(.K_13))
            If IsNumeric(Trim(.I_13)) Then total2 = total2 + CDec(Trim(.I_13))
            If IsNumeric(Trim(.T_13)) Then total2 = total2 + CDec(Trim(.T_13))
            ' Category 13 uses err_no_032 and row 31.
            If total = total2 Then
                datachk_hs_errors.err_no_032 = "0"  ' エラー無し
            Else
                datachk_hs_errors.err_no_032 = "1"  ' エラー有り
                kj_errmsg_item_info_hs.Item(31, 0).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("K13" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(31, 1).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("I13" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(31, 2).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("T13" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_info_hs.Err_Renamed(31).Err_Flg = (System.Text.Encoding.GetEncoding(932)).GetBytes("1" & vbNullChar)
                HS_chkHokensyaCU = False
            End If

            ' *「K14:訪問看護<介護>」が入力されている場合、その金額が同じであること
            total = 0
            total2 = 0

            If IsNumeric(Trim(.K_14)) Then total = total + CDec(Trim(.K_14))
            If IsNumeric(Trim(.I_14)) Then total2 = total2 + CDec(Trim(.I_14))
            If IsNumeric(Trim(.T_14)) Then total2 = total2 + CDec(Trim(.T_14))
            ' Category 14 uses err_no_033 and row 32, the last category with a T field.
            If total = total2 Then
                datachk_hs_errors.err_no_033 = "0"  ' エラー無し
            Else
                datachk_hs_errors.err_no_033 = "1"  ' エラー有り
                kj_errmsg_item_info_hs.Item(32, 0).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("K14" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(32, 1).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("I14" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(32, 2).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("T14" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_info_hs.Err_Renamed(32).Err_Flg = (System.Text.Encoding.GetEncoding(932)).GetBytes("1" & vbNullChar)
                HS_chkHokensyaCU = False
            End If

            ' *「K15:療養費(施術和)」が入力されている場合、その金額が同じであること
            total = 0
            total2 = 0

            ' K15 has no T counterpart, so K15 must equal I15 alone, and row 33 marks only these
            ' two items. Example: K15=5 needs I15=5.
            If IsNumeric(Trim(.K_15)) Then total = total + CDec(Trim(.K_15))
            ' Only I15 goes into total2, because there is no T15 field to add.
            If IsNumeric(Trim(.I_15)) Then total2 = total2 + CDec(Trim(.I_15))
            If total = total2 Then
                datachk_hs_errors.err_no_034 = "0"  ' エラー無し
            Else
                datachk_hs_errors.err_no_034 = "1"  ' エラー有り
                ' Row 33 has two columns, K15 then I15. It is the only category row without a T
                ' column.
                kj_errmsg_item_info_hs.Item(33, 0).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("K15" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(33, 1).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("I15" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_info_hs.Err_Renamed(33).Err_Flg = (System.Text.Encoding.GetEncoding(932)).GetBytes("1" & vbNullChar)
                HS_chkHokensyaCU = False
            End If

            ' *「K16:被保険者人員」が入力されている場合、その金額が同じであること
            total = 0
            total2 = 0

            ' K16 must equal I16 + T16, with blanks counting as zero. When the per-category checks
            ' pass (K_n = I_n + T_n for 01–14, K15 = I15) and the three total checks pass, this
            ' holds as well. Example: K16=100, I16=70, T16=30 passes.
            If IsNumeric(Trim(.K_16)) Then total = total + CDec(Trim(.K_16))
            ' I16 and T16 together form the right side. A blank K16 with I16 and T16 also blank
            ' gives 0 against 0 and passes.
            If IsNumeric(Trim(.I_16)) Then total2 = total2 + CDec(Trim(.I_16))
            If IsNumeric(Trim(.T_16)) Then total2 = total2 + CDec(Trim(.T_16))
            If total = total2 Then
                datachk_hs_errors.err_no_035 = "0"  ' エラー無し
            Else
                datachk_hs_errors.err_no_035 = "1"  ' エラー有り
                ' Row 34 lists K16, I16, T16, the same layout as the category rows.
                kj_errmsg_item_info_hs.Item(34, 0).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("K16" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(34, 1).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("I16" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(34, 2).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("T16" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_info_hs.Err_Renamed(34).Err_Flg = (System.Text.Encoding.GetEncoding(932)).GetBytes("1" & vbNullChar)
                HS_chkHokensyaCU = False
            End If

            ' *「H03:保険者区分＝01～04の場合」
            ' *「K17～K20:上記A～Dの療養諸費或いは療養費の対象者数」に１つでも数値が入力されていること
            ' ver3.30
            ' 追加a.「徴収金額」(T01～T14)の例外条件を追加].
            ' 保険者区分=05 ～07の場合は、入力チェックを行う
            ' 保険者区分=01 ～04の場合は、入力チェックを行わない
            Select Case .H_03
                ' For types 01–04 this check passes only when K17–K20 add to zero, with blanks and
                ' non-numeric text counting as zero. Any non-zero total fails and marks H03
                ' together with K17–K20 in row 35.
                Case "01", "02", "03", "04"
                    ' Cleared because total still holds the K16 value from the previous check.
                    total = 0

                    ' K17–K20 add the same way as the other sums, so entries that cancel, such as
                    ' K17=5 and K18=-5, give zero and pass.
                    If IsNumeric(Trim(.K_17)) Then total = total + CDec(Trim(.K_17))
                    If IsNumeric(Trim(.K_18)) Then total = total + CDec(Trim(.K_18))
                    If IsNumeric(Trim(.K_19)) Then total = total + CDec(Trim(.K_19))
                    If IsNumeric(Trim(.K_20)) Then total = total + CDec(Trim(.K_20))

                    If total = 0 Then
                        ' With a zero total, a type 01–04 record passes whether K17–K20 are blank
                        ' or all entered as zero.
                        datachk_hs_errors.err_no_036 = "0"  ' エラー無し
                    Else
                        datachk_hs_errors.err_no_036 = "1"  ' エラー有り
                        ' Row 35 starts with H03 in column 0, then K17–K20 in columns 1–4.
                        kj_errmsg_item_info_hs.Item(35, 0).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("H03" & vbNullChar).PadRight(8, vbNullChar))
                        kj_errmsg_item_info_hs.Item(35, 1).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("K17" & vbNullChar).PadRight(8, vbNullChar))
                        kj_errmsg_item_info_hs.Item(35, 2).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("K18" & vbNullChar).PadRight(8, vbNullChar))
                        kj_errmsg_item_info_hs.Item(35, 3).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("K19" & vbNullChar).PadRight(8, vbNullChar))
                        kj_errmsg_item_info_hs.Item(35, 4).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("K20" & vbNullChar).PadRight(8, vbNullChar))
                        ' Flag 35 pairs with row 35 and err_no_036.
                        kj_errmsg_info_hs.Err_Renamed(35).Err_Flg = (System.Text.Encoding.GetEncoding(932)).GetBytes("1" & vbNullChar)
                        HS_chkHokensyaCU = False
                    End If
                Case Else
                    ' Any other H03 value, including codes outside 01–07, is recorded as passing.
                    datachk_hs_errors.err_no_036 = "0"  ' エラー無し
            End Select

            ' *「保険者区分：05～07」の場合、少なくとも１つの「金額は入力する」

            ' ver3.30
            ' 追加a.
            ' 徴収金額=05 ～07 の場合は、入力チェックを行う
            ' それ以外の場合は、入力チェックを行わない
            Select Case .H_03
                ' For types 05–07 this check passes only when T01–T14 plus T16 add to zero, with
                ' blanks counting as zero. T16 is part of this sum, so T01=100 with T16=100 gives
                ' 200, not 100.
                Case "05", "06", "07"
                    ' Cleared because total holds a value from an earlier check, whichever branch
                    ' the previous Select took.
                    total = 0

                    If IsNumeric(Trim(.T_01)) Then total = total + CDec(Trim(.T_01))
                    If IsNumeric(Trim(.T_02)) Then total = total + CDec(Trim(.T_02))
                    If IsNumeric(Trim(.T_03)) Then total = total + CDec(Trim(.T_03))
                    If IsNumeric(Trim(.T_04)) Then total = total + CDec(Trim(.T_04))
                    If IsNumeric(Trim(.T_05)) Then total = total + CDec(Trim(.T_05))
                    If IsNumeric(Trim(.T_06)) Then total = total + CDec(Trim(.T_06))
                    If IsNumeric(Trim(.T_07)) Then total = total + CDec(Trim(.T_07))
                    If IsNumeric(Trim(.T_08)) Then total = total + CDec(Trim(.T_08))
                    If IsNumeric(Trim(.T_09)) Then total = total + CDec(Trim(.T_09))
                    If IsNumeric(Trim(.T_10)) Then total = total + CDec(Trim(.T_10))
                    If IsNumeric(Trim(.T_11)) Then total = total + CDec(Trim(.T_11))
                    If IsNumeric(Trim(.T_12)) Then total = total + CDec(Trim(.T_12))
                    If IsNumeric(Trim(.T_13)) Then total = total + CDec(Trim(.T_13))
                    If IsNumeric(Trim(.T_14)) Then total = total + CDec(Trim(.T_14))
                    ' T16 is added here alongside T01–T14, unlike the earlier T01–T14 sum that was
                    ' compared against T16.
                    If IsNumeric(Trim(.T_16)) Then total = total + CDec(Trim(.T_16))

                    If total = 0 Then
                        datachk_hs_errors.err_no_037 = "0"  ' エラー無し
                    Else
                        datachk_hs_errors.err_no_037 = "1"  ' エラー有り
                        ' Row 36 has sixteen columns: H03 first, then T01–T14, then T16.
                        kj_errmsg_item_info_hs.Item(36, 0).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("H03" & vbNullChar).PadRight(8, vbNullChar))
                        kj_errmsg_item_info_hs.Item(36, 1).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("T01" & vbNullChar).PadRight(8, vbNullChar))
                        kj_errmsg_item_info_hs.Item(36, 2).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("T02" & vbNullChar).PadRight(8, vbNullChar))
                        kj_errmsg_item_info_hs.Item(36, 3).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("T03" & vbNullChar).PadRight(8, vbNullChar))
                        kj_errmsg_item_info_hs.Item(36, 4).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("T04" & vbNullChar).PadRight(8, vbNullChar))
                        kj_errmsg_item_info_hs.Item(36, 5).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("T05" & vbNullChar).PadRight(8, vbNullChar))
                        kj_errmsg_item_info_hs.Item(36, 6).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("T06" & vbNullChar).PadRight(8, vbNullChar))
                        kj_errmsg_item_info_hs.Item(36, 7).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("T07" & vbNullChar).PadRight(8, vbNullChar))
                        kj_errmsg_item_info_hs.Item(36, 8).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("T08" & vbNullChar).PadRight(8, vbNullChar))
                        kj_errmsg_item_info_hs.Item(36, 9).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("T09" & vbNullChar).PadRight(8, vbNullChar))
                        kj_errmsg_item_info_hs.Item(36, 10).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("T10" & vbNullChar).PadRight(8, vbNullChar))
                        kj_errmsg_item_info_hs.Item(36, 11).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("T11" & vbNullChar).PadRight(8, vbNullChar))
                        kj_errmsg_item_info_hs.Item(36, 12).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("T12" & vbNullChar).PadRight(8, vbNullChar))
                        kj_errmsg_item_info_hs.Item(36, 13).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("T13" & vbNullChar).PadRight(8, vbNullChar))
                        kj_errmsg_item_info_hs.Item(36, 14).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("T14" & vbNullChar).PadRight(8, vbNullChar))
                        kj_errmsg_item_info_hs.Item(36, 15).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("T16" & vbNullChar).PadRight(8, vbNullChar))
                        ' Flag 36 pairs with row 36 and err_no_037.
                        kj_errmsg_info_hs.Err_Renamed(36).Err_Flg = (System.Text.Encoding.GetEncoding(932)).GetBytes("1" & vbNullChar)
                        HS_chkHokensyaCU = False
                    End If
                Case Else
                    ' Types other than 05–07, including invalid codes, are recorded as passing.
                    datachk_hs_errors.err_no_037 = "0"  ' エラー無し
            End Select

            ' *「H04:保険料点数>= 0であること
            If IsNumeric(Trim(.H_04)) Then
                ' A blank or non-numeric H04 leaves err_no_038 as set by Initialize. The same
                ' holds for H05, H06 and H07 below.
                If CDec(Trim(.H_04)) >= 0 Then
                    ' Zero passes; only a negative H04 writes "1".
                    datachk_hs_errors.err_no_038 = "0"  ' エラー無し
                Else
                    datachk_hs_errors.err_no_038 = "1"  ' エラー有り
                    ' Row 37 holds H04 alone and pairs with err_no_038.
                    kj_errmsg_item_info_hs.Item(37, 0).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("H04" & vbNullChar).PadRight(8, vbNullChar))
                    kj_errmsg_info_hs.Err_Renamed(37).Err_Flg = (System.Text.Encoding.GetEncoding(932)).GetBytes("1" & vbNullChar)
                    HS_chkHokensyaCU = False
                End If
            End If

            ' *「H05:一部負担金等の額（点数）」が０以上であること
            If IsNumeric(Trim(.H_05)) Then
                ' H05 follows the H04 rule, with err_no_039 and row 38.
                If CDec(Trim(.H_05)) >= 0 Then
                    datachk_hs_errors.err_no_039 = "0"  ' エラー無し
                Else
                    datachk_hs_errors.err_no_039 = "1"  ' エラー有り
                    kj_errmsg_item_info_hs.Item(38, 0).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("H05" & vbNullChar).PadRight(8, vbNullChar))
                    kj_errmsg_info_hs.Err_Renamed(38).Err_Flg = (System.Text.Encoding.GetEncoding(932)).GetBytes("1" & vbNullChar)
                    HS_chkHokensyaCU = False
                End If
            End If

            ' *「H06:内保険分の医療費」が０以上であること
            If IsNumeric(Trim(.H_06)) Then
                ' H06 uses err_no_040 and row 39. A negative H06 with a blank H07 also fails
                ' err_no_043 below, since the blank counts as zero.
                If CDec(Trim(.H_06)) >= 0 Then
                    datachk_hs_errors.err_no_040 = "0"  ' エラー無し
                Else
                    datachk_hs_errors.err_no_040 = "1"  ' エラー有り
                    kj_errmsg_item_info_hs.Item(39, 0).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("H06" & vbNullChar).PadRight(8, vbNullChar))
                    kj_errmsg_info_hs.Err_Renamed(39).Err_Flg = (System.Text.Encoding.GetEncoding(932)).GetBytes("1" & vbNullChar)
                    HS_chkHokensyaCU = False
                End If
            End If

            ' *「H06 = H04 + H05であること

            total = 0
            total2 = 0

            ' Blank or non-numeric values count as zero on both sides. Example: H04=800, H05=200
            ' need H06=1000; with all three blank, 0 = 0 passes.
            If IsNumeric(Trim(.H_06)) Then total = CDec(Trim(.H_06))
            ' H04 is assigned rather than added, since total2 was just cleared; H05 is then added
            ' to it.
            If IsNumeric(Trim(.H_04)) Then total2 = CDec(Trim(.H_04))
            If IsNumeric(Trim(.H_05)) Then total2 = total2 + CDec(Trim(.H_05))
            If total = total2 Then
                datachk_hs_errors.err_no_041 = "0"  ' エラー無し
            Else
                datachk_hs_errors.err_no_041 = "1"  ' エラー有り
                ' Row 40 lists H04, H05, H06, the two addends before their sum.
                kj_errmsg_item_info_hs.Item(40, 0).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("H04" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(40, 1).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("H05" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(40, 2).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("H06" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_info_hs.Err_Renamed(40).Err_Flg = (System.Text.Encoding.GetEncoding(932)).GetBytes("1" & vbNullChar)
                HS_chkHokensyaCU = False
            End If

            ' *「H07:公費等の法別番号」が０以上であること
            If IsNumeric(Trim(.H_07)) Then
                ' H07 uses err_no_042 and row 41.
                If CDec(Trim(.H_07)) >= 0 Then
                    datachk_hs_errors.err_no_042 = "0"  ' エラー無し
                Else
                    datachk_hs_errors.err_no_042 = "1"  ' エラー有り
                    kj_errmsg_item_info_hs.Item(41, 0).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("H07" & vbNullChar).PadRight(8, vbNullChar))
                    kj_errmsg_info_hs.Err_Renamed(41).Err_Flg = (System.Text.Encoding.GetEncoding(932)).GetBytes("1" & vbNullChar)
                    HS_chkHokensyaCU = False
                End If
            End If

            ' *「H06 >= H07」のチェック
            total = 0
            total2 = 0

            ' Assignments rather than additions, because each side holds a single field.
            If IsNumeric(Trim(.H_06)) Then total = CDec(Trim(.H_06))
            If IsNumeric(Trim(.H_07)) Then total2 = CDec(Trim(.H_07))
            ' H06 must be at least H07, with blanks as zero. Both blank passes, and a blank H07
            ' passes whenever H06 is not negative.
            If total >= total2 Then
                datachk_hs_errors.err_no_043 = "0"  ' エラー無し
            Else
                datachk_hs_errors.err_no_043 = "1"  ' エラー有り
                ' Row 42 lists H07 before H06, the bounded value before its bound.
                kj_errmsg_item_info_hs.Item(42, 0).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("H07" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(42, 1).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("H06" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_info_hs.Err_Renamed(42).Err_Flg = (System.Text.Encoding.GetEncoding(932)).GetBytes("1" & vbNullChar)
                HS_chkHokensyaCU = False
            End If

            ' *「H03:保険者区分＝05～07の場合」
            ' *「K16:被保険者人員」＝「K17」＋「K18」であること
            datachk_hs_errors.err_no_044 = "0"  ' エラー無し
            ' A blank or non-numeric K16 skips the whole check, and err_no_044 stays "0".
            If IsNumeric(Trim(.K_16)) Then
                total = 0
                ' This assigns instead of adding, which is correct only because total was cleared
                ' just above. K19 and K20 are not part of this sum. Example: K17=40, K18=60 need
                ' K16=100.
                If IsNumeric(Trim(.K_17)) Then total = CDec(Trim(.K_17))
                If IsNumeric(Trim(.K_18)) Then total = total + CDec(Trim(.K_18))

                ' This is a text range test, unlike the Select Case lists elsewhere. Any H03 that
                ' sorts between "05" and "07" inclusive qualifies, with no Trim applied.
                If "05" <= .H_03 And .H_03 <= "07" Then
                    ' Example: H03="06", K16=100, K17=40 and K18=50 compare 100 against 90 and
                    ' fail. With K17 and K18 both blank the sum is 0, so any non-zero K16 fails
                    ' for these types.
                    If CDec(Trim(.K_16)) = total Then
                    Else
                        datachk_hs_errors.err_no_044 = "1"  ' エラー有り
                        kj_errmsg_item_info_hs.Item(43, 0).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("H03" & vbNullChar).PadRight(8, vbNullChar))
                        kj_errmsg_info_hs.Err_Renamed(43).Err_Flg = (System.Text.Encoding.GetEncoding(932)).GetBytes("1" & vbNullChar)
                        ' Only H03 is marked on failure, not K16, K17 or K18, so the display
                        ' points at the type code.
                        HS_chkHokensyaCU = False
                    End If
                End If
            End If

            ' *全項目の形式チェック
            datachk_hs_errors.err_no_045 = "0"  ' エラー無し
            ' Or does not short-circuit, so kj_ChkPeriod runs on every field even after one fails.
            ' The chain does not record which field failed, so any single rejection marks all 58
            ' items in row 44 (H01–H03, K01–K20, I01–I16, T01–T14, T16, H04–H07 in that order).
            If Not kj_ChkPeriod(Trim(.H_01)) Or Not kj_ChkPeriod(Trim(.H_02)) Or Not kj_ChkPeriod(Trim(.H_03)) Or
               Not kj_ChkPeriod(Trim(.K_01)) Or Not kj_ChkPeriod(Trim(.K_02)) Or Not kj_ChkPeriod(Trim(.K_03)) Or
               Not kj_ChkPeriod(Trim(.K_04)) Or Not kj_ChkPeriod(Trim(.K_05)) Or Not kj_ChkPeriod(Trim(.K_06)) Or
               Not kj_ChkPeriod(Trim(.K_07)) Or Not kj_ChkPeriod(Trim(.K_08)) Or Not kj_ChkPeriod(Trim(.K_09)) Or
               Not kj_ChkPeriod(Trim(.K_10)) Or Not kj_ChkPeriod(Trim(.K_11)) Or Not kj_ChkPeriod(Trim(.K_12)) Or
               Not kj_ChkPeriod(Trim(.K_13)) Or Not kj_ChkPeriod(Trim(.K_14)) Or Not kj_ChkPeriod(Trim(.K_15)) Or
               Not kj_ChkPeriod(Trim(.K_16)) Or Not kj_ChkPeriod(Trim(.K_17)) Or Not kj_ChkPeriod(Trim(.K_18)) Or
               Not kj_ChkPeriod(Trim(.K_19)) Or Not kj_ChkPeriod(Trim(.K_20)) Or
               Not kj_ChkPeriod(Trim(.I_01)) Or Not kj_ChkPeriod(Trim(.I_02)) Or Not kj_ChkPeriod(Trim(.I_03)) Or
               Not kj_ChkPeriod(Trim(.I_04)) Or Not kj_ChkPeriod(Trim(.I_05)) Or Not kj_ChkPeriod(Trim(.I_06)) Or
               Not kj_ChkPeriod(Trim(.I_07)) Or Not kj_ChkPeriod(Trim(.I_08)) Or Not kj_ChkPeriod(Trim(.I_09)) Or
               Not kj_ChkPeriod(Trim(.I_10)) Or Not kj_ChkPeriod(Trim(.I_11)) Or Not kj_ChkPeriod(Trim(.I_12)) Or
               Not kj_ChkPeriod(Trim(.I_13)) Or Not kj_ChkPeriod(Trim(.I_14)) Or Not kj_ChkPeriod(Trim(.I_15)) Or
               Not kj_ChkPeriod(Trim(.I_16)) Or
               Not kj_ChkPeriod(Trim(.T_01)) Or Not kj_ChkPeriod(Trim(.T_02)) Or Not kj_ChkPeriod(Trim(.T_03)) Or
               Not kj_ChkPeriod(Trim(.T_04)) Or Not kj_ChkPeriod(Trim(.T_05)) Or Not kj_ChkPeriod(Trim(.T_06)) Or
               Not kj_ChkPeriod(Trim(.T_07)) Or Not kj_ChkPeriod(Trim(.T_08)) Or Not kj_ChkPeriod(Trim(.T_09)) Or
               Not kj_ChkPeriod(Trim(.T_10)) Or Not kj_ChkPeriod(Trim(.T_11)) Or Not kj_ChkPeriod(Trim(.T_12)) Or
               Not kj_ChkPeriod(Trim(.T_13)) Or Not kj_ChkPeriod(Trim(.T_14)) Or Not kj_ChkPeriod(Trim(.T_16)) Or
               Not kj_ChkPeriod(Trim(.H_04)) Or Not kj_ChkPeriod(Trim(.H_05)) Or Not kj_ChkPeriod(Trim(.H_06)) Or
               Not kj_ChkPeriod(Trim(.H_07)) Then
                ' Row 44 has fifty-eight columns, the widest row written by this function.
                datachk_hs_errors.err_no_045 = "1"  ' エラー有り
                kj_errmsg_item_info_hs.Item(44, 0).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("H01" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(44, 1).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("H02" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(44, 2).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("H03" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(44, 3).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("K01" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(44, 4).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("K02" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(44, 5).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("K03" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(44, 6).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("K04" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(44, 7).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("K05" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(44, 8).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("K06" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(44, 9).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("K07" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(44, 10).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("K08" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(44, 11).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("K09" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(44, 12).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("K10" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(44, 13).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("K11" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(44, 14).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("K12" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(44, 15).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("K13" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(44, 16).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("K14" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(44, 17).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("K15" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(44, 18).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("K16" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(44, 19).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("K17" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(44, 20).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("K18" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(44, 21).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("K19" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(44, 22).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("K20" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(44, 23).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("I01" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(44, 24).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("I02" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(44, 25).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("I03" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(44, 26).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("I04" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(44, 27).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("I05" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(44, 28).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("I06" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(44, 29).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("I07" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(44, 30).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("I08" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(44, 31).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("I09" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(44, 32).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("I10" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(44, 33).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("I11" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(44, 34).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("I12" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(44, 35).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("I13" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(44, 36).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("I14" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(44, 37).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("I15" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(44, 38).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("I16" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(44, 39).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("T01" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(44, 40).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("T02" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(44, 41).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("T03" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(44, 42).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("T04" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(44, 43).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("T05" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(44, 44).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("T06" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(44, 45).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("T07" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(44, 46).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("T08" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(44, 47).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("T09" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(44, 48).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("T10" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(44, 49).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("T11" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(44, 50).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("T12" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(44, 51).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("T13" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(44, 52).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("T14" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(44, 53).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("T16" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(44, 54).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("H04" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(44, 55).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("H05" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(44, 56).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("H06" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_hs.Item(44, 57).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("H07" & vbNullChar).PadRight(8, vbNullChar))
                ' Flag 44 pairs with row 44 and err_no_045.
                kj_errmsg_info_hs.Err_Renamed(44).Err_Flg = (System.Text.Encoding.GetEncoding(932)).GetBytes("1" & vbNullChar)
                HS_chkHokensyaCU = False
            End If

            '----------------------------------------------------------------
            ' *「H046、H047:費用額の警告チェック」
            ' ・「H06:内保険分の医療費」÷「K16:被保険者人員」が 4000 を超える、または 200 未満の場合は警告
            '----------------------------------------------------------------
            total = 0
            total2 = 0
            ' 046 and 047 are reset before the skip test, so a skipped record reports no warning
            ' rather than whatever Initialize or an earlier branch left.
            datachk_hs_errors.err_no_046 = "0"  ' エラー無し
            datachk_hs_errors.err_no_047 = "0"  ' エラー無し
            ' K16 becomes the divisor and H06 the numerator. A blank or non-numeric value stays at
            ' the zero set just above.
            If IsNumeric(Trim(.K_16)) Then total = CDec(Trim(.K_16))
            If IsNumeric(Trim(.H_06)) Then total2 = CDec(Trim(.H_06))

            ' Both ratio warnings are skipped when H02 is numeric and at least 300 and any of
            ' K17–K20 holds text after Trim. AndAlso stops CDec from running on a non-numeric H02.
            ' The outer And evaluates both sides, which is harmless because neither side can throw
            ' once the AndAlso guard holds.
            If (IsNumeric(Trim(.H_02)) AndAlso CDec(Trim(.H_02)) >= 300) And (Trim(.K_17) <> "" Or Trim(.K_18) <> "" Or Trim(.K_19) <> "" Or Trim(.K_20) <> "") Then
                '処理無し

            ElseIf total > 0 Then
                ' Decimal division of H06 by K16. Example: H06=1,000,000 with K16=200 gives 5000
                ' and sets 046; H06=30,000 with K16=200 gives 150 and sets 047 below. The total >
                ' 0 guard above prevents division by zero, so a blank, zero or negative K16 skips
                ' both warnings.
                If (total2 / total) > 4000 Then
                    datachk_hs_errors.err_no_046 = "1"  ' エラー有り
                    ' Rows 45 and 46 list K16 before H06, the divisor before the numerator.
                    kj_errmsg_item_info_hs.Item(45, 0).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("K16" & vbNullChar).PadRight(8, vbNullChar))
                    kj_errmsg_item_info_hs.Item(45, 1).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("H06" & vbNullChar).PadRight(8, vbNullChar))
                    ' Err_Flg "2" marks a warning rather than an error "1". It still makes the
                    ' function return False, so callers cannot tell a warning-only record from a
                    ' failed one by the return value and must read the flags.
                    kj_errmsg_info_hs.Err_Renamed(45).Err_Flg = (System.Text.Encoding.GetEncoding(932)).GetBytes("2" & vbNullChar)
                    HS_chkHokensyaCU = False
                Else
                    datachk_hs_errors.err_no_046 = "0"  ' エラー無し
                End If
                ' The two tests are separate Ifs, but no ratio can be both above 4000 and below
                ' 200, so at most one of 046 and 047 is set.
                If (total2 / total) < 200 Then
                    ' Example: H06=30,000 with K16=200 gives 150, below 200, so 047 is set. A
                    ' ratio of exactly 200 passes here, as does exactly 4000 for 046.
                    datachk_hs_errors.err_no_047 = "1"  ' エラー有り
                    kj_errmsg_item_info_hs.Item(46, 0).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("K16" & vbNullChar).PadRight(8, vbNullChar))
                    kj_errmsg_item_info_hs.Item(46, 1).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("H06" & vbNullChar).PadRight(8, vbNullChar))
                    ' Warning flag "2" goes in entry 46, pairing with row 46 and err_no_047.
                    kj_errmsg_info_hs.Err_Renamed(46).Err_Flg = (System.Text.Encoding.GetEncoding(932)).GetBytes("2" & vbNullChar)
                    HS_chkHokensyaCU = False
                Else
                    datachk_hs_errors.err_no_047 = "0"  ' エラー無し
                End If
            End If

            '----------------------------------------------------------------
            ' *「H048:公費等の警告チェック」
            ' ・「H06:内保険分の医療費」÷「H07」が 4 以上の場合は警告
            '----------------------------------------------------------------
            total = 0
            total2 = 0
            ' Reset before the skip test, for the same reason as 046 and 047 above.
            datachk_hs_errors.err_no_048 = "0"  ' エラー無し
            ' The roles swap here: total is the numerator H06 and total2 the divisor H07, the
            ' reverse of the 046/047 block.
            If IsNumeric(Trim(.H_06)) Then total = CDec(Trim(.H_06))
            If IsNumeric(Trim(.H_07)) Then total2 = CDec(Trim(.H_07))

            ' Same skip test as the 046/047 block. Example: H02="310" with K18="3" skips, while
            ' H02="310" with K17–K20 all blank runs the check.
            If (IsNumeric(Trim(.H_02)) AndAlso CDec(Trim(.H_02)) >= 300) And (Trim(.K_17) <> "" Or Trim(.K_18) <> "" Or Trim(.K_19) <> "" Or Trim(.K_20) <> "") Then
                'No Process
            Else
                ' Warning 048 applies only when H07 holds text after Trim. A blank H07 is never
                ' warned, but a zero or non-numeric H07 (which also leaves total2 at 0) warns at
                ' once instead of dividing.
                If Trim(.H_07) <> "" Then
                    ' A blank H07 cannot reach here, so total2 = 0 means H07 is zero or
                    ' non-numeric text.
                    If total2 = 0 Then
                        ' Set before any division is tried, so a zero divisor never reaches the
                        ' ratio test. Example: H07="0" warns here.
                        datachk_hs_errors.err_no_048 = "1"  ' エラー有り
                        kj_errmsg_item_info_hs.Item(47, 0).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("H06" & vbNullChar).PadRight(8, vbNullChar))
                        kj_errmsg_item_info_hs.Item(47, 1).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("H07" & vbNullChar).PadRight(8, vbNullChar))
                        kj_errmsg_info_hs.Err_Renamed(47).Err_Flg = (System.Text.Encoding.GetEncoding(932)).GetBytes("2" & vbNullChar)
                        HS_chkHokensyaCU = False
                    Else
                        ' The limit is inclusive: H06=1000 with H07=250 gives 4 and warns, while
                        ' H07=300 gives about 3.33 and passes.
                        If (total / total2) >= 4 Then
                            datachk_hs_errors.err_no_048 = "1"  ' エラー有り
                            kj_errmsg_item_info_hs.Item(47, 0).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("H06" & vbNullChar).PadRight(8, vbNullChar))
                            kj_errmsg_item_info_hs.Item(47, 1).Item_no = (System.Text.Encoding.GetEncoding(932)).GetBytes(("H07" & vbNullChar).PadRight(8, vbNullChar))
                            ' Flag 47 pairs with row 47 and err_no_048.
                            kj_errmsg_info_hs.Err_Renamed(47).Err_Flg = (System.Text.Encoding.GetEncoding(932)).GetBytes("2" & vbNullChar)
                            HS_chkHokensyaCU = False
                        Else
                            datachk_hs_errors.err_no_048 = "0"  ' エラー無し
                        End If

                    End If
                End If
            End If
            '--------------------------------------------------------------------------
            For i = 0 To UBound(datachk_hs_errors.err_no_049) - 1
                ' Clears the blank-field markers first, so each entry reflects only this record.
                datachk_hs_errors.err_no_049(i) = "0"
            Next
            '--------------------------------------------------------------------------
            ' *「K01～I16のいずれかの項目が入力されていること」
            '--------------------------------------------------------------------------
            For i = 0 To UBound(datachk_hs_errors.err_no_049) - 1
                ' Index i maps to one field in a fixed order: K01–K20 at 0–19, I01–I16 at 20–35,
                ' T01–T14 at 36–49, T16 at 50, and H04–H07 at 51–54. This is the same order as row
                ' 44 without H01–H03, so the row 44 column for field i is i + 3. A field that is
                ' empty after Trim sets its entry to "1".
                Select Case i
                    ' Case 0 is K01. A value of "0" is not blank and leaves the entry at "0",
                    ' while a field holding only spaces trims to "" and is flagged.
                    Case 0
                        If Trim(.K_01) = "" Then datachk_hs_errors.err_no_049(i) = "1"
                    Case 1
                        If Trim(.K_02) = "" Then datachk_hs_errors.err_no_049(i) = "1"
                    Case 2
                        If Trim(.K_03) = "" Then datachk_hs_errors.err_no_049(i) = "1"
                    Case 3
                        If Trim(.K_04) = "" Then datachk_hs_errors.err_no_049(i) = "1"
                    Case 4
                        If Trim(.K_05) = "" Then datachk_hs_errors.err_no_049(i) = "1"
                    Case 5
                        If Trim(.K_06) = "" Then datachk_hs_errors.err_no_049(i) = "1"
                    Case 6
                        If Trim(.K_07) = "" Then datachk_hs_errors.err_no_049(i) = "1"
                    Case 7
                        If Trim(.K_08) = "" Then datachk_hs_errors.err_no_049(i) = "1"
                    Case 8
                        If Trim(.K_09) = "" Then datachk_hs_errors.err_no_049(i) = "1"
                    Case 9
                        If Trim(.K_10) = "" Then datachk_hs_errors.err_no_049(i) = "1"
                    Case 10
                        If Trim(.K_11) = "" Then datachk_hs_errors.err_no_049(i) = "1"
                    Case 11
                        If Trim(.K_12) = "" Then datachk_hs_errors.err_no_049(i) = "1"
                    Case 12
                        If Trim(.K_13) = "" Then datachk_hs_errors.err_no_049(i) = "1"
                    Case 13
                        If Trim(.K_14) = "" Then datachk_hs_errors.err_no_049(i) = "1"
                    Case 14
                        If Trim(.K_15) = "" Then datachk_hs_errors.err_no_049(i) = "1"
                    Case 15
                        If Trim(.K_16) = "" Then datachk_hs_errors.err_no_049(i) = "1"
                    Case 16
                        If Trim(.K_17) = "" Then datachk_hs_errors.err_no_049(i) = "1"
                    Case 17
                        If Trim(.K_18) = "" Then datachk_hs_errors.err_no_049(i) = "1"
                    Case 18
                        If Trim(.K_19) = "" Then datachk_hs_errors.err_no_049(i) = "1"
                    Case 19
                        If Trim(.K_20) = "" Then datachk_hs_errors.err_no_049(i) = "1"
                    Case 20
                        If Trim(.I_01) = "" Then datachk_hs_errors.err_no_049(i) = "1"
                    Case 21
                        If Trim(.I_02) = "" Then datachk_hs_errors.err_no_049(i) = "1"
                    Case 22
                        If Trim(.I_03) = "" Then datachk_hs_errors.err_no_049(i) = "1"
                    Case 23
                        If Trim(.I_04) = "" Then datachk_hs_errors.err_no_049(i) = "1"
                    Case 24
                        If Trim(.I_05) = "" Then datachk_hs_errors.err_no_049(i) = "1"
                    Case 25
                        If Trim(.I_06) = "" Then datachk_hs_errors.err_no_049(i) = "1"
                    Case 26
                        If Trim(.I_07) = "" Then datachk_hs_errors.err_no_049(i) = "1"
                    Case 27
                        If Trim(.I_08) = "" Then datachk_hs_errors.err_no_049(i) = "1"
                    Case 28
                        If Trim(.I_09) = "" Then datachk_hs_errors.err_no_049(i) = "1"
                    Case 29
                        If Trim(.I_10) = "" Then datachk_hs_errors.err_no_049(i) = "1"
                    Case 30
                        If Trim(.I_11) = "" Then datachk_hs_errors.err_no_049(i) = "1"
                    Case 31
                        If Trim(.I_12) = "" Then datachk_hs_errors.err_no_049(i) = "1"
                    Case 32
                        If Trim(.I_13) = "" Then datachk_hs_errors.err_no_049(i) = "1"
                    Case 33
                        If Trim(.I_14) = "" Then datachk_hs_errors.err_no_049(i) = "1"
                    Case 34
                        If Trim(.I_15) = "" Then datachk_hs_errors.err_no_049(i) = "1"
                    Case 35
                        If Trim(.I_16) = "" Then datachk_hs_errors.err_no_049(i) = "1"
                    ' Case 36 starts the T block: T01 maps to entry 36 and flag 84.
                    Case 36
                        If Trim(.T_01) = "" Then datachk_hs_errors.err_no_049(i) = "1"
                    Case 37
                        If Trim(.T_02) = "" Then datachk_hs_errors.err_no_049(i) = "1"
                    Case 38
                        If Trim(.T_03) = "" Then datachk_hs_errors.err_no_049(i) = "1"
                    Case 39
                        If Trim(.T_04) = "" Then datachk_hs_errors.err_no_049(i) = "1"
                    Case 40
                        If Trim(.T_05) = "" Then datachk_hs_errors.err_no_049(i) = "1"
                    Case 41
                        If Trim(.T_06) = "" Then datachk_hs_errors.err_no_049(i) = "1"
                    Case 42
                        If Trim(.T_07) = "" Then datachk_hs_errors.err_no_049(i) = "1"
                    Case 43
                        If Trim(.T_08) = "" Then datachk_hs_errors.err_no_049(i) = "1"
                    Case 44
                        If Trim(.T_09) = "" Then datachk_hs_errors.err_no_049(i) = "1"
                    Case 45
                        If Trim(.T_10) = "" Then datachk_hs_errors.err_no_049(i) = "1"
                    Case 46
                        If Trim(.T_11) = "" Then datachk_hs_errors.err_no_049(i) = "1"
                    Case 47
                        If Trim(.T_12) = "" Then datachk_hs_errors.err_no_049(i) = "1"
                    Case 48
                        If Trim(.T_13) = "" Then datachk_hs_errors.err_no_049(i) = "1"
                    Case 49
                        If Trim(.T_14) = "" Then datachk_hs_errors.err_no_049(i) = "1"
                    ' Case 50 is T16. It follows T14 directly, so no index is used for T15.
                    Case 50
                        If Trim(.T_16) = "" Then datachk_hs_errors.err_no_049(i) = "1"
                    ' Case 51 starts H04–H07, the last four entries; H07 at index 54 maps to flag
                    ' 102.
                    Case 51
                        If Trim(.H_04) = "" Then datachk_hs_errors.err_no_049(i) = "1"
                    Case 52
                        If Trim(.H_05) = "" Then datachk_hs_errors.err_no_049(i) = "1"
                    Case 53
                        If Trim(.H_06) = "" Then datachk_hs_errors.err_no_049(i) = "1"
                    Case 54
                        If Trim(.H_07) = "" Then datachk_hs_errors.err_no_049(i) = "1"
                End Select
                ' Testing the entry just set keeps the err_no_049 array and flags 48 + i in step,
                ' so each blank field is marked in both.
                If datachk_hs_errors.err_no_049(i) = "1" Then
                    ' Blank fields are flagged "2", a warning, in Err_Renamed(48 + i), e.g. a
                    ' blank K01 sets entry 48 and a blank H07 sets entry 102. Unlike the other
                    ' warnings, this never sets the return value to False and writes no Item_no
                    ' row, so these flags can only be seen by reading Err_Renamed.
                    kj_errmsg_info_hs.Err_Renamed(48 + i).Err_Flg = (System.Text.Encoding.GetEncoding(932)).GetBytes("2" & vbNullChar)
                End If
            Next

        End With

    End Function

End Module
