' Validates header fields A_22 and A_23 against each other, against A_08 and against the
' per-person records in kj_se_private_rec, whose count is D_00, all read from shared module state.
' Each failing check raises its own err_no flag in datacheck_se_errors, writes the names of the
' fields involved into the matching kj_errmsg_item_info_se slot and flags kj_errmsg_info_se. The
' remaining checks still run after a failure. The result is True only when no check fails; any
' runtime error, such as a non-numeric value reaching a conversion, jumps to err_trap and returns
' False.
Option Strict Off
Option Explicit On

Imports System.Text

Partial Module kj_DataChkCommon
	
	
	'UPGRADE_NOTE: SE_chkSetaiFifth は、アップグレードされました。 'FC88B099-432D-41E0-965C-1DB8379E3DEE' をクリックしてください。
	Public Function SE_chkSetaiFifth() As Boolean
		
		Dim intSetaiNum_T As Short
		Dim dblTzFutangaku_T As Double
		Dim curTempKeigen As Decimal
		Dim curTzKagen2Wari As Decimal
		Dim curTzKagen5Wari As Decimal
		Dim kari3Flg As Boolean
		Dim kari4Flg As Boolean
		Dim flgNodata As Boolean
		Dim i As Short
		
		On Error GoTo err_trap
		
		'正常終了を設定
		SE_chkSetaiFifth = True
		
		'エラー項目の初期化
		With kj_se_details_rec
			' All eight flags are reset first so that only failures from this run remain set;
			' err_no_000 is not reset here.
			datacheck_se_errors.err_no_231 = "0"
			datacheck_se_errors.err_no_232 = "0"
			datacheck_se_errors.err_no_233 = "0"
			datacheck_se_errors.err_no_234 = "0"
			datacheck_se_errors.err_no_235 = "0"
			datacheck_se_errors.err_no_236 = "0"
			datacheck_se_errors.err_no_237 = "0"
			datacheck_se_errors.err_no_238 = "0"
			
			'***		妻黥蓖讼,梨8.114
			'項目編集
			If Trim(kj_header_rec.A_22) <> "" Then
				' A_22 passes through Decimal before Short, so "3.0" gives 3; a value beyond Short
				' range throws and ends in err_trap instead of setting err_no_231.
				intSetaiNum_T = CShort(CDec(Trim(kj_header_rec.A_22)))
				If Not (intSetaiNum_T >= 1 And intSetaiNum_T <= 99) Then
					datacheck_se_errors.err_no_231 = "1"
					' Field names are stored as code page 932 bytes padded with null characters to
					' eight characters; Err_Flg gets "1" for the single-field range checks and "2"
					' for the cross-field checks below.
					kj_errmsg_item_info_se.Item(559, 0).Item_no = Encoding.GetEncoding(932).GetBytes("A22".PadRight(8, vbNullChar))
					kj_errmsg_info_se.Err_Renamed(559).Err_Flg = Encoding.GetEncoding(932).GetBytes("1" & vbNullChar)
					SE_chkSetaiFifth = False
				End If
			End If
			
			If Trim(kj_header_rec.A_23) <> "" Then
				dblTzFutangaku_T = CDbl(CDec(Trim(kj_header_rec.A_23)))
				' dblTzFutangaku_T stays 0 when A_23 is blank, but every later use of it requires
				' A_23 to be non-blank.
				If Not (dblTzFutangaku_T >= 0 And dblTzFutangaku_T <= 99999999999) Then
					datacheck_se_errors.err_no_232 = "1"
					kj_errmsg_item_info_se.Item(560, 0).Item_no = Encoding.GetEncoding(932).GetBytes("A23".PadRight(8, vbNullChar))
					kj_errmsg_info_se.Err_Renamed(560).Err_Flg = Encoding.GetEncoding(932).GetBytes("1" & vbNullChar)
					SE_chkSetaiFifth = False
				End If
			End If
			
			'***		切薄寞□僅附窟議瞳尸濕		***
			curTempKeigen = 0
			If IsNumeric(Trim(.D_00)) = True Then
				' Counts private records 0 to D_00 - 1 whose D_18 is "1"; a non-numeric D_00 skips
				' the count, and a D_00 beyond the bounds of kj_se_private_rec throws into
				' err_trap.
				For i = 0 To CShort(Trim(.D_00)) - 1
					With kj_se_private_rec(i)
						If .D_18 = "1" Then
							curTempKeigen = curTempKeigen + 1
						End If
					End With
				Next 
			End If
			' Each flagged record after the first adds 100000: three flagged records give (3 - 1)
			' * 100000 = 200000, while zero records give -100000, which is clamped to 0 below.
			curTempKeigen = (curTempKeigen - 1) * 100000 '谷蟹
			If curTempKeigen < 0 Then
				curTempKeigen = 0
			End If
			
			'項目関連
			'***		僅僅議 附窟2翻,5翻銎筍嘖亟丼箚躇紮議矯⊥議矯..	***
			'683,00000
			If Trim(kj_header_rec.A_23) <> "" Then
				' For A_08 of 6, 7 or 8, A_23 may not exceed 430000 plus that allowance; with the
				' 200000 example the limit is 630000.
				If CNum(.A_08) = 6 Or CNum(.A_08) = 7 Or CNum(.A_08) = 8 Then
					If Not (dblTzFutangaku_T <= 430000 + curTempKeigen) Then
						datacheck_se_errors.err_no_233 = "1"
						kj_errmsg_item_info_se.Item(561, 0).Item_no = Encoding.GetEncoding(932).GetBytes("A23".PadRight(8, vbNullChar))
						kj_errmsg_item_info_se.Item(561, 1).Item_no = Encoding.GetEncoding(932).GetBytes("A08".PadRight(8, vbNullChar))
						kj_errmsg_info_se.Err_Renamed(561).Err_Flg = Encoding.GetEncoding(932).GetBytes("2" & vbNullChar)
						SE_chkSetaiFifth = False
					End If
				End If
			End If
			' These A_08 bands need both fields, and they use intSetaiNum_T even when it failed
			' the 1 to 99 check above.
			If Trim(kj_header_rec.A_22) <> "" And Trim(kj_header_rec.A_23) <> "" Then
				If CNum(.A_08) = 3 Or CNum(.A_08) = 4 Or CNum(.A_08) = 5 Then
					' The bands are consecutive: 3 to 5 need A_23 above 430000 up to
					' curTzKagen5Wari, 2 needs above curTzKagen5Wari up to curTzKagen2Wari, and 1
					' needs above curTzKagen2Wari. With A_22 = 2 and no allowance, this bound is
					' 430000 + 2 * kj_strIniValKeigen5Wari. A non-numeric setting string makes
					' CDbl throw.
					curTzKagen5Wari = 430000 + CDbl(kj_strIniValKeigen5Wari) * intSetaiNum_T + curTempKeigen
					If Not (dblTzFutangaku_T > 430000 And dblTzFutangaku_T <= curTzKagen5Wari) Then
						datacheck_se_errors.err_no_234 = "1"
						kj_errmsg_item_info_se.Item(562, 0).Item_no = Encoding.GetEncoding(932).GetBytes("A23".PadRight(8, vbNullChar))
						kj_errmsg_item_info_se.Item(562, 1).Item_no = Encoding.GetEncoding(932).GetBytes("A08".PadRight(8, vbNullChar))
						kj_errmsg_item_info_se.Item(562, 2).Item_no = Encoding.GetEncoding(932).GetBytes("A22".PadRight(8, vbNullChar))
						kj_errmsg_info_se.Err_Renamed(562).Err_Flg = Encoding.GetEncoding(932).GetBytes("2" & vbNullChar)
						SE_chkSetaiFifth = False
					End If
					
					'UPGRADE_WARNING: オブジェクト .A_08 のデフォルト プロパティを解決できませんでした。 "FC1AA3BF-15B6-4C36-A29F-DC5F10941CD0" をクリックして詳細を表示してください。
				ElseIf CNum(.A_08) = 2 Then 
					' This branch recomputes both bounds because it checks the range between them.
					curTzKagen5Wari = 430000 + CDbl(kj_strIniValKeigen5Wari) * intSetaiNum_T + curTempKeigen
					curTzKagen2Wari = 430000 + CDbl(kj_strIniValKeigen2Wari) * intSetaiNum_T + curTempKeigen
					If Not (dblTzFutangaku_T > curTzKagen5Wari And dblTzFutangaku_T <= curTzKagen2Wari) Then
						datacheck_se_errors.err_no_235 = "1"
						kj_errmsg_item_info_se.Item(563, 0).Item_no = Encoding.GetEncoding(932).GetBytes("A23".PadRight(8, vbNullChar))
						kj_errmsg_item_info_se.Item(563, 1).Item_no = Encoding.GetEncoding(932).GetBytes("A08".PadRight(8, vbNullChar))
						kj_errmsg_item_info_se.Item(563, 2).Item_no = Encoding.GetEncoding(932).GetBytes("A22".PadRight(8, vbNullChar))
						kj_errmsg_info_se.Err_Renamed(563).Err_Flg = Encoding.GetEncoding(932).GetBytes("2" & vbNullChar)
						SE_chkSetaiFifth = False
					End If
					
					'UPGRADE_WARNING: オブジェクト .A_08 のデフォルト プロパティを解決できませんでした。 "FC1AA3BF-15B6-4C36-A29F-DC5F10941CD0" をクリックして詳細を表示してください。
				ElseIf CNum(.A_08) = 1 Then 
					' Only the lower bound applies here; A_08 values outside 1 to 5 get no band
					' check.
					curTzKagen2Wari = 430000 + CDbl(kj_strIniValKeigen2Wari) * intSetaiNum_T + curTempKeigen
					If Not (dblTzFutangaku_T > curTzKagen2Wari) Then
						datacheck_se_errors.err_no_236 = "1"
						kj_errmsg_item_info_se.Item(564, 0).Item_no = Encoding.GetEncoding(932).GetBytes("A23".PadRight(8, vbNullChar))
						kj_errmsg_item_info_se.Item(564, 1).Item_no = Encoding.GetEncoding(932).GetBytes("A08".PadRight(8, vbNullChar))
						kj_errmsg_item_info_se.Item(564, 2).Item_no = Encoding.GetEncoding(932).GetBytes("A22".PadRight(8, vbNullChar))
						kj_errmsg_info_se.Err_Renamed(564).Err_Flg = Encoding.GetEncoding(932).GetBytes("2" & vbNullChar)
						SE_chkSetaiFifth = False
					End If
				End If
			End If
			
			'妻黥議呂鮫僅懇濕
			kari3Flg = False
			kari4Flg = False
			' Marks whether any private record has D_06 "3" (kari3Flg) and whether any has "1",
			' "2" or "4" (kari4Flg); other codes set neither.
			If IsNumeric(Trim(.D_00)) = True Then
				For i = 0 To CShort(Trim(.D_00)) - 1
					'UPGRADE_WARNING: オブジェクト kj_se_private_rec().D_06 のデフォルト プロパティを解決できませんでした。 "FC1AA3BF-15B6-4C36-A29F-DC5F10941CD0" をクリックして詳細を表示してください。
					If kj_se_private_rec(i).D_06 = "3" Then
						kari3Flg = True
						'UPGRADE_WARNING: オブジェクト kj_se_private_rec().D_06 のデフォルト プロパティを解決できませんでした。 "FC1AA3BF-15B6-4C36-A29F-DC5F10941CD0" をクリックして詳細を表示してください。
					ElseIf kj_se_private_rec(i).D_06 = "1" Or kj_se_private_rec(i).D_06 = "2" Or kj_se_private_rec(i).D_06 = "4" Then 
						kari4Flg = True
					End If
				Next 
			End If
			'項目編集
			'***		親黥議呂鮫僅懇濕 0逮遠6	***
			If Trim(kj_header_rec.A_22) = "" Then
				' With A_22 blank, err_no_237 is raised only when some record has D_06 of 1, 2 or
				' 4 and none has 3. With A_22 filled, any record with D_06 of 3 raises it.
				If Not kari3Flg Then 'kari3Flg = False の場合、大入り変換：SN 
					If kari4Flg Then
						datacheck_se_errors.err_no_237 = "1"
						kj_errmsg_item_info_se.Item(565, 0).Item_no = Encoding.GetEncoding(932).GetBytes("A22".PadRight(8, vbNullChar))
						kj_errmsg_info_se.Err_Renamed(565).Err_Flg = Encoding.GetEncoding(932).GetBytes("2" & vbNullChar)
						SE_chkSetaiFifth = False
					End If
				End If
			Else
				If kari3Flg Then 'kari3Flg = True の場合、大入り変換：SN 
					datacheck_se_errors.err_no_237 = "1"
					kj_errmsg_item_info_se.Item(565, 0).Item_no = Encoding.GetEncoding(932).GetBytes("A22".PadRight(8, vbNullChar))
					kj_errmsg_info_se.Err_Renamed(565).Err_Flg = Encoding.GetEncoding(932).GetBytes("2" & vbNullChar)
					SE_chkSetaiFifth = False
				End If
			End If
			
			kari3Flg = False
			kari4Flg = False
			flgNodata = True
			' This rescan serves the A_23 rule; kari3Flg and kari4Flg end up set by the same D_06
			' codes as in the first pass.
			If IsNumeric(Trim(.D_00)) = True Then
				For i = 0 To CShort(Trim(.D_00)) - 1
					'UPGRADE_WARNING: オブジェクト kj_se_private_rec().D_06 のデフォルト プロパティを解決できませんでした。 "FC1AA3BF-15B6-4C36-A29F-DC5F10941CD0" をクリックして詳細を表示してください。
					If kj_se_private_rec(i).D_06 = "3" Then
						kari3Flg = True
						flgNodata = False
						'UPGRADE_WARNING: オブジェクト kj_se_private_rec().D_06 のデフォルト プロパティを解決できませんでした。 "FC1AA3BF-15B6-4C36-A29F-DC5F10941CD0" をクリックして詳細を表示してください。
					ElseIf kj_se_private_rec(i).D_06 = "1" Or kj_se_private_rec(i).D_06 = "4" Then 
						kari4Flg = True
						flgNodata = False
						'UPGRADE_WARNING: オブジェクト kj_se_private_rec().D_06 のデフォルト プロパティを解決できませんでした。 "FC1AA3BF-15B6-4C36-A29F-DC5F10941CD0" をクリックして詳細を表示してください。
					ElseIf kj_se_private_rec(i).D_06 = "2" Then 
						kari4Flg = True
						'UPGRADE_WARNING: オブジェクト kj_se_private_rec().D_06 のデフォルト プロパティを解決できませんでした。 "FC1AA3BF-15B6-4C36-A29F-DC5F10941CD0" をクリックして詳細を表示してください。
					ElseIf kj_se_private_rec(i).D_06 = "9" Then 
						flgNodata = False
					End If
				Next 
			End If
			'項目編集
			If Trim(kj_header_rec.A_23) = "" Then
				' The rule matches the A_22 one, applied to A_23 and reported under err_no_238 and
				' slot 566.
				If Not kari3Flg Then 'kari3Flg = False の場合、大入り変換：SN 
					If kari4Flg Then
						datacheck_se_errors.err_no_238 = "1"
						kj_errmsg_item_info_se.Item(566, 0).Item_no = Encoding.GetEncoding(932).GetBytes("A23".PadRight(8, vbNullChar))
						kj_errmsg_info_se.Err_Renamed(566).Err_Flg = Encoding.GetEncoding(932).GetBytes("2" & vbNullChar)
						SE_chkSetaiFifth = False
					End If
				End If
			Else
				If kari3Flg Then 'kari3Flg = True の場合、大入り変換：SN 
					datacheck_se_errors.err_no_238 = "1"
					kj_errmsg_item_info_se.Item(566, 0).Item_no = Encoding.GetEncoding(932).GetBytes("A23".PadRight(8, vbNullChar))
					kj_errmsg_info_se.Err_Renamed(566).Err_Flg = Encoding.GetEncoding(932).GetBytes("2" & vbNullChar)
					SE_chkSetaiFifth = False
				End If
			End If
			
			
		End With 
		
		' Exit Function keeps the normal path from falling into err_trap.
		Exit Function
err_trap: 
		'//エラー
		'項目編集
		datacheck_se_errors.err_no_000 = "1"
		' Flags raised by earlier checks stay set, and the checks after the failing statement are
		' skipped.
		kj_errmsg_info_se.Err_Renamed(0).Err_Flg = Encoding.GetEncoding(932).GetBytes("1" & vbNullChar)
		'UPGRADE_WARNING: オブジェクト SE_chkSetaiFifth の戻り値を定義してください。 "FC88B099-432D-41E0-965C-1DB8379E3DEE" をクリックしてください。
		SE_chkSetaiFifth = False
	End Function
End Module
