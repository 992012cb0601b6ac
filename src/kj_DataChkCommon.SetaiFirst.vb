' Checks the record in kj_se_details_rec field by field and leaves every result in shared module
' state. Each check gets a "0" or "1" string in datacheck_se_errors and a code-page-932 flag in a
' row of kj_errmsg_info_se, and most failing checks also write field codes into
' kj_errmsg_item_info_se. The A fields are checked against helper functions, fixed ranges and
' limits read from kj_strIni settings, and count fields are cross-checked with their paired month
' fields. The B and E amount groups are each checked for non-negative values and then balanced
' within 200 across their sums. The caller fills kj_se_details_rec first and reads the flag
' structures afterwards, and the result is True only when every check passed and no runtime error
' occurred.
Option Strict Off
Option Explicit On

Imports FarPoint.Win.Spread
Imports System.Text

Partial Module kj_DataChkCommon


	'========================================================================================
	' 機能      : 施術所情報共通チェック ( 施術所情報 - 新規登録時 )
	'
	' 返り値    : チェック正常       = TRUE
	'           : チェック異常       = FALSE
	'
	'========================================================================================
	Public Function SE_chkSetaiFirst() As Boolean

		' Validates one household record before it is first registered. Every check runs even
		' after a failure, and each failure sets its err_no flag to "1", its Err_Flg and, for most
		' checks, the Item_no codes of the fields involved. Any runtime error, such as a CDec on
		' a setting that is not a number, jumps to PROC_ERR. That skips every later check,
		' but flags already set stay set.
		On Error GoTo PROC_ERR

		'項目番号設定
		With kj_se_details_rec
			Dim iLoop As Short
            ' Holds the outcome of each helper call and is reused by every check that calls one.
            Dim result As Boolean

			' Starts True. Every failing branch sets it to False and no branch sets it back, so a
			' single failure is enough for the caller to see False.
			SE_chkSetaiFirst = True

			'エラーフラグクリア
			For iLoop = 0 To kj_errmsg_info_se.Err_num - 1
				' Resets the flag of every error row from 0 to Err_num - 1 to the two bytes of "0"
				' plus NUL in code page 932 before any check runs. Item_no codes are not reset
				' here, so a row only receives codes when its check fails in this call.
				kj_errmsg_info_se.Err_Renamed(iLoop).Err_Flg = System.Text.Encoding.GetEncoding(932).GetBytes("0" & vbNullChar)
			Next
			' err_no_000 is the runtime-error flag, and only PROC_ERR sets it to "1".
			datacheck_se_errors.err_no_000 = "0"

			'市町村コード
			result = kj_ChkTodoufuken(.A_01)
			' What counts as valid is decided inside kj_ChkTodoufuken. Here only its True or False
			' drives flag 001 and error row 1.
			If result = True Then
				datacheck_se_errors.err_no_001 = "0"
			Else
				datacheck_se_errors.err_no_001 = "1"
				' An item code is the field code, a NUL, then NULs up to eight characters, so
				' "A01" becomes eight bytes in code page 932. The first index is the error row and
				' the second is a slot per field involved, and single-field checks use slot 0.
				kj_errmsg_item_info_se.Item(1, 0).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("A01" & vbNullChar).PadRight(8, vbNullChar))
				kj_errmsg_info_se.Err_Renamed(1).Err_Flg = System.Text.Encoding.GetEncoding(932).GetBytes("1" & vbNullChar)
				SE_chkSetaiFirst = False
			End If


			'郡市区
			If (Len(.A_02) = 3) AndAlso IsNumeric(New String(.A_02)) AndAlso ((300 > CShort(New String(.A_02))) Or (400 <= CShort(New String(.A_02)))) Then
				datacheck_se_errors.err_no_002 = "0"
			Else
				datacheck_se_errors.err_no_002 = "1"
				kj_errmsg_item_info_se.Item(2, 0).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("A02" & vbNullChar).PadRight(8, vbNullChar))
				kj_errmsg_info_se.Err_Renamed(2).Err_Flg = System.Text.Encoding.GetEncoding(932).GetBytes("1" & vbNullChar)
				SE_chkSetaiFirst = False
			End If

			'郡市区番号
			result = kj_ChkGunNo(.A_04)
			' The error row and flag number follow the check's position (3, 003), not the field
			' number (A_04). The same holds for every check below.
			If result = True Then
				datacheck_se_errors.err_no_003 = "0"
			Else
				datacheck_se_errors.err_no_003 = "1"
				kj_errmsg_item_info_se.Item(3, 0).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("A04" & vbNullChar).PadRight(8, vbNullChar))
				kj_errmsg_info_se.Err_Renamed(3).Err_Flg = System.Text.Encoding.GetEncoding(932).GetBytes("1" & vbNullChar)
				SE_chkSetaiFirst = False
			End If

			'利用者負担区分
			If ("1" <= .A_06) And (.A_06 <= "2") Then
				datacheck_se_errors.err_no_004 = "0"
			Else
				datacheck_se_errors.err_no_004 = "1"
				kj_errmsg_item_info_se.Item(4, 0).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("A06" & vbNullChar).PadRight(8, vbNullChar))
				kj_errmsg_info_se.Err_Renamed(4).Err_Flg = System.Text.Encoding.GetEncoding(932).GetBytes("1" & vbNullChar)
				SE_chkSetaiFirst = False
			End If

			'利用者合計額集計区分
			If ("1" <= .A_07) And (.A_07 <= "2") Then
				' A_07 follows the same text-range rule, with the result going to flag 005 and row
				' 5.
				datacheck_se_errors.err_no_005 = "0"
			Else
				datacheck_se_errors.err_no_005 = "1"
				kj_errmsg_item_info_se.Item(5, 0).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("A07" & vbNullChar).PadRight(8, vbNullChar))
				kj_errmsg_info_se.Err_Renamed(5).Err_Flg = System.Text.Encoding.GetEncoding(932).GetBytes("1" & vbNullChar)
				SE_chkSetaiFirst = False
			End If

			'軽減世帯区分
			result = kj_ChkKeigenSetai(.A_08)
			' The kj_ChkKeigenSetai result on A_08 alone decides flag 006 and row 6.
			If result = True Then
				datacheck_se_errors.err_no_006 = "0"
			Else
				datacheck_se_errors.err_no_006 = "1"
				kj_errmsg_item_info_se.Item(6, 0).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("A08" & vbNullChar).PadRight(8, vbNullChar))
				kj_errmsg_info_se.Err_Renamed(6).Err_Flg = System.Text.Encoding.GetEncoding(932).GetBytes("1" & vbNullChar)
				SE_chkSetaiFirst = False
			End If

			'業務区分番号
			result = kj_ChkWorkKbnNoSpace(.A_09)
			' The kj_ChkWorkKbnNoSpace result on A_09 decides flag 007 and row 7.
			If result = True Then
				datacheck_se_errors.err_no_007 = "0"
			Else
				datacheck_se_errors.err_no_007 = "1"
				kj_errmsg_item_info_se.Item(7, 0).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("A09" & vbNullChar).PadRight(8, vbNullChar))
				kj_errmsg_info_se.Err_Renamed(7).Err_Flg = System.Text.Encoding.GetEncoding(932).GetBytes("1" & vbNullChar)
				SE_chkSetaiFirst = False
			End If

			'業務区分
			result = kj_ChkWorkKbn(.A_11)
			' The kj_ChkWorkKbn result on A_11 decides flag 008 and row 8.
			If result = True Then
				datacheck_se_errors.err_no_008 = "0"
			Else
				datacheck_se_errors.err_no_008 = "1"
				kj_errmsg_item_info_se.Item(8, 0).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("A11" & vbNullChar).PadRight(8, vbNullChar))
				kj_errmsg_info_se.Err_Renamed(8).Err_Flg = System.Text.Encoding.GetEncoding(932).GetBytes("1" & vbNullChar)
				SE_chkSetaiFirst = False
			End If

			'高額療養費多数期間...療養費多数回数
			If Trim(.A_13) = "" Then
				' A blank A_13 passes. Otherwise it must be numeric and between 0 and the setting
				' kj_strIniValIryoFukaLast inclusive. With a setting of "12", "5" passes while
				' "13" and "-1" fail.
				datacheck_se_errors.err_no_009 = "0"
			ElseIf (IsNumeric(Trim(.A_13))) AndAlso (0 <= CDec(Trim(.A_13))) AndAlso (CDec(Trim(.A_13)) <= CDec(kj_strIniValIryoFukaLast)) Then
				datacheck_se_errors.err_no_009 = "0"
			Else
				datacheck_se_errors.err_no_009 = "1"
				kj_errmsg_item_info_se.Item(9, 0).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("A13" & vbNullChar).PadRight(8, vbNullChar))
				kj_errmsg_info_se.Err_Renamed(9).Err_Flg = System.Text.Encoding.GetEncoding(932).GetBytes("1" & vbNullChar)
				SE_chkSetaiFirst = False
			End If

			'高額療養費多数期間...療養費多数月数
			If (Trim(.A_13) = "") Or (Trim(.A_13) = "0") Then
				' When A_13 is blank or exactly "0", A_14 must also be blank or "0". A_13 = ""
				' with A_14 = "3" fails and puts both codes in slots 0 and 1 of row 10. The test
				' is on text, so "00" is not treated as zero.
				If (Trim(.A_14) = "") Or (Trim(.A_14) = "0") Then
					datacheck_se_errors.err_no_010 = "0"
				Else
					datacheck_se_errors.err_no_010 = "1"
					kj_errmsg_item_info_se.Item(10, 0).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("A13" & vbNullChar).PadRight(8, vbNullChar))
					kj_errmsg_item_info_se.Item(10, 1).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("A14" & vbNullChar).PadRight(8, vbNullChar))
					kj_errmsg_info_se.Err_Renamed(10).Err_Flg = System.Text.Encoding.GetEncoding(932).GetBytes("1" & vbNullChar)
					SE_chkSetaiFirst = False
				End If
			Else
				' Any other A_13 passes this check, including non-numeric text, which check 009
				' already flags.
				datacheck_se_errors.err_no_010 = "0"
			End If

			'高額療養費多数期間...療養費多数月数...大小チェック
			datacheck_se_errors.err_no_011 = "0"
			' The flag is cleared first because the passing path has an empty Then branch and
			' never writes it. When A_13 is positive, A_14 must lie from 0 to A_13, so A_13 = 3
			' with A_14 = 3 passes and with A_14 = 4 fails. A zero or negative A_13 skips the
			' comparison.
			If (IsNumeric(Trim(.A_13))) And (IsNumeric(Trim(.A_14))) Then
				If (0 < CDec(Trim(.A_13))) Then
					If (0 <= CDec(Trim(.A_14))) And (CDec(Trim(.A_13)) >= CDec(Trim(.A_14))) Then
					Else
						datacheck_se_errors.err_no_011 = "1"
						kj_errmsg_item_info_se.Item(11, 0).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("A13" & vbNullChar).PadRight(8, vbNullChar))
						kj_errmsg_item_info_se.Item(11, 1).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("A14" & vbNullChar).PadRight(8, vbNullChar))
						kj_errmsg_info_se.Err_Renamed(11).Err_Flg = System.Text.Encoding.GetEncoding(932).GetBytes("1" & vbNullChar)
						SE_chkSetaiFirst = False
					End If
				End If
			End If

			'限度額認定証負担区分...高額療養費多数期間
			If Trim(.A_18) = "" Then
				' A blank A_18 passes. Otherwise it follows the A_13 rule, with
				' kj_strIniValKokiFukaLast as the upper limit and row 12 as the error row.
				datacheck_se_errors.err_no_012 = "0"
			ElseIf (IsNumeric(Trim(.A_18))) AndAlso (0 <= CDec(Trim(.A_18))) AndAlso (CDec(Trim(.A_18)) <= CDec(kj_strIniValKokiFukaLast)) Then
				datacheck_se_errors.err_no_012 = "0"
			Else
				datacheck_se_errors.err_no_012 = "1"
				kj_errmsg_item_info_se.Item(12, 0).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("A18" & vbNullChar).PadRight(8, vbNullChar))
				kj_errmsg_info_se.Err_Renamed(12).Err_Flg = System.Text.Encoding.GetEncoding(932).GetBytes("1" & vbNullChar)
				SE_chkSetaiFirst = False
			End If

			'限度額認定証負担区分...高額療養費多数月数
			datacheck_se_errors.err_no_013 = "0"
			' This is the same blank-or-"0" pairing as check 010, applied to A_18 and A_19 on row
			' 13. Here the flag is cleared beforehand and only the failing branch writes it.
			If (Trim(.A_18) = "") Or (Trim(.A_18) = "0") Then
				If (Trim(.A_19) = "") Or (Trim(.A_19) = "0") Then
				Else
					datacheck_se_errors.err_no_013 = "1"
					kj_errmsg_item_info_se.Item(13, 0).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("A18" & vbNullChar).PadRight(8, vbNullChar))
					kj_errmsg_item_info_se.Item(13, 1).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("A19" & vbNullChar).PadRight(8, vbNullChar))
					kj_errmsg_info_se.Err_Renamed(13).Err_Flg = System.Text.Encoding.GetEncoding(932).GetBytes("1" & vbNullChar)
					SE_chkSetaiFirst = False
				End If
			End If

			'高額療養費多数期間...療養費多数月数...大小チェック
			datacheck_se_errors.err_no_014 = "0"
			' Like the check on A_13 and A_14, it runs only when both are numeric.
			If (IsNumeric(Trim(.A_18))) And (IsNumeric(Trim(.A_19))) Then
				' When A_18 is positive, A_19 must lie from 0 to A_18, so A_18 = 2 allows A_19 of
				' 0, 1 or 2 and rejects 3.
				If (0 < CDec(Trim(.A_18))) Then
					If (0 <= CDec(Trim(.A_19))) And (CDec(Trim(.A_18)) >= CDec(Trim(.A_19))) Then
					Else
						datacheck_se_errors.err_no_014 = "1"
						kj_errmsg_item_info_se.Item(14, 0).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("A18" & vbNullChar).PadRight(8, vbNullChar))
						kj_errmsg_item_info_se.Item(14, 1).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("A19" & vbNullChar).PadRight(8, vbNullChar))
						kj_errmsg_info_se.Err_Renamed(14).Err_Flg = System.Text.Encoding.GetEncoding(932).GetBytes("1" & vbNullChar)
						SE_chkSetaiFirst = False
					End If
				End If
			End If

			'介護保険証負担区分...介護期間
			datacheck_se_errors.err_no_015 = "0"
			' The upper limit for A_15 comes from kj_strIniValKaigoFukaLast. The empty Then
			' branches mean a pass, which leaves the "0" written just above.
			If (Trim(.A_15) = "") Then
			ElseIf (IsNumeric(Trim(.A_15))) AndAlso (0 <= CDec(Trim(.A_15))) AndAlso (CDec(Trim(.A_15)) <= CDec(kj_strIniValKaigoFukaLast)) Then
			Else
				datacheck_se_errors.err_no_015 = "1"
				kj_errmsg_item_info_se.Item(15, 0).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("A15" & vbNullChar).PadRight(8, vbNullChar))
				kj_errmsg_info_se.Err_Renamed(15).Err_Flg = System.Text.Encoding.GetEncoding(932).GetBytes("1" & vbNullChar)
				SE_chkSetaiFirst = False
			End If

			'高額療養費多数期間...介護期間
			datacheck_se_errors.err_no_016 = "0"
			' This is the same pairing rule for A_15 and A_16, with both codes going to slots 0
			' and 1 of row 16.
			If (Trim(.A_15) = "") Or (Trim(.A_15) = "0") Then
				If (Trim(.A_16) = "") Or (Trim(.A_16) = "0") Then
				Else
					datacheck_se_errors.err_no_016 = "1"
					kj_errmsg_item_info_se.Item(16, 0).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("A15" & vbNullChar).PadRight(8, vbNullChar))
					kj_errmsg_item_info_se.Item(16, 1).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("A16" & vbNullChar).PadRight(8, vbNullChar))
					kj_errmsg_info_se.Err_Renamed(16).Err_Flg = System.Text.Encoding.GetEncoding(932).GetBytes("1" & vbNullChar)
					SE_chkSetaiFirst = False
				End If
			End If

			'高額療養費多数期間...療養費多数回数...大小チェック
			datacheck_se_errors.err_no_017 = "0"
			If (IsNumeric(Trim(.A_15))) And (IsNumeric(Trim(.A_16))) Then
				' When A_15 is positive, A_16 must lie from 0 to A_15. For example, A_15 = 4 with
				' A_16 = 5 fails on row 17.
				If (0 < CDec(Trim(.A_15))) Then
					If (0 <= CDec(Trim(.A_16))) And (CDec(Trim(.A_15)) >= CDec(Trim(.A_16))) Then
					Else
						datacheck_se_errors.err_no_017 = "1"
						kj_errmsg_item_info_se.Item(17, 0).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("A15" & vbNullChar).PadRight(8, vbNullChar))
						kj_errmsg_item_info_se.Item(17, 1).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("A16" & vbNullChar).PadRight(8, vbNullChar))
						kj_errmsg_info_se.Err_Renamed(17).Err_Flg = System.Text.Encoding.GetEncoding(932).GetBytes("1" & vbNullChar)
						SE_chkSetaiFirst = False
					End If
				End If
			End If

			'短期交付
			datacheck_se_errors.err_no_018 = "0"
			' The kj_ChkTankiKofu result on A_20 decides flag 018. On a pass the flag is written
			' "0" twice, with the same effect as once.
			result = kj_ChkTankiKofu(.A_20)
			If result = True Then
				datacheck_se_errors.err_no_018 = "0"
			Else
				datacheck_se_errors.err_no_018 = "1"
				kj_errmsg_item_info_se.Item(18, 0).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("A20" & vbNullChar).PadRight(8, vbNullChar))
				kj_errmsg_info_se.Err_Renamed(18).Err_Flg = System.Text.Encoding.GetEncoding(932).GetBytes("1" & vbNullChar)
				SE_chkSetaiFirst = False
			End If

			'経過措置
			result = kj_ChkKeikaSochi(.A_21)
			' The kj_ChkKeikaSochi result on A_21 decides flag 019 and row 19.
			If result = True Then
				datacheck_se_errors.err_no_019 = "0"
			Else
				datacheck_se_errors.err_no_019 = "1"
				kj_errmsg_item_info_se.Item(19, 0).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("A21" & vbNullChar).PadRight(8, vbNullChar))
				kj_errmsg_info_se.Err_Renamed(19).Err_Flg = System.Text.Encoding.GetEncoding(932).GetBytes("1" & vbNullChar)
				SE_chkSetaiFirst = False
			End If

			'当月実日数
			datacheck_se_errors.err_no_020 = "0"
			' A blank amount passes. Non-numeric text and negative numbers reach the Else branch.
			If Trim(.B_41) = "" Then
			ElseIf (IsNumeric(Trim(.B_41))) AndAlso (0 <= CDec(Trim(.B_41))) Then
			Else
				datacheck_se_errors.err_no_020 = "1"

				' Unlike the A checks, this group writes no Item_no codes and no "1". It copies
				' into the first byte of the row's flag the Err_Knd byte chosen by the numeric
				' setting kj_strIniUserType, so the stored value depends on that setting. A
				' setting that CInt cannot convert jumps to PROC_ERR.
				kj_errmsg_info_se.Err_Renamed(20).Err_Flg(0) = kj_errmsg_info_se.Err_Renamed(20).Err_Knd(CInt(kj_strIniUserType))
				SE_chkSetaiFirst = False
			End If

			'国保請求額
			datacheck_se_errors.err_no_022 = "0"
			If Trim(.B_42) = "" Then
			ElseIf (IsNumeric(Trim(.B_42))) AndAlso (0 <= CDec(Trim(.B_42))) Then
			Else
				datacheck_se_errors.err_no_022 = "1"

				' B_42 uses the same blank-or-non-negative rule and the same Err_Knd flag, on row
				' 22.
				kj_errmsg_info_se.Err_Renamed(22).Err_Flg(0) = kj_errmsg_info_se.Err_Renamed(22).Err_Knd(CInt(kj_strIniUserType))
				SE_chkSetaiFirst = False
			End If

			'合
			datacheck_se_errors.err_no_024 = "0"
			If Trim(.B_43) = "" Then
			ElseIf (IsNumeric(Trim(.B_43))) AndAlso (0 <= CDec(Trim(.B_43))) Then
			Else
				datacheck_se_errors.err_no_024 = "1"

				' B_43 uses the same rule, on row 24.
				kj_errmsg_info_se.Err_Renamed(24).Err_Flg(0) = kj_errmsg_info_se.Err_Renamed(24).Err_Knd(CInt(kj_strIniUserType))
				SE_chkSetaiFirst = False
			End If

			'他法請求額
			datacheck_se_errors.err_no_026 = "0"
			If Trim(.B_44) = "" Then
			ElseIf (IsNumeric(Trim(.B_44))) AndAlso (0 <= CDec(Trim(.B_44))) Then
			Else
				datacheck_se_errors.err_no_026 = "1"

				' B_44 uses the same rule, on row 26.
				kj_errmsg_info_se.Err_Renamed(26).Err_Flg(0) = kj_errmsg_info_se.Err_Renamed(26).Err_Knd(CInt(kj_strIniUserType))
				SE_chkSetaiFirst = False
			End If

			'国保負担額
			datacheck_se_errors.err_no_028 = "0"
			If Trim(.B_46) = "" Then
			ElseIf (IsNumeric(Trim(.B_46))) AndAlso (0 <= CDec(Trim(.B_46))) Then
			Else
				datacheck_se_errors.err_no_028 = "1"

				' B_46 uses the same rule, on row 28.
				kj_errmsg_info_se.Err_Renamed(28).Err_Flg(0) = kj_errmsg_info_se.Err_Renamed(28).Err_Knd(CInt(kj_strIniUserType))
				SE_chkSetaiFirst = False
			End If

			'国負
			datacheck_se_errors.err_no_029 = "0"
			If Trim(.B_51) = "" Then
			ElseIf (IsNumeric(Trim(.B_51))) AndAlso (0 <= CDec(Trim(.B_51))) Then
			Else
				datacheck_se_errors.err_no_029 = "1"

				' B_51 uses the same rule on row 29 and is checked here, between B_46 and B_47,
				' although it joins the balance only in check 053.
				kj_errmsg_info_se.Err_Renamed(29).Err_Flg(0) = kj_errmsg_info_se.Err_Renamed(29).Err_Knd(CInt(kj_strIniUserType))
				SE_chkSetaiFirst = False
			End If

			'総合事業請求額
			datacheck_se_errors.err_no_030 = "0"
			If Trim(.B_47) = "" Then
			ElseIf (IsNumeric(Trim(.B_47))) AndAlso (0 <= CDec(Trim(.B_47))) Then
			Else
				datacheck_se_errors.err_no_030 = "1"

				' B_47 uses the same rule, on row 30.
				kj_errmsg_info_se.Err_Renamed(30).Err_Flg(0) = kj_errmsg_info_se.Err_Renamed(30).Err_Knd(CInt(kj_strIniUserType))
				SE_chkSetaiFirst = False
			End If

			'全額自己負担額
			datacheck_se_errors.err_no_032 = "0"
			If Trim(.B_48) = "" Then
			ElseIf (IsNumeric(Trim(.B_48))) AndAlso (0 <= CDec(Trim(.B_48))) Then
			Else
				datacheck_se_errors.err_no_032 = "1"

				' B_48 uses the same rule, on row 32.
				kj_errmsg_info_se.Err_Renamed(32).Err_Flg(0) = kj_errmsg_info_se.Err_Renamed(32).Err_Knd(CInt(kj_strIniUserType))
				SE_chkSetaiFirst = False
			End If

			'法別番号41と42を除く合計
			datacheck_se_errors.err_no_034 = "0"
			If Trim(.B_49) = "" Then
			ElseIf (IsNumeric(Trim(.B_49))) AndAlso (0 <= CDec(Trim(.B_49))) Then
			Else
				datacheck_se_errors.err_no_034 = "1"

				' B_49 uses the same rule on row 34, and checks 053, 054 and 055 use it again.
				kj_errmsg_info_se.Err_Renamed(34).Err_Flg(0) = kj_errmsg_info_se.Err_Renamed(34).Err_Knd(CInt(kj_strIniUserType))
				SE_chkSetaiFirst = False
			End If

			'療養費支給額
			datacheck_se_errors.err_no_036 = "0"
			If Trim(.B_50) = "" Then
			ElseIf (IsNumeric(Trim(.B_50))) AndAlso (0 <= CDec(Trim(.B_50))) Then
			Else
				datacheck_se_errors.err_no_036 = "1"

				' B_50 uses the same rule on row 36 and is not part of either balance below.
				kj_errmsg_info_se.Err_Renamed(36).Err_Flg(0) = kj_errmsg_info_se.Err_Renamed(36).Err_Knd(CInt(kj_strIniUserType))
				SE_chkSetaiFirst = False
			End If

			' The same variable is reused by all four balance checks and reset to 0 before each
			' one.
			Dim total As Decimal

			'請求額総合計
			total = 0
			' Only numeric fields are counted, so a blank or non-numeric amount counts as 0 here
			' even though its own check has already flagged it. B_41 starts the sum rather than
			' being added to it.
			If IsNumeric(Trim(.B_41)) Then
				total = CDec(Trim(.B_41))
			End If
			If IsNumeric(Trim(.B_42)) Then
				total = total + CDec(Trim(.B_42))
			End If
			If IsNumeric(Trim(.B_43)) Then
				total = total + CDec(Trim(.B_43))
			End If
			If IsNumeric(Trim(.B_44)) Then
				total = total + CDec(Trim(.B_44))
			End If
			If IsNumeric(Trim(.B_45)) Then
				' When B_45 is numeric, total becomes the difference between B_45 and the sum of
				' B_41 to B_44. When it is not, total stays the sum itself and the tolerance is
				' applied to that. Example: 1000 + 500 + 0 + 300 = 1800, and B_45 = 1900 gives
				' 100, which passes.
				total = CDec(Trim(.B_45)) - total
			End If

			' The bounds are inclusive, so a difference of exactly 200 or -200 passes. And
			' evaluates both comparisons, which does no harm with Decimal values.
			If -200 <= total And total <= 200 Then
				datacheck_se_errors.err_no_050 = "0"
			Else
				datacheck_se_errors.err_no_050 = "1"
				' The balance cannot tell which amount is wrong, so all five field codes go to
				' slots 0 to 4 of row 50.
				kj_errmsg_item_info_se.Item(50, 0).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("B41" & vbNullChar).PadRight(8, vbNullChar))
				kj_errmsg_item_info_se.Item(50, 1).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("B42" & vbNullChar).PadRight(8, vbNullChar))
				kj_errmsg_item_info_se.Item(50, 2).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("B43" & vbNullChar).PadRight(8, vbNullChar))
				kj_errmsg_item_info_se.Item(50, 3).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("B44" & vbNullChar).PadRight(8, vbNullChar))
				kj_errmsg_item_info_se.Item(50, 4).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("B45" & vbNullChar).PadRight(8, vbNullChar))
				kj_errmsg_info_se.Err_Renamed(50).Err_Flg = System.Text.Encoding.GetEncoding(932).GetBytes("1" & vbNullChar)
				SE_chkSetaiFirst = False
			End If

			'請求額総合計
			total = 0
			' The second balance starts from B_45 and subtracts B_46, B_47, B_48 and B_51, each
			' only when numeric. For example, 1900 - 1000 - 300 - 100 - 0 = 500.
			If IsNumeric(Trim(.B_45)) Then
				total = CDec(Trim(.B_45))
			End If
			If IsNumeric(Trim(.B_46)) Then
				total = total - CDec(Trim(.B_46))
			End If
			If IsNumeric(Trim(.B_47)) Then
				total = total - CDec(Trim(.B_47))
			End If
			If IsNumeric(Trim(.B_48)) Then
				total = total - CDec(Trim(.B_48))
			End If
			If IsNumeric(Trim(.B_51)) Then
				total = total - CDec(Trim(.B_51))
			End If

			' When B_49 is numeric, the total becomes B_49 minus that remainder, so B_49 = 450
			' gives -50, which passes. When B_49 is not numeric, the remainder itself is tested,
			' so 500 would fail.
			If IsNumeric(Trim(.B_49)) Then
				total = CDec(Trim(.B_49)) - total
			End If

			If -200 <= total And total <= 200 Then
				datacheck_se_errors.err_no_053 = "0"
			Else
				datacheck_se_errors.err_no_053 = "1"
				' All six amounts of the second balance go to slots 0 to 5 of row 53.
				kj_errmsg_item_info_se.Item(53, 0).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("B45" & vbNullChar).PadRight(8, vbNullChar))
				kj_errmsg_item_info_se.Item(53, 1).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("B46" & vbNullChar).PadRight(8, vbNullChar))
				kj_errmsg_item_info_se.Item(53, 2).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("B47" & vbNullChar).PadRight(8, vbNullChar))
				kj_errmsg_item_info_se.Item(53, 3).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("B48" & vbNullChar).PadRight(8, vbNullChar))
				kj_errmsg_item_info_se.Item(53, 4).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("B49" & vbNullChar).PadRight(8, vbNullChar))
				kj_errmsg_item_info_se.Item(53, 5).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("B51" & vbNullChar).PadRight(8, vbNullChar))
				kj_errmsg_info_se.Err_Renamed(53).Err_Flg = System.Text.Encoding.GetEncoding(932).GetBytes("1" & vbNullChar)
				SE_chkSetaiFirst = False
			End If

			'高額療養費多数期間...療養費請求額...数値チェック
			datacheck_se_errors.err_no_054 = "0"
			' Only a numeric B_49 is range-checked, from 0 to the setting kj_strIniValIryoFuka
			' inclusive. A blank B_49 skips this check.
			If IsNumeric(Trim(.B_49)) Then
				If (0 <= CDec(Trim(.B_49))) And (CDec(Trim(.B_49)) <= CDec(kj_strIniValIryoFuka)) Then
				Else
					datacheck_se_errors.err_no_054 = "1"
					kj_errmsg_item_info_se.Item(54, 0).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("B49" & vbNullChar).PadRight(8, vbNullChar))
					kj_errmsg_info_se.Err_Renamed(54).Err_Flg = System.Text.Encoding.GetEncoding(932).GetBytes("1" & vbNullChar)
					SE_chkSetaiFirst = False
				End If
			End If

			'高額療養費多数期間...療養費請求額...大小チェック
			datacheck_se_errors.err_no_055 = "0"
			If (IsNumeric(Trim(.B_45))) And (IsNumeric(Trim(.B_49))) Then
				' B_49 is only compared when B_45 is positive. B_45 = 100 with B_49 = -1 fails,
				' and B_49 = 0 passes.
				If (0 < CDec(Trim(.B_45))) Then
					If (0 <= CDec(Trim(.B_49))) Then
					Else
						datacheck_se_errors.err_no_055 = "1"
						kj_errmsg_item_info_se.Item(55, 0).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("B49" & vbNullChar).PadRight(8, vbNullChar))
						kj_errmsg_item_info_se.Item(55, 1).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("B45" & vbNullChar).PadRight(8, vbNullChar))
						' This row's flag is set to "2" where the other code-writing checks write
						' "1". Check 088 does the same for the E group.
						kj_errmsg_info_se.Err_Renamed(55).Err_Flg = System.Text.Encoding.GetEncoding(932).GetBytes("2" & vbNullChar)
						SE_chkSetaiFirst = False
					End If
				End If
			End If

			'当月実日数
			datacheck_se_errors.err_no_056 = "0"
			' The E amounts repeat the B rule, blank or non-negative numeric, on rows 56 to 70
			' with the Err_Knd flag and no item codes.
			If Trim(.E_41) = "" Then
			ElseIf (IsNumeric(Trim(.E_41))) AndAlso (0 <= CDec(Trim(.E_41))) Then
			Else
				datacheck_se_errors.err_no_056 = "1"

				kj_errmsg_info_se.Err_Renamed(56).Err_Flg(0) = kj_errmsg_info_se.Err_Renamed(56).Err_Knd(CInt(kj_strIniUserType))
				SE_chkSetaiFirst = False
			End If

			'国保請求額
			datacheck_se_errors.err_no_058 = "0"
			If Trim(.E_42) = "" Then
			ElseIf (IsNumeric(Trim(.E_42))) AndAlso (0 <= CDec(Trim(.E_42))) Then
			Else
				datacheck_se_errors.err_no_058 = "1"

				kj_errmsg_info_se.Err_Renamed(58).Err_Flg(0) = kj_errmsg_info_se.Err_Renamed(58).Err_Knd(CInt(kj_strIniUserType))
				SE_chkSetaiFirst = False
			End If

			'合
			datacheck_se_errors.err_no_060 = "0"
			If Trim(.E_43) = "" Then
			ElseIf (IsNumeric(Trim(.E_43))) AndAlso (0 <= CDec(Trim(.E_43))) Then
			Else
				datacheck_se_errors.err_no_060 = "1"

				kj_errmsg_info_se.Err_Renamed(60).Err_Flg(0) = kj_errmsg_info_se.Err_Renamed(60).Err_Knd(CInt(kj_strIniUserType))
				SE_chkSetaiFirst = False
			End If

			'他法請求額
			datacheck_se_errors.err_no_062 = "0"
			If Trim(.E_44) = "" Then
			ElseIf (IsNumeric(Trim(.E_44))) AndAlso (0 <= CDec(Trim(.E_44))) Then
			Else
				datacheck_se_errors.err_no_062 = "1"

				kj_errmsg_info_se.Err_Renamed(62).Err_Flg(0) = kj_errmsg_info_se.Err_Renamed(62).Err_Knd(CInt(kj_strIniUserType))
				SE_chkSetaiFirst = False
			End If

			'国保負担額
			datacheck_se_errors.err_no_064 = "0"
			If Trim(.E_46) = "" Then
			ElseIf (IsNumeric(Trim(.E_46))) AndAlso (0 <= CDec(Trim(.E_46))) Then
			Else
				datacheck_se_errors.err_no_064 = "1"

				kj_errmsg_info_se.Err_Renamed(64).Err_Flg(0) = kj_errmsg_info_se.Err_Renamed(64).Err_Knd(CInt(kj_strIniUserType))
				SE_chkSetaiFirst = False
			End If

			'総合事業請求額
			datacheck_se_errors.err_no_065 = "0"
			' E_50 takes the place in this list that B_51 held in the B group, and it is
			' subtracted in the second E balance.
			If Trim(.E_50) = "" Then
			ElseIf (IsNumeric(Trim(.E_50))) AndAlso (0 <= CDec(Trim(.E_50))) Then
			Else
				datacheck_se_errors.err_no_065 = "1"

				kj_errmsg_info_se.Err_Renamed(65).Err_Flg(0) = kj_errmsg_info_se.Err_Renamed(65).Err_Knd(CInt(kj_strIniUserType))
				SE_chkSetaiFirst = False
			End If

			'全額自己負担額
			datacheck_se_errors.err_no_066 = "0"
			If Trim(.E_47) = "" Then
			ElseIf (IsNumeric(Trim(.E_47))) AndAlso (0 <= CDec(Trim(.E_47))) Then
			Else
				datacheck_se_errors.err_no_066 = "1"

				kj_errmsg_info_se.Err_Renamed(66).Err_Flg(0) = kj_errmsg_info_se.Err_Renamed(66).Err_Knd(CInt(kj_strIniUserType))
				SE_chkSetaiFirst = False
			End If

			'療養費支給額
			datacheck_se_errors.err_no_068 = "0"
			If Trim(.E_48) = "" Then
			ElseIf (IsNumeric(Trim(.E_48))) AndAlso (0 <= CDec(Trim(.E_48))) Then
			Else
				datacheck_se_errors.err_no_068 = "1"

				kj_errmsg_info_se.Err_Renamed(68).Err_Flg(0) = kj_errmsg_info_se.Err_Renamed(68).Err_Knd(CInt(kj_strIniUserType))
				SE_chkSetaiFirst = False
			End If

			'法別番号41と42を除く合計
			datacheck_se_errors.err_no_070 = "0"
			If Trim(.E_49) = "" Then
			ElseIf (IsNumeric(Trim(.E_49))) AndAlso (0 <= CDec(Trim(.E_49))) Then
			Else
				datacheck_se_errors.err_no_070 = "1"

				kj_errmsg_info_se.Err_Renamed(70).Err_Flg(0) = kj_errmsg_info_se.Err_Renamed(70).Err_Knd(CInt(kj_strIniUserType))
				SE_chkSetaiFirst = False
			End If

			total = 0
			' This is the same sum as check 050, E_41 to E_44 against E_45, but the bounds in the
			' test below are strict.
			If IsNumeric(Trim(.E_41)) Then
				total = CDec(Trim(.E_41))
			End If
			If IsNumeric(Trim(.E_42)) Then
				total = total + CDec(Trim(.E_42))
			End If
			If IsNumeric(Trim(.E_43)) Then
				total = total + CDec(Trim(.E_43))
			End If
			If IsNumeric(Trim(.E_44)) Then
				total = total + CDec(Trim(.E_44))
			End If
			If IsNumeric(Trim(.E_45)) Then
				total = CDec(Trim(.E_45)) - total
			End If

			' Here a difference of exactly 200 or -200 fails, although it passes check 050. For
			' example, E_45 = 1200 against an E_41 to E_44 sum of 1000 gives 200 and fails.
			If -200 < total And total < 200 Then
				datacheck_se_errors.err_no_083 = "0"
			Else
				datacheck_se_errors.err_no_083 = "1"
				kj_errmsg_item_info_se.Item(83, 0).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("E41" & vbNullChar).PadRight(8, vbNullChar))
				kj_errmsg_item_info_se.Item(83, 1).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("E42" & vbNullChar).PadRight(8, vbNullChar))
				kj_errmsg_item_info_se.Item(83, 2).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("E43" & vbNullChar).PadRight(8, vbNullChar))
				kj_errmsg_item_info_se.Item(83, 3).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("E44" & vbNullChar).PadRight(8, vbNullChar))
				kj_errmsg_item_info_se.Item(83, 4).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("E45" & vbNullChar).PadRight(8, vbNullChar))
				kj_errmsg_info_se.Err_Renamed(83).Err_Flg = System.Text.Encoding.GetEncoding(932).GetBytes("1" & vbNullChar)
				SE_chkSetaiFirst = False
			End If


			total = 0
			' This mirrors check 053: E_45 minus E_46, E_47, E_48 and E_50, then compared with
			' E_49 when E_49 is numeric.
			If IsNumeric(Trim(.E_45)) Then
				total = CDec(Trim(.E_45))
			End If
			If IsNumeric(Trim(.E_46)) Then
				total = total - CDec(Trim(.E_46))
			End If
			If IsNumeric(Trim(.E_47)) Then
				total = total - CDec(Trim(.E_47))
			End If
			If IsNumeric(Trim(.E_48)) Then
				total = total - CDec(Trim(.E_48))
			End If
			If IsNumeric(Trim(.E_50)) Then
				total = total - CDec(Trim(.E_50))
			End If
			If IsNumeric(Trim(.E_49)) Then
				total = CDec(Trim(.E_49)) - total
			End If

			If -200 < total And total < 200 Then
				datacheck_se_errors.err_no_086 = "0"
			Else
				datacheck_se_errors.err_no_086 = "1"

				' Unlike check 053, a failure here writes the Err_Knd byte and no item codes.
				kj_errmsg_info_se.Err_Renamed(86).Err_Flg(0) = kj_errmsg_info_se.Err_Renamed(86).Err_Knd(CInt(kj_strIniUserType))
				SE_chkSetaiFirst = False
			End If

			'高額療養費多数期間...療養費請求額...数値チェック
			datacheck_se_errors.err_no_087 = "0"
			If IsNumeric(Trim(.E_49)) Then
				' The upper limit for E_49 is kj_strIniValKokiFuka, where B_49 used
				' kj_strIniValIryoFuka.
				If (0 <= CDec(Trim(.E_49))) And (CDec(Trim(.E_49)) <= CDec(kj_strIniValKokiFuka)) Then
				Else
					datacheck_se_errors.err_no_087 = "1"
					kj_errmsg_item_info_se.Item(87, 0).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("E49" & vbNullChar).PadRight(8, vbNullChar))
					kj_errmsg_info_se.Err_Renamed(87).Err_Flg = System.Text.Encoding.GetEncoding(932).GetBytes("1" & vbNullChar)
					SE_chkSetaiFirst = False
				End If
			End If

			'高額療養費多数期間...療養費請求額...大小チェック
			datacheck_se_errors.err_no_088 = "0"
			If (IsNumeric(Trim(.E_45))) And (IsNumeric(Trim(.E_49))) Then
				If (0 < CDec(Trim(.E_45))) Then
					If (0 <= CDec(Trim(.E_49))) Then
					Else
						datacheck_se_errors.err_no_088 = "1"
						kj_errmsg_item_info_se.Item(88, 0).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("E49" & vbNullChar).PadRight(8, vbNullChar))
						kj_errmsg_item_info_se.Item(88, 1).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes(("E45" & vbNullChar).PadRight(8, vbNullChar))
						kj_errmsg_info_se.Err_Renamed(88).Err_Flg = System.Text.Encoding.GetEncoding(932).GetBytes("2" & vbNullChar)
						' Return False leaves at once. As this is the last check, nothing is
						' skipped and the result matches setting the function name to False.
						Return False
					End If
				End If
			End If

		End With

		' Keeps the normal path from falling into PROC_ERR, which would otherwise mark a runtime
		' error on every call.
		Exit Function

PROC_ERR:
		' Reached only through On Error. There is no Resume, so the function ends here returning
		' False with row 0 flagged.
		datacheck_se_errors.err_no_000 = "1"
		kj_errmsg_info_se.Err_Renamed(0).Err_Flg = System.Text.Encoding.GetEncoding(932).GetBytes("1" & vbNullChar)
		SE_chkSetaiFirst = False

	End Function


End Module
