' Checks one loaded record against fifteen cross-field rules, numbered err_no_243 to err_no_257,
' using module-level state: kj_se_details_rec, kj_header_rec, the kj_se_private_rec entries, the
' insurer table kj_hoken_tbl_rec and values from the settings form. Each rule first resets its
' flag in datacheck_se_errors to "0". When the rule fails, it sets the flag to "1", records the
' related field names in kj_errmsg_item_info_se and raises the error flag of its row in
' kj_errmsg_info_se. Checks run in a fixed order and do not stop each other, so one record can
' collect many errors. The caller must fill those structures before the call and read the flags
' afterwards.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Partial Module kj_DataChkCommon
	''' <summary>
	''' Returns True only when no rule failed and no runtime error occurred. Every failing rule
	''' forces the result to False, and nothing in the routine sets it back to True. Only the last
	''' A22/A23 pairing rule ends the routine early after writing its error.
	''' </summary>
	Function SE_chkSetaiSeventh() As Boolean

        Dim i As Integer
        ' work1, work2 and work_ed are scratch accumulators shared by several rules, and each rule
        ' zeroes the ones it uses first. If rules are moved or split, keep those resets, or sums
        ' from an earlier rule will leak into the next.
        Dim work1, work2 As Decimal
        Dim kk As Short
        ' Multiplier taken from A_08 and applied to the three copay groups in rule 244.
        Dim work_edt_ratio As Double
        Dim work_tanki_hiritu As Double
        Dim work_sonota_hiritu As Double
        Dim work_tokuSTD_hiritu As Double
        ' Receives the value written by kj_GetAge. That value is tested for "?" before any numeric
        ' conversion.
        Dim work_age As String = ""
        Dim work_ed As Decimal
        Dim w_str1, w_str2 As String

        ' Any runtime error jumps to chk_err. Examples are a failed CShort or CDec, an
        ' out-of-range kj_se_private_rec index, or a negative length passed to Left. The rules
        ' after the failing line are then skipped, so their flags keep whatever values they held
        ' before this call.
        On Error GoTo chk_err
        ' The result starts as True, and each failing rule below sets it to False.
        SE_chkSetaiSeventh = True
        ' Prefecture code from the settings combo box, used as the prefix when searching the
        ' insurer table.
        Dim w_todouhuken_cod As String = ""
        ' Insurer number to look for in the table. It comes from the text box or from
        ' kj_strKeyHokensyaNo, depending on the user type.
        Dim w_shikuchouson_cod As String = ""
        ' Stays "" unless a table entry matches. In that case rule 243 fails for any A_04 whose
        ' first character is present.
        Dim w_hoken_cod As String = ""
        ' Table code with the two prefecture characters removed, compared against
        ' w_shikuchouson_cod.
        Dim w_oyaSEtai_hokensya_no As String = ""
        With kj_se_details_rec
            'kj_se_details構造体の内容をもとに点検するルーチン

            'A_04		通番号
            w_todouhuken_cod = Trim(Microsoft.VisualBasic.Left(frmConfig.cmbTodoufuken.Text, 2))
            ' When the user-type combo starts with "1", the insurer number typed on the form is
            ' used. Otherwise the stored key value kj_strKeyHokensyaNo is used.
            If Trim(Microsoft.VisualBasic.Left(frmConfig.cmbUser.Text, 2)) = "1" Then
                w_shikuchouson_cod = Trim(frmConfig.txtHokensyaNo.Text)
            Else
                w_shikuchouson_cod = kj_strKeyHokensyaNo
            End If

            ' Walks the first hoken_num table entries and stops at the first one whose decoded
            ' code starts with the prefecture code and whose remaining characters equal the
            ' insurer number. That entry's gun_no becomes the value A_04 must start with.
            For i = 0 To (kj_hoken_tbl_rec.hoken_num - 1)
                ' hoken_cod is a byte field decoded with code page 932. Only entries whose first
                ' two characters match the prefecture are examined further.
                If w_todouhuken_cod = Microsoft.VisualBasic.Left(System.Text.Encoding.GetEncoding(932).GetString(kj_hoken_tbl_rec.dat(i).hoken_cod), 2) Then
                    ' The code is cut at its first NUL, trimmed, and Mid from position 3 drops the
                    ' prefecture prefix. For example, "13456" followed by NULs becomes "456". A
                    ' code with no NUL makes InStr return 0, so Left receives -1 and the error
                    ' handler runs.
                    w_oyaSEtai_hokensya_no = Mid(Trim(Microsoft.VisualBasic.Left(System.Text.Encoding.GetEncoding(932).GetString(kj_hoken_tbl_rec.dat(i).hoken_cod), InStr(System.Text.Encoding.GetEncoding(932).GetString(kj_hoken_tbl_rec.dat(i).hoken_cod), vbNullChar) - 1)), 3)
                    If w_shikuchouson_cod = w_oyaSEtai_hokensya_no Then
                        w_hoken_cod = kj_hoken_tbl_rec.dat(i).gun_no
                        Exit For
                    End If
                End If
            Next

            ' Rule 243 compares only the first character of A_04 with the group number found
            ' above. A mismatch reports field A04 on error row 571.
            If Microsoft.VisualBasic.Left(New String(kj_se_details_rec.A_04), 1) = w_hoken_cod Then
                datacheck_se_errors.err_no_243 = "0"
            Else
                datacheck_se_errors.err_no_243 = "1"
                ' Each Item_no slot holds a NUL-terminated field name padded with NULs to eight
                ' characters and then encoded to bytes. The "2" written to Err_Flg is likewise
                ' NUL-terminated.
                kj_errmsg_item_info_se.Item(571, 0).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("A04" & vbNullChar).PadRight(8, Chr(0)))
                kj_errmsg_info_se.Err_Renamed(571).Err_Flg = System.Text.Encoding.GetEncoding(932).GetBytes("2" & vbNullChar)
                SE_chkSetaiSeventh = False
            End If

            ' Zeroed here so the three copay sums below start from nothing.
            work1 = 0
            work2 = 0

            ' The three differences start at 0. A group whose subtracted field (B_46, E_46 or
            ' C_46) is not numeric therefore keeps 0 and passes the ±100 test.
            work_tanki_hiritu = 0
            work_sonota_hiritu = 0
            work_tokuSTD_hiritu = 0
            ' Set to "0" outside the A_08 test, so records whose A_08 is not between "2" and "8"
            ' pass rule 244 without any calculation.
            datacheck_se_errors.err_no_244 = "0"

            '性別
            '2012.10.31
            If New String(kj_se_details_rec.A_08) >= "2" And _
               New String(kj_se_details_rec.A_08) <= "8" Then
                '2012.10.31
                If Trim(New String(kj_se_details_rec.A_08)) = "8" Then
                    ' A_08 was range-tested as text, not as a number. "8" maps to a ratio of 0.5,
                    ' and "2" to "7" map to the value divided by 10; for example "3" gives 0.3.
                    work_edt_ratio = 0.5
                Else
                    ' CNum converts the A_08 text before it is divided by 10.
                    work_edt_ratio = CNum(New String(kj_se_details_rec.A_08)) / 10
                End If

                '短期
                If IsNumeric(Trim(New String(kj_se_details_rec.B_43))) Then
                    ' Short-term group: (B_43 + B_44) × ratio − B_46. Either addend that is not
                    ' numeric counts as 0. For example, 1000 and 200 at ratio 0.3 give 360, and
                    ' subtracting B_46 = 300 leaves 60.
                    work1 = CDec(Trim(New String(kj_se_details_rec.B_43)))
                End If
                ' Adds B_44 to whatever B_43 contributed, which is 0 when B_43 was not numeric.
                If IsNumeric(Trim(New String(kj_se_details_rec.B_44))) Then
                    work1 = work1 + CDec(Trim(New String(kj_se_details_rec.B_44)))
                End If
                If IsNumeric(Trim(New String(kj_se_details_rec.B_46))) Then
                    ' The difference is computed only when B_46 is numeric. Otherwise
                    ' work_tanki_hiritu stays 0.
                    work_tanki_hiritu = (work1 * work_edt_ratio) - CDec(Trim(New String(kj_se_details_rec.B_46)))
                End If

                'その他
                work1 = 0
                ' "Other" group, using the same formula on E_43, E_44 and E_46. work1 was zeroed
                ' just before, so the short-term sum is not carried over.
                If IsNumeric(Trim(New String(kj_se_details_rec.E_43))) Then
                    work1 = CDec(Trim(New String(kj_se_details_rec.E_43)))
                End If
                If IsNumeric(Trim(New String(kj_se_details_rec.E_44))) Then
                    ' Adds E_44 to whatever E_43 contributed.
                    work1 = work1 + CDec(Trim(New String(kj_se_details_rec.E_44)))
                End If
                If IsNumeric(Trim(New String(kj_se_details_rec.E_46))) Then
                    ' Computed only when E_46 is numeric.
                    work_sonota_hiritu = (work1 * work_edt_ratio) - CDec(Trim(New String(kj_se_details_rec.E_46)))
                End If

                '特定療養
                work1 = 0
                ' Special-treatment group, using the same formula on C_43, C_44 and C_46 after
                ' work1 is zeroed again.
                If IsNumeric(Trim(New String(kj_se_details_rec.C_43))) Then
                    work1 = CDec(Trim(New String(kj_se_details_rec.C_43)))
                End If
                If IsNumeric(Trim(New String(kj_se_details_rec.C_44))) Then
                    ' Adds C_44 to whatever C_43 contributed.
                    work1 = work1 + CDec(Trim(New String(kj_se_details_rec.C_44)))
                End If
                If IsNumeric(Trim(New String(kj_se_details_rec.C_46))) Then
                    ' Computed only when C_46 is numeric.
                    work_tokuSTD_hiritu = (work1 * work_edt_ratio) - CDec(Trim(New String(kj_se_details_rec.C_46)))
                End If

                ' All three differences must lie strictly between -100 and 100. A difference of
                ' exactly 100 or -100 fails, and the error then lists A08 and all nine amount
                ' fields on row 572.
                If (work_tanki_hiritu > -100 And work_tanki_hiritu < 100) And (work_sonota_hiritu > -100 And work_sonota_hiritu < 100) And (work_tokuSTD_hiritu > -100 And work_tokuSTD_hiritu < 100) Then
                    datacheck_se_errors.err_no_244 = "0"
                Else
                    datacheck_se_errors.err_no_244 = "1"
                    kj_errmsg_item_info_se.Item(572, 0).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("A08" & vbNullChar).PadRight(8, Chr(0)))
                    kj_errmsg_item_info_se.Item(572, 1).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("B43" & vbNullChar).PadRight(8, Chr(0)))
                    kj_errmsg_item_info_se.Item(572, 2).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("B44" & vbNullChar).PadRight(8, Chr(0)))
                    kj_errmsg_item_info_se.Item(572, 3).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("B46" & vbNullChar).PadRight(8, Chr(0)))
                    kj_errmsg_item_info_se.Item(572, 4).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("E43" & vbNullChar).PadRight(8, Chr(0)))
                    kj_errmsg_item_info_se.Item(572, 5).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("E44" & vbNullChar).PadRight(8, Chr(0)))
                    kj_errmsg_item_info_se.Item(572, 6).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("E46" & vbNullChar).PadRight(8, Chr(0)))
                    kj_errmsg_item_info_se.Item(572, 7).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("C43" & vbNullChar).PadRight(8, Chr(0)))
                    kj_errmsg_item_info_se.Item(572, 8).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("C44" & vbNullChar).PadRight(8, Chr(0)))
                    kj_errmsg_item_info_se.Item(572, 9).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("C46" & vbNullChar).PadRight(8, Chr(0)))
                    kj_errmsg_info_se.Err_Renamed(572).Err_Flg = System.Text.Encoding.GetEncoding(932).GetBytes("2" & vbNullChar)
                    SE_chkSetaiSeventh = False
                End If
            End If

            '単価符号
            datacheck_se_errors.err_no_245 = "0"
            ' Rule 245: a numeric A_21 equal to 8 fails and reports A21 on row 573. A blank or
            ' non-numeric A_21 passes.
            If IsNumeric(Trim(New String(kj_se_details_rec.A_21))) Then
                ' CDec makes "08" and "8.0" count as 8 as well.
                If CDec(Trim(New String(kj_se_details_rec.A_21))) = 8 Then
                    datacheck_se_errors.err_no_245 = "1"
                    kj_errmsg_item_info_se.Item(573, 0).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("A21" & vbNullChar).PadRight(8, Chr(0)))
                    kj_errmsg_info_se.Err_Renamed(573).Err_Flg = System.Text.Encoding.GetEncoding(932).GetBytes("2" & vbNullChar)
                    SE_chkSetaiSeventh = False
                End If
            End If

            'ヘッダーレコード
            datacheck_se_errors.err_no_246 = "0"
            ' Rule 246, first case: a numeric header A_22 fails when its value is zero. A
            ' non-numeric A_22 that is not blank passes this rule.
            If IsNumeric(Trim(New String(kj_header_rec.A_22))) Then
                ' Any numeric form of zero, such as "00", fails here.
                If CDec(Trim(New String(kj_header_rec.A_22))) = 0 Then
                    datacheck_se_errors.err_no_246 = "1"
                    kj_errmsg_item_info_se.Item(574, 0).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("A08" & vbNullChar).PadRight(8, Chr(0)))
                    kj_errmsg_item_info_se.Item(574, 1).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("A22" & vbNullChar).PadRight(8, Chr(0)))
                    kj_errmsg_info_se.Err_Renamed(574).Err_Flg = System.Text.Encoding.GetEncoding(932).GetBytes("2" & vbNullChar)
                    SE_chkSetaiSeventh = False
                End If
            Else
                ' Second case: a blank A_22 fails unless A_08 is exactly "1". A_08 is compared
                ' untrimmed here, so "1" with padding does not count as "1".
                If New String(kj_se_details_rec.A_08) <> "1" And _
                   Trim(New String(kj_header_rec.A_22)) = "" Then
                    datacheck_se_errors.err_no_246 = "1"
                    kj_errmsg_item_info_se.Item(574, 0).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("A08" & vbNullChar).PadRight(8, Chr(0)))
                    kj_errmsg_item_info_se.Item(574, 1).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("A22" & vbNullChar).PadRight(8, Chr(0)))
                    kj_errmsg_info_se.Err_Renamed(574).Err_Flg = System.Text.Encoding.GetEncoding(932).GetBytes("2" & vbNullChar)
                    SE_chkSetaiSeventh = False
                End If
            End If

            'ヘッダーレコード
            datacheck_se_errors.err_no_247 = "0"
            ' Rule 247: a numeric A_23 of 430000 or less, negatives included, is allowed only when
            ' A_08 is "6", "7" or "8". The empty Then branch is the passing path.
            If IsNumeric(Trim(New String(kj_header_rec.A_23))) Then
                If CDec(Trim(New String(kj_header_rec.A_23))) <= 430000 Then
                    If New String(kj_se_details_rec.A_08) = "6" Or _
                       New String(kj_se_details_rec.A_08) = "7" Or _
                       New String(kj_se_details_rec.A_08) = "8" Then
                    Else
                        ' The failure reports both A08 and A23 on row 575.
                        datacheck_se_errors.err_no_247 = "1"
                        kj_errmsg_item_info_se.Item(575, 0).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("A08" & vbNullChar).PadRight(8, Chr(0)))
                        kj_errmsg_item_info_se.Item(575, 1).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("A23" & vbNullChar).PadRight(8, Chr(0)))
                        kj_errmsg_info_se.Err_Renamed(575).Err_Flg = System.Text.Encoding.GetEncoding(932).GetBytes("2" & vbNullChar)
                        SE_chkSetaiSeventh = False
                    End If
                End If
            End If

            'D16:限度額超え
            datacheck_se_errors.err_no_248 = "0"
            ' Rule 248 reuses work1 as the total of D_16 amounts and work2 as B_41.
            work1 = 0
            work2 = 0
            ' D_00 gives the number of kj_se_private_rec entries to read. Rule 248 does nothing
            ' when D_00 is not numeric or is below 1.
            If IsNumeric(Trim(New String(kj_se_details_rec.D_00))) Then
                If CDec(Trim(New String(kj_se_details_rec.D_00))) >= 1 Then

                    ' Entry 0 adds its D_16 only when its D_02 is not "4". Entries from 1 upward
                    ' are added unconditionally in the loop below.
                    If New String(kj_se_private_rec(0).D_02) <> "4" Then
                        If IsNumeric(Trim(New String(kj_se_private_rec(0).D_16))) Then
                            work1 = CDec(Trim(New String(kj_se_private_rec(0).D_16)))
                        End If
                    End If

                    ' CShort of D_00 sets the last index. When D_00 is 1, this loop runs zero
                    ' times, so only entry 0 can contribute.
                    For kk = 1 To CShort(Trim(New String(kj_se_details_rec.D_00))) - 1
                        If IsNumeric(Trim(New String(kj_se_private_rec(kk).D_16))) Then
                            work1 = work1 + (CDec(Trim(New String(kj_se_private_rec(kk).D_16))))
                        End If
                    Next

                    'D13-6:決定支給額
                    If IsNumeric(Trim(New String(kj_se_details_rec.B_41))) Then
                        ' B_41 is taken as the amount to compare. If B_41 is not numeric, work2
                        ' stays 0 and the ratio is 0%.
                        work2 = (CDec(Trim(New String(kj_se_details_rec.B_41))))
                    End If
                    ' The guard avoids division by zero, so a zero or negative D_16 total skips
                    ' the rule. The rule fails when B_41 is at least 30% of that total. For
                    ' example, 300 against 1000 gives 30 and fails.
                    If work1 > 0 Then
                        If ((work2 / work1) * 100) >= 30 Then
                            datacheck_se_errors.err_no_248 = "1"
                            ' The error always lists B41, D02-0 and D16-0 through D16-12, whatever
                            ' the actual entry count.
                            kj_errmsg_item_info_se.Item(576, 0).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("B41" & vbNullChar).PadRight(8, Chr(0)))
                            kj_errmsg_item_info_se.Item(576, 1).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("D02-0" & vbNullChar).PadRight(8, Chr(0)))
                            kj_errmsg_item_info_se.Item(576, 2).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("D16-0" & vbNullChar).PadRight(8, Chr(0)))
                            kj_errmsg_item_info_se.Item(576, 3).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("D16-1" & vbNullChar).PadRight(8, Chr(0)))
                            kj_errmsg_item_info_se.Item(576, 4).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("D16-2" & vbNullChar).PadRight(8, Chr(0)))
                            kj_errmsg_item_info_se.Item(576, 5).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("D16-3" & vbNullChar).PadRight(8, Chr(0)))
                            kj_errmsg_item_info_se.Item(576, 6).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("D16-4" & vbNullChar).PadRight(8, Chr(0)))
                            kj_errmsg_item_info_se.Item(576, 7).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("D16-5" & vbNullChar).PadRight(8, Chr(0)))
                            kj_errmsg_item_info_se.Item(576, 8).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("D16-6" & vbNullChar).PadRight(8, Chr(0)))
                            kj_errmsg_item_info_se.Item(576, 9).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("D16-7" & vbNullChar).PadRight(8, Chr(0)))
                            kj_errmsg_item_info_se.Item(576, 10).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("D16-8" & vbNullChar).PadRight(8, Chr(0)))
                            kj_errmsg_item_info_se.Item(576, 11).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("D16-9" & vbNullChar).PadRight(8, Chr(0)))
                            kj_errmsg_item_info_se.Item(576, 12).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("D16-10" & vbNullChar).PadRight(8, Chr(0)))
                            kj_errmsg_item_info_se.Item(576, 13).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("D16-11" & vbNullChar).PadRight(8, Chr(0)))
                            kj_errmsg_item_info_se.Item(576, 14).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("D16-12" & vbNullChar).PadRight(8, Chr(0)))
                            kj_errmsg_info_se.Err_Renamed(576).Err_Flg = System.Text.Encoding.GetEncoding(932).GetBytes("2" & vbNullChar)
                            SE_chkSetaiSeventh = False
                        End If
                    End If
                End If
            End If


            'D08 請求点数
            datacheck_se_errors.err_no_249 = "0"
            ' Rule 249 uses work1 for the D_08 total, work2 for the D_13 total and work_ed for the
            ' header A_23.
            work1 = 0
            work2 = 0
            work_ed = 0
            If IsNumeric(Trim(New String(kj_se_details_rec.D_00))) Then
                If CDec(Trim(New String(kj_se_details_rec.D_00))) >= 1 Then

                    ' Unlike rule 248, every entry from 0 to D_00-1 adds both D_08 and D_13.
                    ' Non-numeric values are ignored.
                    For kk = 0 To CShort(Trim(New String(kj_se_details_rec.D_00))) - 1
                        'D08-0
                        If IsNumeric(Trim(New String(kj_se_private_rec(kk).D_08))) Then
                            work1 = work1 + (CDec(Trim(New String(kj_se_private_rec(kk).D_08))))
                        End If

                        'D13-0
                        If IsNumeric(Trim(New String(kj_se_private_rec(kk).D_13))) Then
                            work2 = work2 + (CDec(Trim(New String(kj_se_private_rec(kk).D_13))))
                        End If
                    Next

                    '決定支給点数
                    If IsNumeric(Trim(New String(kj_header_rec.A_23))) Then
                        ' A non-numeric A_23 leaves work_ed at 0, so the difference becomes the
                        ' negated sum of the totals.
                        work_ed = CDec(Trim(New String(kj_header_rec.A_23)))
                    End If

                    ' A_23 minus both totals must stay strictly between -20,000,000 and
                    ' 20,000,000. For example, A_23 = 0 with totals of 15,000,000 and 5,000,000
                    ' gives exactly -20,000,000, which fails.
                    If ((work_ed - work1 - work2) <= -20000000 Or (work_ed - work1 - work2) >= 20000000) Then
                        datacheck_se_errors.err_no_249 = "1"
                        ' The error lists A23 together with all thirteen D08 and thirteen D13
                        ' slots on row 577.
                        kj_errmsg_item_info_se.Item(577, 0).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("A23" & vbNullChar).PadRight(8, Chr(0)))
                        kj_errmsg_item_info_se.Item(577, 1).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("D08-0" & vbNullChar).PadRight(8, Chr(0)))
                        kj_errmsg_item_info_se.Item(577, 2).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("D08-1" & vbNullChar).PadRight(8, Chr(0)))
                        kj_errmsg_item_info_se.Item(577, 3).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("D08-2" & vbNullChar).PadRight(8, Chr(0)))
                        kj_errmsg_item_info_se.Item(577, 4).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("D08-3" & vbNullChar).PadRight(8, Chr(0)))
                        kj_errmsg_item_info_se.Item(577, 5).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("D08-4" & vbNullChar).PadRight(8, Chr(0)))
                        kj_errmsg_item_info_se.Item(577, 6).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("D08-5" & vbNullChar).PadRight(8, Chr(0)))
                        kj_errmsg_item_info_se.Item(577, 7).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("D08-6" & vbNullChar).PadRight(8, Chr(0)))
                        kj_errmsg_item_info_se.Item(577, 8).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("D08-7" & vbNullChar).PadRight(8, Chr(0)))
                        kj_errmsg_item_info_se.Item(577, 9).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("D08-8" & vbNullChar).PadRight(8, Chr(0)))
                        kj_errmsg_item_info_se.Item(577, 10).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("D08-9" & vbNullChar).PadRight(8, Chr(0)))
                        kj_errmsg_item_info_se.Item(577, 11).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("D08-10" & vbNullChar).PadRight(8, Chr(0)))
                        kj_errmsg_item_info_se.Item(577, 12).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("D08-11" & vbNullChar).PadRight(8, Chr(0)))
                        kj_errmsg_item_info_se.Item(577, 13).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("D08-12" & vbNullChar).PadRight(8, Chr(0)))
                        kj_errmsg_item_info_se.Item(577, 14).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("D13-0" & vbNullChar).PadRight(8, Chr(0)))
                        kj_errmsg_item_info_se.Item(577, 15).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("D13-1" & vbNullChar).PadRight(8, Chr(0)))
                        kj_errmsg_item_info_se.Item(577, 16).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("D13-2" & vbNullChar).PadRight(8, Chr(0)))
                        kj_errmsg_item_info_se.Item(577, 17).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("D13-3" & vbNullChar).PadRight(8, Chr(0)))
                        kj_errmsg_item_info_se.Item(577, 18).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("D13-4" & vbNullChar).PadRight(8, Chr(0)))
                        kj_errmsg_item_info_se.Item(577, 19).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("D13-5" & vbNullChar).PadRight(8, Chr(0)))
                        kj_errmsg_item_info_se.Item(577, 20).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("D13-6" & vbNullChar).PadRight(8, Chr(0)))
                        kj_errmsg_item_info_se.Item(577, 21).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("D13-7" & vbNullChar).PadRight(8, Chr(0)))
                        kj_errmsg_item_info_se.Item(577, 22).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("D13-8" & vbNullChar).PadRight(8, Chr(0)))
                        kj_errmsg_item_info_se.Item(577, 23).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("D13-9" & vbNullChar).PadRight(8, Chr(0)))
                        kj_errmsg_item_info_se.Item(577, 24).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("D13-10" & vbNullChar).PadRight(8, Chr(0)))
                        kj_errmsg_item_info_se.Item(577, 25).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("D13-11" & vbNullChar).PadRight(8, Chr(0)))
                        kj_errmsg_item_info_se.Item(577, 26).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("D13-12" & vbNullChar).PadRight(8, Chr(0)))
                        kj_errmsg_info_se.Err_Renamed(577).Err_Flg = System.Text.Encoding.GetEncoding(932).GetBytes("2" & vbNullChar)
                        SE_chkSetaiSeventh = False
                    End If
                End If
            End If

            'D05-0  診療項月にて500015以上は診療実日数
            'D05-1
            'D05-2 
            'D05-3
            'D05-4
            'D05-5
            'D05-6
            'D05-7
            'D05-8
            'D05-9
            'D05-10
            'D05-11
            'D05-12
            datacheck_se_errors.err_no_250 = "0"
            ' Rule 250 uses work1 only as a found/not-found marker.
            work1 = 0
            If IsNumeric(Trim(New String(kj_se_details_rec.D_00))) Then
                If CDec(Trim(New String(kj_se_details_rec.D_00))) >= 1 Then
                    ' The loop stops at the first entry that meets the condition, so at most one
                    ' match matters.
                    For kk = 0 To CShort(Trim(New String(kj_se_details_rec.D_00))) - 1
                        work_age = ""
                        ' The entry's D_05 with "01" appended is the first argument. The second is
                        ' built from the configured era, the two-digit year, characters 5–6 of
                        ' kj_strIniValUsedYear and "30".
                        w_str1 = New String(kj_se_private_rec(kk).D_05) & "01"
                        w_str2 = kj_strIniValNengo & VB6.Format(kj_strIniValNendoW, "00") & VB6.Format(Mid(kj_strIniValUsedYear, 5, 2), "00") & "30"
                        ' Entries for which kj_GetAge returns False are skipped without error.
                        If kj_GetAge(w_str1, w_str2, work_age) = True Then
                            ' A "?" result or a blank D_08 skips the entry. This check must come
                            ' before CShort, which would fail on "?".
                            If work_age = "?" Or Trim(New String(kj_se_private_rec(kk).D_08)) = "" Then
                                'なにもしない
                            Else
                                If IsNumeric(Trim(New String(kj_se_private_rec(kk).D_08))) Then
                                    ' An entry fails the rule when work_age is below 15 and D_08
                                    ' is positive. A non-numeric work_age that is not "?" makes
                                    ' CShort raise an error.
                                    If CShort(work_age) < 15 And CDec(Trim(New String(kj_se_private_rec(kk).D_08))) > 0 Then
                                        work1 = 1
                                        Exit For
                                    End If
                                End If
                            End If
                        End If
                    Next

                    ' One matching entry is enough. The error lists every D05 and D08 slot on row
                    ' 578.
                    If work1 = 1 Then
                        datacheck_se_errors.err_no_250 = "1"
                        kj_errmsg_item_info_se.Item(578, 0).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("D05-0" & vbNullChar).PadRight(8, Chr(0)))
                        kj_errmsg_item_info_se.Item(578, 1).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("D05-1" & vbNullChar).PadRight(8, Chr(0)))
                        kj_errmsg_item_info_se.Item(578, 2).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("D05-2" & vbNullChar).PadRight(8, Chr(0)))
                        kj_errmsg_item_info_se.Item(578, 3).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("D05-3" & vbNullChar).PadRight(8, Chr(0)))
                        kj_errmsg_item_info_se.Item(578, 4).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("D05-4" & vbNullChar).PadRight(8, Chr(0)))
                        kj_errmsg_item_info_se.Item(578, 5).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("D05-5" & vbNullChar).PadRight(8, Chr(0)))
                        kj_errmsg_item_info_se.Item(578, 6).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("D05-6" & vbNullChar).PadRight(8, Chr(0)))
                        kj_errmsg_item_info_se.Item(578, 7).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("D05-7" & vbNullChar).PadRight(8, Chr(0)))
                        kj_errmsg_item_info_se.Item(578, 8).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("D05-8" & vbNullChar).PadRight(8, Chr(0)))
                        kj_errmsg_item_info_se.Item(578, 9).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("D05-9" & vbNullChar).PadRight(8, Chr(0)))
                        kj_errmsg_item_info_se.Item(578, 10).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("D05-10" & vbNullChar).PadRight(8, Chr(0)))
                        kj_errmsg_item_info_se.Item(578, 11).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("D05-11" & vbNullChar).PadRight(8, Chr(0)))
                        kj_errmsg_item_info_se.Item(578, 12).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("D05-12" & vbNullChar).PadRight(8, Chr(0)))
                        kj_errmsg_item_info_se.Item(578, 13).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("D08-0" & vbNullChar).PadRight(8, Chr(0)))
                        kj_errmsg_item_info_se.Item(578, 14).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("D08-1" & vbNullChar).PadRight(8, Chr(0)))
                        kj_errmsg_item_info_se.Item(578, 15).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("D08-2" & vbNullChar).PadRight(8, Chr(0)))
                        kj_errmsg_item_info_se.Item(578, 16).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("D08-3" & vbNullChar).PadRight(8, Chr(0)))
                        kj_errmsg_item_info_se.Item(578, 17).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("D08-4" & vbNullChar).PadRight(8, Chr(0)))
                        kj_errmsg_item_info_se.Item(578, 18).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("D08-5" & vbNullChar).PadRight(8, Chr(0)))
                        kj_errmsg_item_info_se.Item(578, 19).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("D08-6" & vbNullChar).PadRight(8, Chr(0)))
                        kj_errmsg_item_info_se.Item(578, 20).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("D08-7" & vbNullChar).PadRight(8, Chr(0)))
                        kj_errmsg_item_info_se.Item(578, 21).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("D08-8" & vbNullChar).PadRight(8, Chr(0)))
                        kj_errmsg_item_info_se.Item(578, 22).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("D08-9" & vbNullChar).PadRight(8, Chr(0)))
                        kj_errmsg_item_info_se.Item(578, 23).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("D08-10" & vbNullChar).PadRight(8, Chr(0)))
                        kj_errmsg_item_info_se.Item(578, 24).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("D08-11" & vbNullChar).PadRight(8, Chr(0)))
                        kj_errmsg_item_info_se.Item(578, 25).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("D08-12" & vbNullChar).PadRight(8, Chr(0)))
                        kj_errmsg_info_se.Err_Renamed(578).Err_Flg = System.Text.Encoding.GetEncoding(932).GetBytes("2" & vbNullChar)
                        SE_chkSetaiSeventh = False
                    End If
                End If
            End If

            'D17-0
            'D17-1
            'D17-2
            'D17-3
            'D17-4
            'D17-5
            'D17-6
            'D17-7
            'D17-8
            'D17-9
            'D17-10
            'D17-11
            'D17-12
            'D18-0
            '_v07 20130329↓
            For kk = 0 To UBound(datacheck_se_errors.err_no_251)
                ' Every per-entry flag of rule 251 is cleared first, so entries beyond this
                ' record's D_00 do not keep stale "1" values.
                datacheck_se_errors.err_no_251(kk) = "0"
            Next

            ' Rule 251 has no D_00 ≥ 1 guard. A D_00 of zero or less gives an empty loop, and a
            ' non-numeric D_00 skips the rule.
            If IsNumeric(Trim(New String(kj_se_details_rec.D_00))) Then
                For kk = 0 To CShort(Trim(New String(kj_se_details_rec.D_00))) - 1
                    With kj_se_private_rec(kk)
                        ' When an entry's D_06 is "1", "2" or "4", its D_18 must be "1" or "2".
                        ' Other D_06 values are not checked.
                        If New String(.D_06) = "1" Or _
                           New String(.D_06) = "2" Or _
                           New String(.D_06) = "4" Then
                            If New String(.D_18) = "1" Or _
                                New String(.D_18) = "2" Then
                            Else
                                ' Only that entry's flag is raised, and its error row is 579 plus
                                ' the entry index.
                                datacheck_se_errors.err_no_251(kk) = "1"
                                ' Unlike the checks above, this one writes a single byte. It takes
                                ' the Err_Knd value selected by kj_strIniUserType and stores it in
                                ' the first byte of Err_Flg.
                                kj_errmsg_info_se.Err_Renamed(579 + kk).Err_Flg(0) = kj_errmsg_info_se.Err_Renamed(579 + kk).Err_Knd(kj_strIniUserType)
                                SE_chkSetaiSeventh = False
                            End If
                        End If
                    End With
                Next
            End If

            '_v07 20130329↓
            For kk = 0 To UBound(datacheck_se_errors.err_no_252)
                ' Clears every per-entry flag of rule 252 before the entries are tested.
                datacheck_se_errors.err_no_252(kk) = "0"
            Next
            ' Uses the same D_00 handling as rule 251. The error rows start at 592, which is 13
            ' rows after 579.
            If IsNumeric(Trim(New String(kj_se_details_rec.D_00))) Then
                For kk = 0 To CShort(Trim(New String(kj_se_details_rec.D_00))) - 1
                    With kj_se_private_rec(kk)
                        ' When D_06 is "1" or "4", the trimmed D_15 may be neither "0" nor blank.
                        ' Because this is a text comparison, "00" passes.
                        If New String(.D_06) = "1" Or _
                           New String(.D_06) = "4" Then
                            If Trim(New String(.D_15)) = "0" Or Trim(New String(.D_15)) = "" Then
                                datacheck_se_errors.err_no_252(kk) = "1"
                                ' The error row is 592 plus the entry index, filled from Err_Knd
                                ' in the same way as rule 251.
                                kj_errmsg_info_se.Err_Renamed(592 + kk).Err_Flg(0) = kj_errmsg_info_se.Err_Renamed(592 + kk).Err_Knd(kj_strIniUserType)
                                SE_chkSetaiSeventh = False
                            End If
                        End If
                    End With
                Next
            End If

            '6歳 外来年間上限対象者として処理
            datacheck_se_errors.err_no_253 = "0"
            ' Rule 253, first step: work1 becomes 1 when any entry has a work_age from 0 to 6.
            ' Entry 0 is skipped when its D_02 is "4".
            work1 = 0
            If IsNumeric(Trim(New String(kj_se_details_rec.D_00))) Then
                For kk = 0 To CShort(Trim(New String(kj_se_details_rec.D_00))) - 1
                    ' The empty Then branch is how entry 0 is skipped; later entries are never
                    ' skipped by this test.
                    If kk = 0 And New String(kj_se_private_rec(kk).D_02) = "4" Then
                    Else
                        work_age = ""
                        ' The names are swapped compared with the other rules, but kj_GetAge still
                        ' receives D_05 & "01" first and the configured date second.
                        w_str2 = New String(kj_se_private_rec(kk).D_05) & "01"
                        w_str1 = kj_strIniValNengo & VB6.Format(kj_strIniValNendoW, "00") & VB6.Format(Mid(kj_strIniValUsedYear, 5, 2), "00") & "30"
                        If kj_GetAge(w_str2, w_str1, work_age) = True Then
                            If work_age = "?" Then
                            Else
                                ' The age limit here is below 7, whereas rule 254 uses below 6.
                                If 0 <= CShort(work_age) And CShort(work_age) < 7 Then
                                    work1 = 1
                                    '_v08 20130329↓
                                    Exit For
                                    '_v08 20130329↑
                                End If
                            End If
                        End If
                    End If
                Next
            End If

            '同一レコードに算定理由エラーがないかチェック
            work2 = 0
            ' B_51 and E_50 are read into work2 and work_ed. A value that is not numeric counts as
            ' 0.
            work_ed = 0
            If IsNumeric(Trim(New String(kj_se_details_rec.B_51))) Then
                'B51-0 小児特定疾患とのチェック
                work2 = CDec(Trim(New String(kj_se_details_rec.B_51)))
            End If
            If IsNumeric(Trim(New String(kj_se_details_rec.E_50))) Then
                'エラーがある時
                work_ed = CDec(Trim(New String(kj_se_details_rec.E_50)))
            End If
            '算定理由エラーがある時
            If work2 > 0 And work_ed > 0 Then
                ' Rule 253 fails, on row 605, when B_51 and E_50 are both positive and no entry
                ' aged under 7 was found.
                If work1 = 0 Then
                    datacheck_se_errors.err_no_253 = "1"
                    kj_errmsg_info_se.Err_Renamed(605).Err_Flg(0) = kj_errmsg_info_se.Err_Renamed(605).Err_Knd(kj_strIniUserType)
                    SE_chkSetaiSeventh = False
                End If
            End If

            '6歳 外来年間上限対象者として処理
            datacheck_se_errors.err_no_254 = "0"
            ' Rule 254 runs the same entry scan, but it marks an entry only when work_age is from
            ' 0 to 5.
            work1 = 0
            If IsNumeric(Trim(New String(kj_se_details_rec.D_00))) Then
                For kk = 0 To CShort(Trim(New String(kj_se_details_rec.D_00))) - 1
                    If kk = 0 And New String(kj_se_private_rec(kk).D_02) = "4" Then
                    Else
                        work_age = ""
                        w_str1 = New String(kj_se_private_rec(kk).D_05) & "01"
                        w_str2 = kj_strIniValNengo & VB6.Format(kj_strIniValNendoW, "00") & VB6.Format(Mid(kj_strIniValUsedYear, 5, 2), "00") & "30"
                        If kj_GetAge(w_str1, w_str2, work_age) = True Then
                            If work_age = "?" Then
                            Else
                                ' Example: a work_age of "5" sets the marker, while "6" does not.
                                If 0 <= CShort(work_age) And CShort(work_age) < 6 Then
                                    work1 = 1
                                    Exit For
                                End If
                            End If
                        End If
                    End If
                Next
            End If
            ' The amounts are checked only when a child under 6 was found. B_51 and E_50 must then
            ' both be positive.
            If work1 > 0 Then
                work2 = 0
                work_ed = 0
                If IsNumeric(Trim(New String(kj_se_details_rec.B_51))) Then
                    work2 = CDec(Trim(New String(kj_se_details_rec.B_51)))
                End If
                If IsNumeric(Trim(New String(kj_se_details_rec.E_50))) Then
                    work_ed = CDec(Trim(New String(kj_se_details_rec.E_50)))
                End If
                ' The empty Then branch is the passing case. A zero, negative or non-numeric value
                ' in either field fails the rule.
                If work2 > 0 And work_ed > 0 Then
                Else
                    datacheck_se_errors.err_no_254 = "1"
                    ' Reported on row 606, using the Err_Knd value for the current user type.
                    kj_errmsg_info_se.Err_Renamed(606).Err_Flg(0) = kj_errmsg_info_se.Err_Renamed(606).Err_Knd(kj_strIniUserType)
                    SE_chkSetaiSeventh = False
                End If
            End If

            '編集データチェック　給付割合が０以外の時、決定点数が０ということはない
            datacheck_se_errors.err_no_255 = "0"
            ' Rule 255 reloads B_51 and E_50, treating values that are not numeric as 0.
            work2 = 0
            work_ed = 0
            If IsNumeric(Trim(New String(kj_se_details_rec.B_51))) Then
                'B51-0
                work2 = CDec(Trim(New String(kj_se_details_rec.B_51)))
            End If
            If IsNumeric(Trim(New String(kj_se_details_rec.E_50))) Then
                work_ed = CDec(Trim(New String(kj_se_details_rec.E_50)))
            End If
            ' A product of 0 means at least one value is zero. The rule fails only when exactly
            ' one is zero; for example, B_51 = 5 with E_50 = 0 fails, while both zero passes.
            If work2 * work_ed = 0 Then
                If work2 = 0 And work_ed = 0 Then
                    'なにもしない
                Else
                    ' Reported on row 607.
                    datacheck_se_errors.err_no_255 = "1"
                    kj_errmsg_info_se.Err_Renamed(607).Err_Flg(0) = kj_errmsg_info_se.Err_Renamed(607).Err_Knd(kj_strIniUserType)
                    SE_chkSetaiSeventh = False
                End If
            End If

            '編集データチェック　決定年月 < 負担金額適用年月の時、適用区分は存在
            datacheck_se_errors.err_no_256 = "0"
            ' Rule 256 requires A_22 and A_23 to be either both blank or both filled, judged after
            ' trimming. Only one of the two blocks can match for any record.
            If Trim(New String(kj_header_rec.A_22)) = "" And _
                Trim(New String(kj_header_rec.A_23)) <> "" Then
                ' Both mismatch cases write the same flag and row 608.
                datacheck_se_errors.err_no_256 = "1"
                kj_errmsg_info_se.Err_Renamed(608).Err_Flg(0) = kj_errmsg_info_se.Err_Renamed(608).Err_Knd(kj_strIniUserType)
                SE_chkSetaiSeventh = False
            End If
            If Trim(New String(kj_header_rec.A_23)) = "" And _
                Trim(New String(kj_header_rec.A_22)) <> "" Then
                datacheck_se_errors.err_no_256 = "1"
                kj_errmsg_info_se.Err_Renamed(608).Err_Flg(0) = kj_errmsg_info_se.Err_Renamed(608).Err_Knd(kj_strIniUserType)
                SE_chkSetaiSeventh = False
            End If

            'A22 被保険者負担区分
            'A23 確認者通番号
            datacheck_se_errors.err_no_257 = "0"
            ' Rule 257, first direction: when A_22 is a number from 1 to 99, A_23 must be numeric
            ' and between 0 and 99999999999. A non-numeric A_23 also fails.
            If IsNumeric(Trim(New String(kj_header_rec.A_22))) Then
                If ((1 <= CDec(Trim(New String(kj_header_rec.A_22)))) And _
                    (CDec(Trim(New String(kj_header_rec.A_22))) <= 99)) Then

                    If IsNumeric(Trim(New String(kj_header_rec.A_23))) Then
                        If ((0 <= CDec(Trim(New String(kj_header_rec.A_23)))) And _
                            (CDec(Trim(New String(kj_header_rec.A_23))) <= 99999999999)) Then
                        Else
                            datacheck_se_errors.err_no_257 = "1"
                            ' Reported on row 609. The same row is used by every failure path in
                            ' this rule.
                            kj_errmsg_info_se.Err_Renamed(609).Err_Flg(0) = kj_errmsg_info_se.Err_Renamed(609).Err_Knd(kj_strIniUserType)
                            SE_chkSetaiSeventh = False
                        End If
                    Else
                        datacheck_se_errors.err_no_257 = "1"
                        kj_errmsg_info_se.Err_Renamed(609).Err_Flg(0) = kj_errmsg_info_se.Err_Renamed(609).Err_Knd(kj_strIniUserType)
                        SE_chkSetaiSeventh = False
                    End If
                End If
            End If

            ' Second direction: when A_23 is a number from 0 to 99999999999, A_22 must be numeric
            ' and between 1 and 99. A failure here returns at once through Exit Function.
            If IsNumeric(Trim(New String(kj_header_rec.A_23))) Then
                If ((0 <= CDec(Trim(New String(kj_header_rec.A_23)))) And _
                    (CDec(Trim(New String(kj_header_rec.A_23))) <= 99999999999)) Then
                    If IsNumeric(Trim(New String(kj_header_rec.A_22))) Then
                        If ((1 <= CDec(Trim(New String(kj_header_rec.A_22)))) And _
                            (CDec(Trim(New String(kj_header_rec.A_22))) <= 99)) Then
                        Else
                            datacheck_se_errors.err_no_257 = "1"
                            kj_errmsg_info_se.Err_Renamed(609).Err_Flg(0) = kj_errmsg_info_se.Err_Renamed(609).Err_Knd(kj_strIniUserType)
                            SE_chkSetaiSeventh = False
                            ' The function returns False here.
                            Exit Function
                        End If
                    Else
                        datacheck_se_errors.err_no_257 = "1"
                        kj_errmsg_info_se.Err_Renamed(609).Err_Flg(0) = kj_errmsg_info_se.Err_Renamed(609).Err_Knd(kj_strIniUserType)
                        SE_chkSetaiSeventh = False
                        ' Same early return, for an A_22 that is not numeric.
                        Exit Function
                    End If
                End If
            End If


        End With
        ' Leaves before the handler, so a normal run never reaches the error-handler code below.
        Exit Function
chk_err:
        ' On a runtime error, err_no_000 and row 0 record a general failure with "1" in place of
        ' the "2" used by the rules. Flags set by rules that ran before the error are kept.
        datacheck_se_errors.err_no_000 = "1"
        kj_errmsg_info_se.Err_Renamed(0).Err_Flg = System.Text.Encoding.GetEncoding(932).GetBytes("1" & vbNullChar)
        SE_chkSetaiSeventh = False
    End Function

End Module
