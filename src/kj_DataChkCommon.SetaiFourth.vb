' Validates one application record (kj_se_details_rec) against cross-field rules, together with
' its detail rows (kj_se_private_rec) and the other records in kj_se_details_All_rec, and returns
' True only when no rule fails. For each rule it first resets a result field in
' datacheck_se_errors to "0". On failure it sets that field to "1", writes the involved item codes
' into kj_errmsg_item_info_se, and writes a flag digit into kj_errmsg_info_se, both at a slot tied
' to that rule. Checks run in a fixed order and continue after a failure, so one call can record
' many errors; only the last check returns early. Totals over the detail rows are summed partway
' through and reused by the later checks, so that summing loop must stay ahead of them.
Option Strict Off
Option Explicit On
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Partial Module kj_DataChkCommon
    ''' <summary>
    ''' Returns errflg, which starts True and is cleared by failing checks; the individual outcomes
    ''' stay in datacheck_se_errors and the two message tables this method fills.
    ''' </summary>
    Public Function SE_chkSetaiFourth() As Boolean

        ' Any runtime error below jumps to err_handle, such as an index past the bounds of
        ' kj_se_private_rec or err_no_225 when D_00 is larger than those arrays, or a D_00 too
        ' large for CShort; fields already set by earlier checks keep their values.
        On Error GoTo err_handle
        Dim tmpAge As String
        Dim errflg As Boolean = True
        Dim i As Short
        ' wkD_12, wkD_13 and wkD_16 are locals that start at 0 on each call and are filled only by
        ' the row-summing loop further down.
        Dim wkD_12 As Double
        Dim wkD_13 As Double
        Dim wkD_16 As Double
        With kj_se_details_rec
            '1.入院期間、外来期間のチェック
            datacheck_se_errors.err_no_196 = "0"
            ' A_13 and A_18 must be set together: a positive A_13 with a zero A_18 fails here, and
            ' the reverse case fails in the next check. A negative value in either triggers
            ' neither check. Up to error 225, the message slot is the error number plus 316 (196
            ' gives 512).
            If CNum(.A_13) > 0 And CNum(.A_18) = 0 Then
                datacheck_se_errors.err_no_196 = "1"
                ' Item codes become code page 932 bytes of the code padded with NULs to 8
                ' characters, so "A18" is A, 1, 8 and five NUL bytes; Err_Flg gets the flag digit
                ' plus one NUL.
                kj_errmsg_item_info_se.Item(512, 0).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("A18" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_se.Item(512, 1).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("A13" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_info_se.Err_Renamed(512).Err_Flg = System.Text.Encoding.GetEncoding(932).GetBytes("2" & vbNullChar)
                errflg = False
            End If

            datacheck_se_errors.err_no_197 = "0"
            If CNum(.A_18) > 0 And CNum(.A_13) = 0 Then
                datacheck_se_errors.err_no_197 = "1"
                kj_errmsg_item_info_se.Item(513, 0).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("A13" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_se.Item(513, 1).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("A18" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_info_se.Err_Renamed(513).Err_Flg = System.Text.Encoding.GetEncoding(932).GetBytes("2" & vbNullChar)
                errflg = False
            End If

            '負傷原因（A08)が柔道整復療養費のみの場合、柔整の負傷原因(B46)が必須
            datacheck_se_errors.err_no_198 = "0"
            ' For A_21 values 2, 5 and 6 only one combination passes: A_08 not 1 and B_46 nonzero.
            ' Example: A_21=5, A_08=1, B_46=3 reaches the second branch and names A08 and A21;
            ' A_08=0, B_46=0 reaches the third and names B46 and A21. All three failing branches
            ' share slot 514.
            If CNum(.A_21) = 2 Or CNum(.A_21) = 5 Or CNum(.A_21) = 6 Then
                If CNum(.A_08) = 1 And CNum(.B_46) = 0 Then
                    datacheck_se_errors.err_no_198 = "1"
                    kj_errmsg_item_info_se.Item(514, 0).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("A08" & vbNullChar).PadRight(8, vbNullChar))
                    kj_errmsg_item_info_se.Item(514, 1).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("B46" & vbNullChar).PadRight(8, vbNullChar))
                    kj_errmsg_item_info_se.Item(514, 2).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("A21" & vbNullChar).PadRight(8, vbNullChar))
                    kj_errmsg_info_se.Err_Renamed(514).Err_Flg = System.Text.Encoding.GetEncoding(932).GetBytes("1" & vbNullChar)
                    errflg = False
                Else
                    If CNum(.A_08) = 1 Then
                        datacheck_se_errors.err_no_198 = "1"
                        kj_errmsg_item_info_se.Item(514, 0).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("A08" & vbNullChar).PadRight(8, vbNullChar))
                        kj_errmsg_item_info_se.Item(514, 1).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("A21" & vbNullChar).PadRight(8, vbNullChar))
                        kj_errmsg_info_se.Err_Renamed(514).Err_Flg = System.Text.Encoding.GetEncoding(932).GetBytes("1" & vbNullChar)
                        errflg = False
                    Else
                        If CNum(.B_46) = 0 Then
                            datacheck_se_errors.err_no_198 = "1"
                            kj_errmsg_item_info_se.Item(514, 0).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("B46" & vbNullChar).PadRight(8, vbNullChar))
                            kj_errmsg_item_info_se.Item(514, 1).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("A21" & vbNullChar).PadRight(8, vbNullChar))
                            kj_errmsg_info_se.Err_Renamed(514).Err_Flg = System.Text.Encoding.GetEncoding(932).GetBytes("1" & vbNullChar)
                            errflg = False
                        End If
                    End If
                End If

            End If

            '2.3.同じ傷病で、複数の機関にかかっているものを以下項目がすべて同一である場合一つを残して、申請書を分割する
            '　ここでは、入院と外来の内容が違っていることを想定する
            'A21.外来。訪問にまたがらない。からかちゃだめ。
            '   保険者番号、被保険者記号、番号、本人家族区分、被保険者氏名、被保険者生年月日、被保険者性別、給付区分
            datacheck_se_errors.err_no_199 = "0"
            datacheck_se_errors.err_no_200 = "0"
            datacheck_se_errors.err_no_201 = "0"
            datacheck_se_errors.err_no_202 = "0"
            Dim cnt As Short
            Dim tmpData As Double
            ' Runs only when the current A_21 is 1, 3 or 5. Records with A_21 3 or 5 are compared
            ' only when the current A_21 is also 3 or 5 (errors 199, 200). Records with A_21 1 are
            ' compared only when the current A_21 is 1 (errors 201, 202). A current A_21 of 1
            ' never meets a 3 or 5 record, nor the reverse.
            If CNum(.A_21) = 1 Or CNum(.A_21) = 3 Or CNum(.A_21) = 5 Then   '外来だったら
                ' The loop starts at index 1, so element 0 of kj_se_details_All_rec is never
                ' compared; if UBound is 0 the body never runs.
                cnt = UBound(kj_se_details_All_rec)
                ' The flags are never reset inside the loop, so one mismatching record is enough;
                ' further mismatches only rewrite the same slots.
                For i = 1 To cnt
                    tmpData = CNum(kj_se_details_All_rec(i).A_21)   '外来のもの？
                    If tmpData = 3 Or tmpData = 5 Then


                        If CNum(.A_21) = 3 Or CNum(.A_21) = 5 Then
                            ' Example: current A_21=3 and B_44=100 against a record with A_21=5
                            ' and B_44=120 sets error 199.
                            If CNum(.B_44) <> CNum(kj_se_details_All_rec(i).B_44) Then
                                datacheck_se_errors.err_no_199 = "1"
                                kj_errmsg_item_info_se.Item(515, 0).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("B44" & vbNullChar).PadRight(8, vbNullChar))
                                kj_errmsg_item_info_se.Item(515, 1).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("A21" & vbNullChar).PadRight(8, vbNullChar))
                                kj_errmsg_info_se.Err_Renamed(515).Err_Flg = System.Text.Encoding.GetEncoding(932).GetBytes("2" & vbNullChar)
                                errflg = False
                            End If

                            If CNum(.E_44) <> CNum(kj_se_details_All_rec(i).E_44) Then
                                datacheck_se_errors.err_no_200 = "1"
                                kj_errmsg_item_info_se.Item(516, 0).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("E44" & vbNullChar).PadRight(8, vbNullChar))
                                kj_errmsg_item_info_se.Item(516, 1).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("A21" & vbNullChar).PadRight(8, vbNullChar))
                                kj_errmsg_info_se.Err_Renamed(516).Err_Flg = System.Text.Encoding.GetEncoding(932).GetBytes("2" & vbNullChar)
                                errflg = False
                            End If
                        End If

                    Else

                        '入院
                        If tmpData = 1 Then
                            If CNum(.A_21) = 1 Then
                                If CNum(.B_44) <> CNum(kj_se_details_All_rec(i).B_44) Then
                                    datacheck_se_errors.err_no_201 = "1"
                                    kj_errmsg_item_info_se.Item(517, 0).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("B44" & vbNullChar).PadRight(8, vbNullChar))
                                    kj_errmsg_item_info_se.Item(517, 1).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("A21" & vbNullChar).PadRight(8, vbNullChar))
                                    kj_errmsg_info_se.Err_Renamed(517).Err_Flg = System.Text.Encoding.GetEncoding(932).GetBytes("2" & vbNullChar)
                                    errflg = False
                                End If

                                If CNum(.E_44) <> CNum(kj_se_details_All_rec(i).E_44) Then
                                    datacheck_se_errors.err_no_202 = "1"
                                    kj_errmsg_item_info_se.Item(518, 0).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("E44" & vbNullChar).PadRight(8, vbNullChar))
                                    kj_errmsg_item_info_se.Item(518, 1).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("A21" & vbNullChar).PadRight(8, vbNullChar))
                                    kj_errmsg_info_se.Err_Renamed(518).Err_Flg = System.Text.Encoding.GetEncoding(932).GetBytes("2" & vbNullChar)
                                    errflg = False
                                End If
                            End If

                        End If
                    End If

                Next
            End If

            '追記　20130626
            datacheck_se_errors.err_no_203 = "0"
            ' With A_21 = 7, the sum of B_47, E_47 and C_47 must be positive, and the empty Then
            ' branch is the passing case. Because the values are summed, a negative one can cancel
            ' a positive one: 5 + (-5) + 0 = 0 fails.
            If CNum(.A_21) = 7 Then
                If CNum(.B_47) + CNum(.E_47) + CNum(.C_47) > 0 Then
                Else
                    datacheck_se_errors.err_no_203 = "1"
                    kj_errmsg_item_info_se.Item(519, 0).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("A21" & vbNullChar).PadRight(8, vbNullChar))
                    kj_errmsg_item_info_se.Item(519, 1).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("B47" & vbNullChar).PadRight(8, vbNullChar))
                    kj_errmsg_item_info_se.Item(519, 2).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("E47" & vbNullChar).PadRight(8, vbNullChar))
                    kj_errmsg_item_info_se.Item(519, 3).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("C47" & vbNullChar).PadRight(8, vbNullChar))
                    kj_errmsg_info_se.Err_Renamed(519).Err_Flg = System.Text.Encoding.GetEncoding(932).GetBytes("1" & vbNullChar)
                    errflg = False
                End If
            End If


            'B41(総括の診療日数）とE41（部位算定）

            datacheck_se_errors.err_no_217 = "0"
            ' Only pairing exactly zero with a positive value fails. B_41=3 with E_41=0 fails,
            ' both zero passes, and B_41=-1 with E_41=0 also passes because -1 is neither zero nor
            ' positive.
            If (CNum(.B_41) = 0 And CNum(.E_41) > 0) Or (CNum(.B_41) > 0 And CNum(.E_41) = 0) Then
                datacheck_se_errors.err_no_217 = "1"
                kj_errmsg_item_info_se.Item(533, 0).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("B41" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_se.Item(533, 1).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("E41" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_info_se.Err_Renamed(533).Err_Flg = System.Text.Encoding.GetEncoding(932).GetBytes("2" & vbNullChar)
                errflg = False
            End If

            'B43(初検料）必須
            datacheck_se_errors.err_no_218 = "0"
            ' Applies unconditionally: a zero in either B_43 or E_43 fails, whatever A_21 is.
            If CNum(.B_43) = 0 Or CNum(.E_43) = 0 Then
                datacheck_se_errors.err_no_218 = "1"
                kj_errmsg_item_info_se.Item(534, 0).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("B43" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_se.Item(534, 1).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("E43" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_info_se.Err_Renamed(534).Err_Flg = System.Text.Encoding.GetEncoding(932).GetBytes("1" & vbNullChar)
                errflg = False
            End If


            '#1256
            datacheck_se_errors.err_no_219 = "0"
            ' Same zero/positive pairing rule as for B_41 and E_41, applied to B_47 and E_47.
            If (CNum(.B_47) = 0 And CNum(.E_47) > 0) Or (CNum(.B_47) > 0 And CNum(.E_47) = 0) Then
                datacheck_se_errors.err_no_219 = "1"
                kj_errmsg_item_info_se.Item(535, 0).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("B47" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_item_info_se.Item(535, 1).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("E47" & vbNullChar).PadRight(8, vbNullChar))
                kj_errmsg_info_se.Err_Renamed(535).Err_Flg = System.Text.Encoding.GetEncoding(932).GetBytes("2" & vbNullChar)
                errflg = False
            End If


            'C47の場合、B47,E47は必須　20140410
            '#1287
            datacheck_se_errors.err_no_220 = "0"
            ' A positive C_47 also needs both B_47 and E_47 nonzero. B_47=0, E_47=0, C_47=2 passes
            ' the pairing check above but fails here.
            If CNum(.C_47) > 0 Then
                If CNum(.B_47) = 0 Or CNum(.E_47) = 0 Then
                    datacheck_se_errors.err_no_220 = "1"
                    kj_errmsg_item_info_se.Item(536, 0).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("B47" & vbNullChar).PadRight(8, vbNullChar))
                    kj_errmsg_item_info_se.Item(536, 1).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("E47" & vbNullChar).PadRight(8, vbNullChar))
                    kj_errmsg_item_info_se.Item(536, 2).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("C47" & vbNullChar).PadRight(8, vbNullChar))
                    kj_errmsg_info_se.Err_Renamed(536).Err_Flg = System.Text.Encoding.GetEncoding(932).GetBytes("2" & vbNullChar)
                    errflg = False
                End If
            End If

            '負傷日数>0　then　1日単価> 入院上限　2014年４月改正　追記　20140410
            datacheck_se_errors.err_no_221 = "0"
            ' When B_45 is below the kj_strIniValIryoFuka threshold (converted with CNum), a
            ' positive B_48 fails. Example with a threshold of 100: B_45=80 and B_48=5 fails,
            ' while B_45=100 passes whatever B_48 is.
            If CNum(.B_45) < CNum(kj_strIniValIryoFuka) Then
                If CNum(.B_48) > 0 Then
                    datacheck_se_errors.err_no_221 = "1"
                    kj_errmsg_item_info_se.Item(537, 0).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("B48" & vbNullChar).PadRight(8, vbNullChar))
                    kj_errmsg_item_info_se.Item(537, 1).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("B45" & vbNullChar).PadRight(8, vbNullChar))
                    kj_errmsg_info_se.Err_Renamed(537).Err_Flg = System.Text.Encoding.GetEncoding(932).GetBytes("2" & vbNullChar)
                    errflg = False
                End If
            End If

            datacheck_se_errors.err_no_222 = "0"
            ' Same rule for the E columns, using kj_strIniValKokiFuka as the threshold.
            If CNum(.E_45) < CNum(kj_strIniValKokiFuka) Then
                If CNum(.E_48) > 0 Then
                    datacheck_se_errors.err_no_222 = "1"
                    kj_errmsg_item_info_se.Item(538, 0).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("E48" & vbNullChar).PadRight(8, vbNullChar))
                    kj_errmsg_item_info_se.Item(538, 1).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("E45" & vbNullChar).PadRight(8, vbNullChar))
                    kj_errmsg_info_se.Err_Renamed(538).Err_Flg = System.Text.Encoding.GetEncoding(932).GetBytes("2" & vbNullChar)
                    errflg = False
                End If
            End If

            datacheck_se_errors.err_no_223 = "0"

            ' Same rule for the C columns, using kj_strIniValKaigoFuka as the threshold.
            If CNum(.C_45) < CNum(kj_strIniValKaigoFuka) Then
                If CNum(.C_48) > 0 Then
                    datacheck_se_errors.err_no_223 = "1"
                    kj_errmsg_item_info_se.Item(539, 0).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("C48" & vbNullChar).PadRight(8, vbNullChar))
                    kj_errmsg_item_info_se.Item(539, 1).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("C45" & vbNullChar).PadRight(8, vbNullChar))
                    kj_errmsg_info_se.Err_Renamed(539).Err_Flg = System.Text.Encoding.GetEncoding(932).GetBytes("2" & vbNullChar)
                    errflg = False
                End If

            End If


            '（２）柔整用申請書に関する共通チェック（詳細０）
            'D02(性別）
            datacheck_se_errors.err_no_224 = "0"
            ' Runs only when A_06 is 2 and D_00 is numeric. It looks only at the first detail row
            ' and fails when that row's D_02 is 4; row 0 is read even when D_00 is "0".
            If CNum(.A_06) = 2 Then
                If IsNumeric(Trim(.D_00)) Then
                    If CNum(kj_se_private_rec(0).D_02) = 4 Then
                        datacheck_se_errors.err_no_224 = "1"
                        kj_errmsg_item_info_se.Item(540, 0).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("D02-0" & vbNullChar).PadRight(8, vbNullChar))
                        kj_errmsg_item_info_se.Item(540, 1).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("A06" & vbNullChar).PadRight(8, vbNullChar))
                        kj_errmsg_info_se.Err_Renamed(540).Err_Flg = System.Text.Encoding.GetEncoding(932).GetBytes("1" & vbNullChar)
                        errflg = False
                    End If
                End If
            End If

            ' Clears the whole err_no_225 array, not just the rows up to D_00, so rows from an
            ' earlier call keep no stale "1".
            For i = 0 To UBound(datacheck_se_errors.err_no_225)
                datacheck_se_errors.err_no_225(i) = "0"
            Next i

            If IsNumeric(Trim(.D_00)) Then
                ' D_00 is the detail-row count: rows 0 to D_00-1 of kj_se_private_rec are checked.
                ' Row i reports into message slot 541 + i with item codes such as "D08-2", and the
                ' next check after these uses slot 554.
                For i = 0 To CShort(Trim(.D_00)) - 1
                    ' A row whose D_08 + D_12 + D_13 is positive passes only when D_15 is
                    ' non-blank and numerically 430000, 290000, 150000 or 0. The Trim test makes a
                    ' blank D_15 fail even if it compares equal to 0. Rows with a zero or negative
                    ' sum are skipped.
                    If CNum(kj_se_private_rec(i).D_08) + CNum(kj_se_private_rec(i).D_12) + CNum(kj_se_private_rec(i).D_13) > 0 Then    '実日数、往療距離、温罨法金額
                        'D15（コメント）がある場合、これ以外ならチェック
                        If (CNum(kj_se_private_rec(i).D_15) = 430000 Or CNum(kj_se_private_rec(i).D_15) = 290000 Or CNum(kj_se_private_rec(i).D_15) = 150000 Or CNum(kj_se_private_rec(i).D_15) = 0) And Trim(kj_se_private_rec(i).D_15) <> "" Then
                        Else
                            datacheck_se_errors.err_no_225(i) = "1"
                            kj_errmsg_item_info_se.Item(541 + i, 0).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("D08-" & i & vbNullChar).PadRight(8, vbNullChar))
                            kj_errmsg_item_info_se.Item(541 + i, 1).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("D12-" & i & vbNullChar).PadRight(8, vbNullChar))
                            kj_errmsg_item_info_se.Item(541 + i, 2).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("D13-" & i & vbNullChar).PadRight(8, vbNullChar))
                            kj_errmsg_item_info_se.Item(541 + i, 3).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("D15-" & i & vbNullChar).PadRight(8, vbNullChar))
                            kj_errmsg_info_se.Err_Renamed(541 + i).Err_Flg = System.Text.Encoding.GetEncoding(932).GetBytes("2" & vbNullChar)
                            errflg = False
                        End If

                    End If
                Next i
            End If

            '合計日数実日数か往療距離１０ｋｍを超える場合、温罨法料は必須
            wkD_12 = 0
            wkD_13 = 0
            If IsNumeric(Trim(.D_00)) Then

                For i = 0 To CShort(Trim(.D_00)) - 1
                    ' wkD_12 adds D_12 and D_13 as they are, but adds D_08 only when it is
                    ' positive. Example row: D_08=-2, D_12=3, D_13=1 adds 4.
                    wkD_12 = wkD_12 + CNum(kj_se_private_rec(i).D_12) + CNum(kj_se_private_rec(i).D_13)

                    If CNum(kj_se_private_rec(i).D_08) > 0 Then
                        wkD_12 = wkD_12 + CNum(kj_se_private_rec(i).D_08)
                    End If

                    wkD_16 = wkD_16 + CNum(kj_se_private_rec(i).D_16)
                    ' wkD_13 adds the full D_08 + D_12 + D_13 of each row, negative D_08 included,
                    ' but leaves out row 0 when its D_02 is 4. Example: row 0 with D_02=4 and sum
                    ' 6, plus row 1 with sum 7, gives wkD_13 = 7.
                    If i = 0 Then
                        If CNum(kj_se_private_rec(0).D_02) <> 4 Then
                            wkD_13 = wkD_13 + CNum(kj_se_private_rec(i).D_08) + CNum(kj_se_private_rec(i).D_12) + CNum(kj_se_private_rec(i).D_13)
                        End If
                    Else
                        wkD_13 = wkD_13 + CNum(kj_se_private_rec(i).D_08) + CNum(kj_se_private_rec(i).D_12) + CNum(kj_se_private_rec(i).D_13)
                    End If
                Next i
            End If

            'D决定金額申請
            '追加　51課題
            datacheck_se_errors.err_no_204 = "0"
            ' A negative D_16 total fails. wkD_16 can only be nonzero when D_00 was numeric, so
            ' the inner test holds whenever this branch is reached; the message names row 0's D16.
            If wkD_16 < 0 Then
                datacheck_se_errors.err_no_204 = "1"
                If IsNumeric(Trim(.D_00)) Then
                    kj_errmsg_item_info_se.Item(520, 0).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("D16-0" & vbNullChar).PadRight(8, vbNullChar))
                    kj_errmsg_info_se.Err_Renamed(520).Err_Flg = System.Text.Encoding.GetEncoding(932).GetBytes("1" & vbNullChar)
                    errflg = False
                End If
            End If

            '追加　55課題
            'wkD_12:合計日数　wkD_13:往療距離合計
            '合計日数実日数か往療距離１０ｋｍを超える場合、温罨法料、金額、決定金額は必須

            'wkD_16:決定金額

            datacheck_se_errors.err_no_226 = "0"
            ' When wkD_12 is below 430000, the D_16 total must be exactly 0. Example:
            ' wkD_12=100000 with a D_16 total of 500 fails, while wkD_12=430000 skips the check.
            ' With a non-numeric D_00 both totals are 0, so it passes.
            If wkD_12 < 430000 Then 'cnst_Protect　2014年４月改正 未満に修正
                If wkD_16 = 0 Then
                Else
                    datacheck_se_errors.err_no_226 = "1"
                    kj_errmsg_item_info_se.Item(554, 0).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("D08-0" & vbNullChar).PadRight(8, vbNullChar))
                    kj_errmsg_info_se.Err_Renamed(554).Err_Flg = System.Text.Encoding.GetEncoding(932).GetBytes("2" & vbNullChar)
                    errflg = False
                End If
            End If


            '(３）療養費支給申請書（柔整）の明細書に関する個別のチェック
            '＊生年月日・認定日比較チェック

            '生年月日、認定日、施術日を比較チェック
            '　認定日が39歳か66歳で生年月日と比較して歳入でない場合はエラーにする
            datacheck_se_errors.err_no_227 = "0"
            If IsNumeric(Trim(.D_00)) Then

                For i = 0 To CShort(Trim(.D_00)) - 1
                    Dim wkBirthYmd As String
                    ' Appends "01" to D_05 to form the birth-date string passed to kj_GetAge.
                    wkBirthYmd = kj_se_private_rec(i).D_05 & "01"


                    ' 年齢算出の基準日 ※上限処理の年齢率算定の基準日をセットする
                    Dim wkBaseVal As String
                    ' The base string is kj_strIniValNengo, then kj_strIniValNendoW as two digits,
                    ' then characters 5 and 6 of kj_strIniValUsedYear as two digits, then "30". It
                    ' comes out the same for each row because none of these values change inside
                    ' the loop.
                    wkBaseVal = kj_strIniValNengo & VB6.Format(kj_strIniValNendoW, "00") & VB6.Format(Mid(kj_strIniValUsedYear, 5, 2), "00") & "30"

                    kj_GetAge(wkBirthYmd, wkBaseVal, tmpAge)
                    '39～66歳にあたるまで、ループをまわす
                    If IsNumeric(tmpAge) Then
                        ' tmpAge is a String; with Option Strict Off it is converted to a number
                        ' for these comparisons. The 39 to 66 range is inclusive, and the first
                        ' row in range ends the search.
                        If 39 <= tmpAge And tmpAge <= 66 Then
                            'OK
                            Exit For
                        End If
                    End If
                Next i

                ' After a For loop runs to completion, i is one past its end value, which is D_00.
                ' So this holds only when no row's age was in range; with D_00 "0" the body never
                ' runs and it holds too. Only then does a positive C_45 fail.
                If i = CShort(Trim(.D_00)) Then

                    If CNum(.C_45) > 0 Then
                        datacheck_se_errors.err_no_227 = "1"
                        kj_errmsg_item_info_se.Item(555, 0).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("D05-0" & vbNullChar).PadRight(8, vbNullChar))
                        kj_errmsg_info_se.Err_Renamed(555).Err_Flg = System.Text.Encoding.GetEncoding(932).GetBytes("2" & vbNullChar)
                        errflg = False
                    End If
                End If
            End If

            '＊初検年月比較チェック
            datacheck_se_errors.err_no_228 = "0"
            ' A positive C_45 requires a nonzero C_43.
            If CNum(.C_45) > 0 Then
                If CNum(.C_43) = 0 Then
                    datacheck_se_errors.err_no_228 = "1"
                    kj_errmsg_item_info_se.Item(556, 0).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("C43" & vbNullChar).PadRight(8, vbNullChar))
                    kj_errmsg_item_info_se.Item(556, 1).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("C45" & vbNullChar).PadRight(8, vbNullChar))
                    kj_errmsg_info_se.Err_Renamed(556).Err_Flg = System.Text.Encoding.GetEncoding(932).GetBytes("2" & vbNullChar)
                    errflg = False
                End If
            End If

            '＊同意書年月比較チェック
            datacheck_se_errors.err_no_229 = "0"
            If IsNumeric(Trim(.D_00)) Then
                ' Row 0's D_02 is compared as text, so only the exact strings "1", "2" or "3"
                ' match. The check fails when one matches, the D_16 total is 0 and B_41 is
                ' positive.
                If (kj_se_private_rec(0).D_02 = "1" Or kj_se_private_rec(0).D_02 = "2" Or kj_se_private_rec(0).D_02 = "3") And wkD_16 = 0 Then
                    If CNum(.B_41) > 0 Then
                        datacheck_se_errors.err_no_229 = "1"
                        kj_errmsg_item_info_se.Item(557, 0).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("B41" & vbNullChar).PadRight(8, vbNullChar))
                        kj_errmsg_info_se.Err_Renamed(557).Err_Flg = System.Text.Encoding.GetEncoding(932).GetBytes("2" & vbNullChar)
                        errflg = False
                    End If
                End If
            End If

            'D決定金額　2014年４月改正　追記　20140410
            datacheck_se_errors.err_no_230 = "0"
            ' A wkD_13 total above 20000000 requires a nonzero B_48. On failure this check returns
            ' False at once instead of clearing errflg; as it is the last check, nothing else is
            ' skipped.
            If wkD_13 > 20000000 Then
                If CNum(.B_48) = 0 Then
                    datacheck_se_errors.err_no_230 = "1"
                    kj_errmsg_item_info_se.Item(558, 0).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("B48" & vbNullChar).PadRight(8, vbNullChar))
                    kj_errmsg_info_se.Err_Renamed(558).Err_Flg = System.Text.Encoding.GetEncoding(932).GetBytes("2" & vbNullChar)
                    Return False
                End If
            End If
        End With
        ' True only if no check above cleared errflg.
        Return errflg

' Reached only through On Error: marks err_no_000 and message slot 0 and returns False. Checks
' after the failing line do not run, so their err_no fields keep whatever values they held before
' this call.
err_handle:
        datacheck_se_errors.err_no_000 = "1"
        kj_errmsg_info_se.Err_Renamed(0).Err_Flg = System.Text.Encoding.GetEncoding(932).GetBytes("1" & vbNullChar)
        Return False
    End Function

End Module
