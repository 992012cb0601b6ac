' Runs one pass of household-level data checks over a household header record (kj_se_details_rec)
' and its member records (kj_se_private_rec). In the member records, index 0 is the first member
' and indexes 1 up to the header's D_00 count minus one are the others. Each check first clears
' its flag in datacheck_se_errors. On failure it sets that flag to "1", writes an 8-byte
' code-page-932 item label into kj_errmsg_item_info_se and an error ("1") or warning ("2") flag
' into kj_errmsg_info_se at a fixed slot, and makes the function return False. Checks never stop
' early, so one call records every failing rule, while a runtime exception jumps to a handler that
' raises the general flag err_no_000. Age rules build a reference date in the same era + YYMMDD
' form as the birth date and read the age back from kj_GetAge; kj_GetZengetsuKijun supplies the
' variant that points at the previous month.
Imports System.Text
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Imports kj_HokensyaMenu_v23.kj_HFVariable_v09
Imports kj_HokensyaMenu_v23.kj_HFCommon_v09

Partial Module kj_DataChkCommon

    '********************************************************************************************************
    '   関数名      : Public Function SE_chkSetaiThird() As Boolean
    '   機能        : データチェック　概検用（世帯）基本部3_1
    '   引数        : なし
    '   出力        : なし
    '   復帰値      : True  : 正常
    '               : False : エラー
    '********************************************************************************************************
    Public Function SE_chkSetaiThird() As Boolean
        ' Any runtime exception from here on jumps to Err_chkSetaiThird, which marks the general
        ' error and returns False. Examples are CShort on a non-numeric count, CDec on a
        ' non-numeric setting, or a member index beyond kj_se_private_rec. Flags set by checks
        ' that finished before the exception stay as they were.
        On Error GoTo Err_chkSetaiThird

        'チェック中の変数の初期化
        SE_chkSetaiThird = True

        ' Index into kj_se_private_rec: 0 is the first member (先頭者), 1 up to D_00 minus 1 are the
        ' other members.
        Dim w_wId As Short                          '世帯員番号
        ' Inner loop index, used only in the 区分3/区分2 search so that the outer w_wId is not
        ' disturbed.
        Dim w_wCmn As Short                         '共通の整数
        ' Reused in several roles: it counts members whose D03 is "1", and it marks with 1 that
        ' some member has D02 "3". It also holds the parsed B46, E46 or C46 amount in the
        ' tolerance checks, and finally counts members aged 65 or more with a D17 above zero for
        ' the A08 ceiling checks.
        Dim w_dCmn As Decimal                       '共通の小数
        ' w_Cmn1 to w_Cmn3 are scratch Decimals whose meaning changes from section to section; a
        ' section that uses one sets it to 0 before reading fields, so a non-numeric field leaves
        ' it at 0.
        Dim w_Cmn1 As Decimal                       '共通の小数１
        Dim w_Cmn2 As Decimal                       '共通の小数２
        Dim w_Cmn3 As Decimal                       '共通の小数３
        ' Starts as the number of members whose D18 is "1" and is later turned into an allowance
        ' amount for the A08 ceiling checks.
        Dim w_dShuiin As Decimal                    'D18該当者数
        ' Receives the age text from kj_GetAge; "?" is treated as an unknown age and skips the
        ' rule. In the 続柄2 check it holds the first member's age.
        Dim w_dCmn1 As String                       '年齢
        ' Holds the reference date passed to kj_GetAge, except in the 続柄2 check, where it receives
        ' the second member's age instead.
        Dim w_dCmn2 As String                       '年齢２／基準日
        ' Birth date for kj_GetAge: the five-character D05 (one era character, two-digit year,
        ' two-digit month) with "01" appended as the day, so D05 "41203" becomes "4120301".
        Dim w_sCmn As String                        '生年月日
        ' Reference date in the same seven-character form: kj_strIniValNengo, the two-digit fiscal
        ' year from kj_strIniValNendoW, the month from characters 5-6 of kj_strIniValUsedYear, and
        ' the fixed day "30".
        Dim w_sKijun As String                      '基準日

        ' Unqualified members such as .D_00, .A_08 and .B_43 belong to the household header, and
        ' each member's D fields are read through kj_se_private_rec(index). D_00 holds the member
        ' count as text and bounds the member loops. Most loops are wrapped in an IsNumeric test
        ' on it, so a non-numeric count skips them instead of throwing.
        With kj_se_details_rec

            '----------------------------------------------------------------------------------
            'D01 世帯レコード番号・被保険者区分・続柄の必須チェック
            '----------------------------------------------------------------------------------
            datacheck_se_errors.err_no_122 = "0".ToCharArray

            ' A count of "00" means no members and goes straight to the D01 error. With members
            ' present, the first member must have a record number, a D02 and a D03; any of them
            ' missing raises the same error at slot 122.
            If String.Concat(.D_00) <> "00" Then
                ' Only the first member is tested here; Trim makes a field of blanks count as
                ' missing.
                If Trim(String.Concat(kj_se_private_rec(0).SETAI_REC_NO)) <> "" And _
                   Trim(String.Concat(kj_se_private_rec(0).D_02)) <> "" And _
                   Trim(String.Concat(kj_se_private_rec(0).D_03)) <> "" Then
                Else
                    datacheck_se_errors.err_no_122 = "1".ToCharArray
                    ' The label is NUL-padded to exactly 8 characters before encoding with code
                    ' page 932: "D01-0" plus its terminator is 6 characters, and two more NULs
                    ' make 8 single-byte characters. Every Item_no written below has this 8-byte
                    ' shape.
                    kj_errmsg_item_info_se.Item(122, 0).Item_no = Encoding.GetEncoding(932).GetBytes(("D01-0" & vbNullChar).PadRight(8, Chr(0)))
                    ' Err_Flg gets "1" plus a terminator, marking an error; sections headed 警告
                    ' write "2" here instead.
                    kj_errmsg_info_se.Err_Renamed(122).Err_Flg = Encoding.GetEncoding(932).GetBytes("1" & vbNullChar)
                    SE_chkSetaiThird = False
                End If
            Else
                datacheck_se_errors.err_no_122 = "1".ToCharArray
                kj_errmsg_item_info_se.Item(122, 0).Item_no = Encoding.GetEncoding(932).GetBytes(("D01-0" & vbNullChar).PadRight(8, Chr(0)))
                kj_errmsg_info_se.Err_Renamed(122).Err_Flg = Encoding.GetEncoding(932).GetBytes("1" & vbNullChar)
                SE_chkSetaiThird = False
            End If

            '----------------------------------------------------------------------------------
            'D02 被保険者区分コード（先頭者）
            '----------------------------------------------------------------------------------
            If kj_ChkHiHokensyaKbn(kj_se_private_rec(0).D_02) Then                          'チェック関数の中でコードチェック
                ' The first member's D02 has its own flag err_no_123 and slot 123; the other
                ' members use err_no_124 and the slots that follow.
                datacheck_se_errors.err_no_123 = "0".ToCharArray
            Else
                datacheck_se_errors.err_no_123 = "1".ToCharArray
                kj_errmsg_item_info_se.Item(123, 0).Item_no = Encoding.GetEncoding(932).GetBytes(("D02-0" & vbNullChar).PadRight(8, Chr(0)))
                kj_errmsg_info_se.Err_Renamed(123).Err_Flg = Encoding.GetEncoding(932).GetBytes("1" & vbNullChar)
                SE_chkSetaiThird = False
            End If

            '----------------------------------------------------------------------------------
            'D02 以降の被保険者が1～3以外のコードが入っていないか
            '----------------------------------------------------------------------------------
            For w_wId = 0 To UBound(datacheck_se_errors.err_no_124) - 1
                ' Clears the per-member flags left by an earlier run, so only members failing in
                ' this run stay marked.
                datacheck_se_errors.err_no_124(w_wId) = "0"
            Next

            ' Count guard: with a non-numeric D_00 the member checks below are skipped rather than
            ' reaching the error handler.
            If IsNumeric(Trim(String.Concat(.D_00))) Then
                ' Starts at 1 because the first member was checked above; D_00 "3" checks members
                ' 1 and 2, while D_00 "1" checks none.
                For w_wId = 1 To CShort(String.Concat(.D_00)) - 1 'D00世帯全員の数を取得しループ
                    If IsNumeric(Trim(String.Concat(kj_se_private_rec(w_wId).D_02))) Then            '被保険者区分データがある時
                        ' Members after the first accept only codes 1 to 3, so code 4 is rejected
                        ' for them; a code that isn't numeric at all goes to the Else branch
                        ' below.
                        If 1 <= CShort(Trim((String.Concat(kj_se_private_rec(w_wId).D_02)))) And CShort(Trim((String.Concat(kj_se_private_rec(w_wId).D_02)))) <= 3 Then
                        Else
                            ' Flag arrays for rules that start at member 1 are shifted down by
                            ' one, so member 1 lands in element 0 (第０オブジェクト). The message slot is
                            ' 123 plus the member index, so member 1 uses slot 124, right after
                            ' the first member's 123.
                            datacheck_se_errors.err_no_124(w_wId - 1) = "1"
                            kj_errmsg_item_info_se.Item(123 + w_wId, 0).Item_no = Encoding.GetEncoding(932).GetBytes(("D02-" & CStr(w_wId) & vbNullChar).PadRight(8, Chr(0)))
                            kj_errmsg_info_se.Err_Renamed(123 + w_wId).Err_Flg = Encoding.GetEncoding(932).GetBytes("1" & vbNullChar)
                            SE_chkSetaiThird = False
                        End If
                    Else                                                            '被保険者区分データがない時
                        datacheck_se_errors.err_no_124(w_wId - 1) = "1"
                        kj_errmsg_item_info_se.Item(123 + w_wId, 0).Item_no = Encoding.GetEncoding(932).GetBytes(("D02-" & CStr(w_wId) & vbNullChar).PadRight(8, Chr(0)))
                        kj_errmsg_info_se.Err_Renamed(123 + w_wId).Err_Flg = Encoding.GetEncoding(932).GetBytes("1" & vbNullChar)
                        SE_chkSetaiThird = False
                    End If
                Next
            End If

            '----------------------------------------------------------------------------------
            'D03 世帯主との続柄コード
            '----------------------------------------------------------------------------------
            If Trim(String.Concat(kj_se_private_rec(0).D_03)) = "0" Then
                datacheck_se_errors.err_no_125 = "0".ToCharArray
            Else
                datacheck_se_errors.err_no_125 = "1".ToCharArray
                ' The first member must have 続柄 "0"; its error uses slot 136, and the other
                ' members' 続柄 errors follow at 136 plus their index.
                kj_errmsg_item_info_se.Item(136, 0).Item_no = Encoding.GetEncoding(932).GetBytes(("D03-0" & vbNullChar).PadRight(8, Chr(0)))
                kj_errmsg_info_se.Err_Renamed(136).Err_Flg = Encoding.GetEncoding(932).GetBytes("1" & vbNullChar)
                SE_chkSetaiThird = False
            End If

            For w_wId = 0 To UBound(datacheck_se_errors.err_no_126) - 1
                datacheck_se_errors.err_no_126(w_wId) = "0"
            Next

            If IsNumeric(Trim(String.Concat(.D_00))) Then
                For w_wId = 1 To CShort(String.Concat(.D_00)) - 1 'D00世帯全員の数を取得しループ
                    If IsNumeric(Trim(String.Concat(kj_se_private_rec(w_wId).D_03))) Then            '続柄データがある時
                        ' Members after the first accept 続柄 1 to 4 only, which leaves "0" to the
                        ' first member.
                        If 1 <= CShort(Trim((String.Concat(kj_se_private_rec(w_wId).D_03)))) And CShort(Trim((String.Concat(kj_se_private_rec(w_wId).D_03)))) <= 4 Then
                        Else
                            ' Shifted by one as with err_no_124: member 1 goes into element 0 and
                            ' slot 137.
                            datacheck_se_errors.err_no_126(w_wId - 1) = "1"
                            kj_errmsg_item_info_se.Item(136 + w_wId, 0).Item_no = Encoding.GetEncoding(932).GetBytes(("D03-" & CStr(w_wId) & vbNullChar).PadRight(8, Chr(0)))
                            kj_errmsg_info_se.Err_Renamed(136 + w_wId).Err_Flg = Encoding.GetEncoding(932).GetBytes("1" & vbNullChar)
                            SE_chkSetaiThird = False
                        End If
                    Else                                                            '続柄データがない時
                        datacheck_se_errors.err_no_126(w_wId - 1) = "1"
                        kj_errmsg_item_info_se.Item(136 + w_wId, 0).Item_no = Encoding.GetEncoding(932).GetBytes(("D03-" & CStr(w_wId) & vbNullChar).PadRight(8, Chr(0)))
                        kj_errmsg_info_se.Err_Renamed(136 + w_wId).Err_Flg = Encoding.GetEncoding(932).GetBytes("1" & vbNullChar)
                        SE_chkSetaiThird = False
                    End If
                Next
            End If

            '----------------------------------------------------------------------------------
            'D03 続柄が1のコードは1つのはず
            '----------------------------------------------------------------------------------
            datacheck_se_errors.err_no_127 = "0".ToCharArray

            ' Counts members after the first whose 続柄 is exactly "1", comparing the raw untrimmed
            ' text. More than one raises a single household-level error at slot 149; for example,
            ' D03 values 0, 1, 1 give a count of 2 and fail.
            w_dCmn = 0
            If IsNumeric(Trim(String.Concat(.D_00))) Then
                For w_wId = 1 To CShort(Trim(String.Concat(.D_00))) - 1 'D00世帯全員の数を取得しループ
                    If String.Concat(kj_se_private_rec(w_wId).D_03) = "1" Then
                        w_dCmn = w_dCmn + 1
                    End If
                Next
                If w_dCmn <= 1 Then
                Else
                    datacheck_se_errors.err_no_127 = "1".ToCharArray
                    kj_errmsg_item_info_se.Item(149, 0).Item_no = Encoding.GetEncoding(932).GetBytes(("D03-1" & vbNullChar).PadRight(8, Chr(0)))
                    kj_errmsg_info_se.Err_Renamed(149).Err_Flg = Encoding.GetEncoding(932).GetBytes("1" & vbNullChar)
                    SE_chkSetaiThird = False
                End If
            End If

            '----------------------------------------------------------------------------------
            'D02 区分3の者がいる場合、区分2の者がいること
            '----------------------------------------------------------------------------------
            datacheck_se_errors.err_no_129 = "0".ToCharArray

            ' w_dCmn becomes 1 as soon as any member, the first included, has D02 "3", and w_Cmn2
            ' becomes 1 if some member has D02 "2". The inner search runs only after a "3" is seen
            ' and stops at the first "2" it finds.
            w_dCmn = 0
            w_Cmn2 = 0
            If IsNumeric(Trim(String.Concat(.D_00))) Then
                For w_wId = 0 To CShort(Trim(String.Concat(.D_00))) - 1 'D00世帯全員の数を取得しループ
                    If String.Concat(kj_se_private_rec(w_wId).D_02) = "3" Then
                        w_dCmn = 1
                        ' Scans the whole household again from index 0, so a 区分2 member before or
                        ' after the 区分3 member both count.
                        For w_wCmn = 0 To CShort(Trim(String.Concat(.D_00))) - 1 'D00世帯全員の数を取得しループ
                            If String.Concat(kj_se_private_rec(w_wCmn).D_02) = "2" Then
                                w_Cmn2 = 1
                                Exit For
                            End If
                        Next
                    End If
                Next
                ' The difference is 0 when there is no 区分3 member (0 - 0) or when both codes
                ' appear (1 - 1). Only a 区分3 member without any 区分2 member gives 1 and raises the
                ' error at slot 151 labelled "D02-0".
                If (w_dCmn - w_Cmn2 = 0) Then
                Else
                    datacheck_se_errors.err_no_129 = "1".ToCharArray
                    kj_errmsg_item_info_se.Item(151, 0).Item_no = Encoding.GetEncoding(932).GetBytes(("D02-0" & vbNullChar).PadRight(8, Chr(0)))
                    kj_errmsg_info_se.Err_Renamed(151).Err_Flg = Encoding.GetEncoding(932).GetBytes("1" & vbNullChar)
                    SE_chkSetaiThird = False
                End If
            End If

            '----------------------------------------------------------------------------------
            'D04 性別コードチェック
            '----------------------------------------------------------------------------------
            For w_wId = 0 To UBound(datacheck_se_errors.err_no_130) - 1
                datacheck_se_errors.err_no_130(w_wId) = "0"
            Next

            If IsNumeric(Trim(String.Concat(.D_00))) Then
                ' Unlike the D02 and D03 member checks, this loop includes the first member, so
                ' err_no_130 is indexed directly and slots run from 152 plus the index.
                For w_wId = 0 To CShort(Trim(String.Concat(.D_00))) - 1 'D00世帯全員の数を取得しループ
                    If kj_ChkSex(kj_se_private_rec(w_wId).D_04) Then                          'チェック関数の中でコードチェック
                    Else
                        datacheck_se_errors.err_no_130(w_wId) = "1"
                        kj_errmsg_item_info_se.Item(152 + w_wId, 0).Item_no = Encoding.GetEncoding(932).GetBytes(("D04-" & CStr(w_wId) & vbNullChar).PadRight(8, Chr(0)))
                        kj_errmsg_info_se.Err_Renamed(152 + w_wId).Err_Flg = Encoding.GetEncoding(932).GetBytes("1" & vbNullChar)
                        SE_chkSetaiThird = False
                    End If
                Next
            End If

            '----------------------------------------------------------------------------------
            'D04 続柄1の者の性別は先頭者と異なること
            '----------------------------------------------------------------------------------
            For w_wId = 0 To UBound(datacheck_se_errors.err_no_131) - 1
                datacheck_se_errors.err_no_131(w_wId) = "0"
            Next

            If IsNumeric(Trim(String.Concat(.D_00))) Then
                For w_wId = 0 To CShort(Trim(String.Concat(.D_00))) - 1 'D00世帯全員の数を取得しループ
                    If String.Concat(kj_se_private_rec(w_wId).D_03) = "1" Then
                        ' For every member with 続柄 "1", the D04 text must differ from the first
                        ' member's D04. Equal text, including both blank, raises the error at slot
                        ' 164 plus the index.
                        If String.Concat(kj_se_private_rec(0).D_04) <> String.Concat(kj_se_private_rec(w_wId).D_04) Then
                        Else
                            datacheck_se_errors.err_no_131(w_wId) = "1"
                            kj_errmsg_item_info_se.Item(164 + w_wId, 0).Item_no = Encoding.GetEncoding(932).GetBytes(("D04-" & CStr(w_wId) & vbNullChar).PadRight(8, Chr(0)))
                            kj_errmsg_info_se.Err_Renamed(164 + w_wId).Err_Flg = Encoding.GetEncoding(932).GetBytes("1" & vbNullChar)
                            SE_chkSetaiThird = False
                        End If
                    End If
                Next
            End If

            '----------------------------------------------------------------------------------
            'D05 生年月日（先頭者）
            ' ①	 ５ケタであること．
            ' ②	 各桁が和暦に妥当な範囲内(半角)であること
            ' ③	 日付ができること
            ' ④	 未来の日付でないこと
            '----------------------------------------------------------------------------------
            datacheck_se_errors.err_no_132 = "0".ToCharArray

            ' The trimmed D05 must be exactly five characters before it is split, so the Left and
            ' Mid calls below always get the positions they expect.
            If Len(Trim(String.Concat(kj_se_private_rec(0).D_05))) <> 5 Then  '①５ケタチェック
                datacheck_se_errors.err_no_132 = "1".ToCharArray
                kj_errmsg_item_info_se.Item(177, 0).Item_no = Encoding.GetEncoding(932).GetBytes(("D05-0" & vbNullChar).PadRight(8, Chr(0)))
                kj_errmsg_info_se.Err_Renamed(177).Err_Flg = Encoding.GetEncoding(932).GetBytes("1" & vbNullChar)
                SE_chkSetaiThird = False
            Else
                ' D05 is split into its first character, characters 2-3 and characters 4-5, so
                ' "41203" becomes "4", "12", "03". The first member is checked with kj_ChkBirth;
                ' the other members use kj_ChkBirthSub with the same split.
                If kj_ChkBirth(Left(String.Concat(kj_se_private_rec(0).D_05), 1), _
                               Mid(String.Concat(kj_se_private_rec(0).D_05), 2, 2), _
                               Mid(String.Concat(kj_se_private_rec(0).D_05), 4, 2)) Then '②  ③日付チェック ④現在日付比較
                Else
                    datacheck_se_errors.err_no_132 = "1".ToCharArray
                    kj_errmsg_item_info_se.Item(177, 0).Item_no = Encoding.GetEncoding(932).GetBytes(("D05-0" & vbNullChar).PadRight(8, Chr(0)))
                    kj_errmsg_info_se.Err_Renamed(177).Err_Flg = Encoding.GetEncoding(932).GetBytes("1" & vbNullChar)
                    SE_chkSetaiThird = False
                End If
            End If

            For w_wId = 0 To UBound(datacheck_se_errors.err_no_133) - 1
                datacheck_se_errors.err_no_133(w_wId) = "0"
            Next

            '----------------------------------------------------------------------------------
            'D05 生年月日（２人目以降）
            ' ①	 ５ケタであること．
            ' ②	 各桁が和暦に妥当な範囲内(半角)であること、日付ができること（kj_ChkBirthSub)
            '----------------------------------------------------------------------------------
            If IsNumeric(Trim(String.Concat(.D_00))) Then
                ' Members after the first; flags are shifted into err_no_133(index - 1), and slots
                ' are 177 plus the index, so member 1 uses 178.
                For w_wId = 1 To CShort(Trim(String.Concat(.D_00))) - 1
                    If Len(Trim(String.Concat(kj_se_private_rec(w_wId).D_05))) <> 5 Then  '①５ケタチェック
                        datacheck_se_errors.err_no_133(w_wId - 1) = "1"         '第０オブジェクトで保持
                        kj_errmsg_item_info_se.Item(177 + w_wId, 0).Item_no = Encoding.GetEncoding(932).GetBytes(("D05-" & CStr(w_wId) & vbNullChar).PadRight(8, Chr(0)))
                        kj_errmsg_info_se.Err_Renamed(177 + w_wId).Err_Flg = Encoding.GetEncoding(932).GetBytes("1" & vbNullChar)
                        SE_chkSetaiThird = False
                    Else
                        If kj_ChkBirthSub(Left(String.Concat(kj_se_private_rec(w_wId).D_05), 1),
                                          Mid(String.Concat(kj_se_private_rec(w_wId).D_05), 2, 2),
                                          Mid(String.Concat(kj_se_private_rec(w_wId).D_05), 4, 2)) Then '②日付チェック
                        Else
                            datacheck_se_errors.err_no_133(w_wId - 1) = "1"         '第０オブジェクトで保持
                            kj_errmsg_item_info_se.Item(177 + w_wId, 0).Item_no = Encoding.GetEncoding(932).GetBytes(("D05-" & CStr(w_wId) & vbNullChar).PadRight(8, Chr(0)))
                            kj_errmsg_info_se.Err_Renamed(177 + w_wId).Err_Flg = Encoding.GetEncoding(932).GetBytes("1" & vbNullChar)
                            SE_chkSetaiThird = False
                        End If
                    End If
                Next
            End If

            '----------------------------------------------------------------------------------
            'D05 生年月日その1（先頭者）
            ' ①	 区分1～3且つ末尾コード＝９の者が７５歳＝警告
            ' ②	 １５歳未満＝警告
            '    年齢不詳であれば対象外
            '----------------------------------------------------------------------------------
            datacheck_se_errors.err_no_134 = "0".ToCharArray

            ' Cleared before the kj_GetAge call, so the "?" test and the numeric conversions below
            ' only see what this call supplies.
            w_dCmn1 = ""
            ' Inner With: inside it .D_03, .D_02 and .D_05 refer to the first member, not to the
            ' household header.
            With kj_se_private_rec(0)

                ' Runs only when the first member is the 世帯主 (続柄 "0"), the same condition the D03
                ' check above enforces.
                If String.Concat(.D_03) = "0" Then

                    w_sCmn = String.Concat(String.Concat(.D_05), "01")
                    ' Example: a fiscal year of 5 and a processing month of 07 give the era prefix
                    ' followed by "050730". kj_GetAge measures age on that date against the birth
                    ' date built just above.
                    w_dCmn2 = kj_strIniValNengo & VB6.Format(kj_strIniValNendoW, "00") & VB6.Format(Mid(kj_strIniValUsedYear, 5, 2), "00") & "30"   '基準日
                    ' When kj_GetAge returns False the rule is skipped; otherwise the age is read
                    ' from w_dCmn1.
                    If kj_GetAge(w_sCmn, w_dCmn2, w_dCmn1) Then

                        If w_dCmn1 = "?" Then

                        Else

                            ' Warning only when D02 is 1 to 3 (compared as text), the last D05
                            ' character is "9" and the age is exactly 75. The next test is
                            ' independent, so both can write the same slot 190 with flag "2".
                            If ("1" <= CStr(.D_02) And CStr(.D_02) <= "3") And
                               Right(String.Concat(.D_05), 1) = "9" And                   '①該当
                               CDbl(w_dCmn1) = 75 Then

                                datacheck_se_errors.err_no_134 = "1".ToCharArray
                                kj_errmsg_item_info_se.Item(190, 0).Item_no = Encoding.GetEncoding(932).GetBytes(("D03-0" & vbNullChar).PadRight(8, Chr(0)))
                                kj_errmsg_info_se.Err_Renamed(190).Err_Flg = Encoding.GetEncoding(932).GetBytes("2" & vbNullChar)
                                SE_chkSetaiThird = False
                            End If

                            ' An age below 15 for the first member is also a warning at slot 190:
                            ' 14 triggers it, 15 does not. The item label for both warnings is
                            ' "D03-0".
                            If CShort(w_dCmn1) < 15 Then

                                datacheck_se_errors.err_no_134 = "1".ToCharArray
                                kj_errmsg_item_info_se.Item(190, 0).Item_no = Encoding.GetEncoding(932).GetBytes(("D03-0" & vbNullChar).PadRight(8, Chr(0)))
                                kj_errmsg_info_se.Err_Renamed(190).Err_Flg = Encoding.GetEncoding(932).GetBytes("2" & vbNullChar)
                                SE_chkSetaiThird = False
                            End If

                        End If

                    End If

                End If

            End With

            '----------------------------------------------------------------------------------
            'D05 生年月日その2（２人目以降）
            ' ①	 末尾コード＝９の者が７５歳＝警告
            '----------------------------------------------------------------------------------
            For w_wId = 0 To UBound(datacheck_se_errors.err_no_135) - 1
                datacheck_se_errors.err_no_135(w_wId) = "0"
            Next

            If IsNumeric(Trim(String.Concat(.D_00))) Then
                For w_wId = 1 To CShort(Trim(String.Concat(.D_00))) - 1
                    w_dCmn1 = ""
                    w_sCmn = String.Concat(String.Concat(kj_se_private_rec(w_wId).D_05), "01")
                    w_dCmn2 = kj_strIniValNengo & VB6.Format(kj_strIniValNendoW, "00") & VB6.Format(Mid(kj_strIniValUsedYear, 5, 2), "00") & "30"        '基準日
                    If kj_GetAge(w_sCmn, w_dCmn2, w_dCmn1) Then

                        If w_dCmn1 = "?" Then

                        Else

                            ' For members after the first, a last D05 character of "9" with an age
                            ' of exactly 75 warns at slot 190 plus the index; the flag is shifted
                            ' into err_no_135(index - 1).
                            If Right(String.Concat(kj_se_private_rec(w_wId).D_05), 1) = "9" And _
                               CShort(w_dCmn1) = 75 Then

                                datacheck_se_errors.err_no_135(w_wId - 1) = "1"                  '第０オブジェクトで保持
                                kj_errmsg_item_info_se.Item(190 + w_wId, 0).Item_no = Encoding.GetEncoding(932).GetBytes(("D05-" & CStr(w_wId) & vbNullChar).PadRight(8, Chr(0)))
                                kj_errmsg_info_se.Err_Renamed(190 + w_wId).Err_Flg = Encoding.GetEncoding(932).GetBytes("2" & vbNullChar)
                                SE_chkSetaiThird = False
                            End If

                        End If

                    End If

                Next

            End If

            '----------------------------------------------------------------------------------
            'D05 生年月日その3
            ' ①	 続柄1且つD04=1の者は１８歳未満＝エラー
            '----------------------------------------------------------------------------------
            For w_wId = 0 To UBound(datacheck_se_errors.err_no_136) - 1
                datacheck_se_errors.err_no_136(w_wId) = "0"
            Next

            If IsNumeric(Trim(String.Concat(.D_00))) Then
                For w_wId = 0 To CShort(Trim(String.Concat(.D_00))) - 1
                    ' Includes the first member: a 続柄 "1" member with D04 "1" whose age on the
                    ' processing-month reference date is under 18 raises an error (flag "1") at
                    ' slot 202 plus the index.
                    If (String.Concat(kj_se_private_rec(w_wId).D_03) = "1") And (String.Concat(kj_se_private_rec(w_wId).D_04) = "1") Then
                        w_dCmn1 = ""
                        w_sCmn = String.Concat(String.Concat(kj_se_private_rec(w_wId).D_05), "01")
                        w_dCmn2 = kj_strIniValNengo & VB6.Format(kj_strIniValNendoW, "00") & VB6.Format(Mid(kj_strIniValUsedYear, 5, 2), "00") & "30"      '基準日
                        If kj_GetAge(w_sCmn, w_dCmn2, w_dCmn1) Then
                            If w_dCmn1 = "?" Then

                            Else
                                If CShort(w_dCmn1) < 18 Then
                                    datacheck_se_errors.err_no_136(w_wId) = "1"
                                    kj_errmsg_item_info_se.Item(202 + w_wId, 0).Item_no = Encoding.GetEncoding(932).GetBytes(("D03-" & CStr(w_wId) & vbNullChar).PadRight(8, Chr(0)))
                                    kj_errmsg_info_se.Err_Renamed(202 + w_wId).Err_Flg = Encoding.GetEncoding(932).GetBytes("1" & vbNullChar)
                                    SE_chkSetaiThird = False
                                End If
                            End If
                        End If
                    End If
                Next
            End If

            '----------------------------------------------------------------------------------
            'D05 生年月日その5
            ' ①	 続柄1且つD04=2の者は１６歳未満＝エラー
            '----------------------------------------------------------------------------------
            For w_wId = 0 To UBound(datacheck_se_errors.err_no_137) - 1
                datacheck_se_errors.err_no_137(w_wId) = "0"
            Next

            If IsNumeric(Trim(String.Concat(.D_00))) Then
                For w_wId = 0 To CShort(Trim(String.Concat(.D_00))) - 1
                    ' Same rule for 続柄 "1" with D04 "2" and an age limit of 16; errors go to slot
                    ' 214 plus the index.
                    If (String.Concat(kj_se_private_rec(w_wId).D_03) = "1") And (String.Concat(kj_se_private_rec(w_wId).D_04) = "2") Then
                        w_dCmn1 = ""
                        w_sCmn = String.Concat(String.Concat(kj_se_private_rec(w_wId).D_05), "01")
                        w_dCmn2 = kj_strIniValNengo & VB6.Format(kj_strIniValNendoW, "00") & VB6.Format(Mid(kj_strIniValUsedYear, 5, 2), "00") & "30"      '基準日
                        If kj_GetAge(w_sCmn, w_dCmn2, w_dCmn1) Then
                            If w_dCmn1 = "?" Then

                            Else

                                '----------------------------------------------------------------------------------
                                '  ①	 １６歳未満
                                '----------------------------------------------------------------------------------
                                If CShort(w_dCmn1) < 16 Then
                                    datacheck_se_errors.err_no_137(w_wId) = "1"
                                    kj_errmsg_item_info_se.Item(214 + w_wId, 0).Item_no = Encoding.GetEncoding(932).GetBytes(("D03-" & CStr(w_wId) & vbNullChar).PadRight(8, Chr(0)))
                                    kj_errmsg_info_se.Err_Renamed(214 + w_wId).Err_Flg = Encoding.GetEncoding(932).GetBytes("1" & vbNullChar)
                                    SE_chkSetaiThird = False
                                End If
                            End If
                        End If
                    End If
                Next
            End If

            '----------------------------------------------------------------------------------
            'D05 生年月日その6
            ' 続柄2の者の年齢が先頭者以上の場合＝警告
            '----------------------------------------------------------------------------------
            For w_wId = 0 To UBound(datacheck_se_errors.err_no_138) - 1
                datacheck_se_errors.err_no_138(w_wId) = "0"
            Next

            If IsNumeric(Trim(String.Concat(.D_00))) Then
                For w_wId = 1 To CShort(Trim(String.Concat(.D_00))) - 1
                    ' Only members after the first whose 続柄 is "2". Both ages use the same
                    ' reference date: the first member's age goes into w_dCmn1, then this member's
                    ' age goes into w_dCmn2.
                    If (String.Concat(kj_se_private_rec(w_wId).D_03) = "2") Then
                        w_dCmn1 = ""
                        w_dCmn2 = ""
                        w_sCmn = String.Concat(String.Concat(kj_se_private_rec(0).D_05), "01")       '先頭者の生年月日を取得
                        w_sKijun = kj_strIniValNengo & VB6.Format(kj_strIniValNendoW, "00") & VB6.Format(Mid(kj_strIniValUsedYear, 5, 2), "00") & "30"
                        If kj_GetAge(w_sCmn, w_sKijun, w_dCmn1) Then
                            w_sCmn = String.Concat(String.Concat(kj_se_private_rec(w_wId).D_05), "01")
                            w_sKijun = kj_strIniValNengo & VB6.Format(kj_strIniValNendoW, "00") & VB6.Format(Mid(kj_strIniValUsedYear, 5, 2), "00") & "30"
                            If kj_GetAge(w_sCmn, w_sKijun, w_dCmn2) Then
                                ' If either age is unknown, the comparison is skipped for this
                                ' member.
                                If w_dCmn1 = "?" Or w_dCmn2 = "?" Then
                                Else
                                    ' Warns when the member is as old as or older than the first
                                    ' member. With the first member at 40, a member of 40 or 42
                                    ' warns and a member of 39 does not. The slot is 226 plus the
                                    ' index, with flag "2".
                                    If (CShort(w_dCmn1) <= CShort(w_dCmn2)) Then

                                        datacheck_se_errors.err_no_138(w_wId) = "1"
                                        kj_errmsg_item_info_se.Item(226 + w_wId, 0).Item_no = Encoding.GetEncoding(932).GetBytes(("D03-" & CStr(w_wId) & vbNullChar).PadRight(8, Chr(0)))
                                        kj_errmsg_info_se.Err_Renamed(226 + w_wId).Err_Flg = Encoding.GetEncoding(932).GetBytes("2" & vbNullChar)
                                        SE_chkSetaiThird = False
                                    End If
                                End If
                            End If
                        End If
                    End If
                Next
            End If

            '----------------------------------------------------------------------------------
            'D05 生年月日その7
            ' ①	 区分2の者が５５歳以上６５歳未満でない場合＝警告
            ' 　　　（基準日は前月末）
            '----------------------------------------------------------------------------------
            For w_wId = 0 To UBound(datacheck_se_errors.err_no_139) - 1
                datacheck_se_errors.err_no_139(w_wId) = "0"
            Next

            If IsNumeric(Trim(String.Concat(.D_00))) Then
                For w_wId = 0 To CShort(Trim(String.Concat(.D_00))) - 1
                    ' All members including the first, selected by D02 "2"; the age is taken on
                    ' the previous-month reference date.
                    If (String.Concat(kj_se_private_rec(w_wId).D_02) = "2") Then
                        w_dCmn1 = ""
                        ' The reference date is day 30 of the month before kj_strIniValUsedYear:
                        ' "07" gives "06", and "01" gives "12" of the year before.
                        w_dCmn2 = kj_GetZengetsuKijun()
                        If kj_GetAge(String.Concat(String.Concat(kj_se_private_rec(w_wId).D_05), "01"), w_dCmn2, w_dCmn1) Then
                            If w_dCmn1 = "?" Then
                            Else
                                ' The accepted range is 55 up to but not including 65. An age of
                                ' 54 or 65 warns at slot 239 plus the index; 64 passes.
                                If (55 <= CShort(w_dCmn1) And CShort(w_dCmn1) < 65) Then
                                Else
                                    datacheck_se_errors.err_no_139(w_wId) = "1"
                                    kj_errmsg_item_info_se.Item(239 + w_wId, 0).Item_no = Encoding.GetEncoding(932).GetBytes(("D02-" & CStr(w_wId) & vbNullChar).PadRight(8, Chr(0)))
                                    kj_errmsg_info_se.Err_Renamed(239 + w_wId).Err_Flg = Encoding.GetEncoding(932).GetBytes("2" & vbNullChar)
                                    SE_chkSetaiThird = False
                                End If
                            End If
                        End If
                    End If
                Next
            End If

            '----------------------------------------------------------------------------------
            'D05 生年月日その8
            ' ①	 区分3の者が６５歳以上＝警告
            ' 　　　（基準日は前月末）
            '----------------------------------------------------------------------------------
            For w_wId = 0 To UBound(datacheck_se_errors.err_no_140) - 1
                datacheck_se_errors.err_no_140(w_wId) = "0"
            Next

            If IsNumeric(Trim(String.Concat(.D_00))) Then
                For w_wId = 0 To CShort(Trim(String.Concat(.D_00))) - 1
                    If (String.Concat(kj_se_private_rec(w_wId).D_02) = "3") Then
                        w_dCmn1 = ""
                        w_dCmn2 = kj_GetZengetsuKijun()
                        If kj_GetAge(String.Concat(String.Concat(kj_se_private_rec(w_wId).D_05), "01"), w_dCmn2, w_dCmn1) Then
                            If w_dCmn1 = "?" Then
                            Else
                                ' D02 "3" members warn at an age of 65 or more on the
                                ' previous-month reference date, at slot 252 plus the index.
                                If (65 <= CShort(w_dCmn1)) Then
                                    datacheck_se_errors.err_no_140(w_wId) = "1"
                                    kj_errmsg_item_info_se.Item(252 + w_wId, 0).Item_no = Encoding.GetEncoding(932).GetBytes(("D02-" & CStr(w_wId) & vbNullChar).PadRight(8, Chr(0)))
                                    kj_errmsg_info_se.Err_Renamed(252 + w_wId).Err_Flg = Encoding.GetEncoding(932).GetBytes("2" & vbNullChar)
                                    SE_chkSetaiThird = False
                                End If
                            End If
                        End If
                    End If
                Next
            End If

            '----------------------------------------------------------------------------------
            'D07 所得区分コード
            ' D06が1又は4の場合は必須、それ以外の場合は入力不可
            '----------------------------------------------------------------------------------
            For w_wId = 0 To UBound(datacheck_se_errors.err_no_141) - 1
                datacheck_se_errors.err_no_141(w_wId) = "0"
            Next

            If IsNumeric(Trim(String.Concat(.D_00))) Then
                For w_wId = 0 To CShort(Trim(String.Concat(.D_00))) - 1
                    ' Both directions share err_no_141 and slot 265 plus the index. Here D06 "1"
                    ' or "4" requires a D07 that kj_ChkSyotokuKind accepts. A member failing both
                    ' directions just gets the same flag written twice.
                    If (String.Concat(kj_se_private_rec(w_wId).D_06) = "1" Or String.Concat(kj_se_private_rec(w_wId).D_06) = "4") Then
                        If kj_ChkSyotokuKind(kj_se_private_rec(w_wId).D_07) Then

                        Else
                            datacheck_se_errors.err_no_141(w_wId) = "1"
                            kj_errmsg_item_info_se.Item(265 + w_wId, 0).Item_no = Encoding.GetEncoding(932).GetBytes(("D07-" & CStr(w_wId) & vbNullChar).PadRight(8, Chr(0)))
                            kj_errmsg_info_se.Err_Renamed(265 + w_wId).Err_Flg = Encoding.GetEncoding(932).GetBytes("1" & vbNullChar)
                            SE_chkSetaiThird = False
                        End If
                    End If

                    ' Reverse direction: a D07 that kj_ChkSyotokuKind accepts must not appear with
                    ' any D06 code other than "1" or "4".
                    If kj_ChkSyotokuKind(kj_se_private_rec(w_wId).D_07) Then
                        If String.Concat(kj_se_private_rec(w_wId).D_06) = "1" Or String.Concat(kj_se_private_rec(w_wId).D_06) = "4" Then
                        Else
                            datacheck_se_errors.err_no_141(w_wId) = "1"
                            kj_errmsg_item_info_se.Item(265 + w_wId, 0).Item_no = Encoding.GetEncoding(932).GetBytes(("D07-" & CStr(w_wId) & vbNullChar).PadRight(8, Chr(0)))
                            kj_errmsg_info_se.Err_Renamed(265 + w_wId).Err_Flg = Encoding.GetEncoding(932).GetBytes("1" & vbNullChar)
                            SE_chkSetaiThird = False
                        End If
                    End If
                Next
            End If

            '----------------------------------------------------------------------------------
            'D07 D06が2又は3の場合は未記入
            '----------------------------------------------------------------------------------
            For w_wId = 0 To UBound(datacheck_se_errors.err_no_142) - 1
                datacheck_se_errors.err_no_142(w_wId) = "0"
            Next

            If IsNumeric(Trim(String.Concat(.D_00))) Then
                For w_wId = 0 To CShort(Trim(String.Concat(.D_00))) - 1
                    ' D06 "2" or "3" requires D07 to be blank after trimming; anything else is an
                    ' error at slot 278 plus the index.
                    If (String.Concat(kj_se_private_rec(w_wId).D_06) = "2" Or String.Concat(kj_se_private_rec(w_wId).D_06) = "3") Then
                        If Trim(String.Concat(kj_se_private_rec(w_wId).D_07)) = "" Then

                        Else
                            datacheck_se_errors.err_no_142(w_wId) = "1"
                            kj_errmsg_item_info_se.Item(278 + w_wId, 0).Item_no = Encoding.GetEncoding(932).GetBytes(("D07-" & CStr(w_wId) & vbNullChar).PadRight(8, Chr(0)))
                            kj_errmsg_info_se.Err_Renamed(278 + w_wId).Err_Flg = Encoding.GetEncoding(932).GetBytes("1" & vbNullChar)
                            SE_chkSetaiThird = False
                        End If
                    End If
                Next
            End If

            '----------------------------------------------------------------------------------
            'D12、D13 一部負担金額　負の値又は数値以外があったらエラー
            '----------------------------------------------------------------------------------
            For w_wId = 0 To UBound(datacheck_se_errors.err_no_143) - 1
                datacheck_se_errors.err_no_143(w_wId) = "0"
            Next

            If IsNumeric(Trim(String.Concat(.D_00))) Then
                For w_wId = 0 To CShort(Trim(String.Concat(.D_00))) - 1
                    ' A blank D12 is allowed; otherwise it must be numeric and not negative.
                    ' AndAlso keeps CDec from running on non-numeric text, which would throw into
                    ' the error handler.
                    If Trim(String.Concat(kj_se_private_rec(w_wId).D_12)) = "" Then

                    Else
                        If IsNumeric(Trim(String.Concat(kj_se_private_rec(w_wId).D_12))) AndAlso CDec(Trim(String.Concat(kj_se_private_rec(w_wId).D_12))) >= 0 Then
                        Else
                            datacheck_se_errors.err_no_143(w_wId) = "1"
                            kj_errmsg_item_info_se.Item(291 + w_wId, 0).Item_no = Encoding.GetEncoding(932).GetBytes(("D12-" & CStr(w_wId) & vbNullChar).PadRight(8, Chr(0)))
                            kj_errmsg_info_se.Err_Renamed(291 + w_wId).Err_Flg = Encoding.GetEncoding(932).GetBytes("1" & vbNullChar)
                            SE_chkSetaiThird = False
                        End If
                    End If
                Next
            End If
            ' Same rule for D13, with its own flags and slots from 304 plus the index.
            For w_wId = 0 To UBound(datacheck_se_errors.err_no_144) - 1
                datacheck_se_errors.err_no_144(w_wId) = "0"
            Next

            If IsNumeric(Trim(String.Concat(.D_00))) Then
                For w_wId = 0 To CShort(Trim(String.Concat(.D_00))) - 1
                    If Trim(String.Concat(kj_se_private_rec(w_wId).D_13)) = "" Then

                    Else
                        If IsNumeric(Trim(String.Concat(kj_se_private_rec(w_wId).D_13))) AndAlso CDec(Trim(String.Concat(kj_se_private_rec(w_wId).D_13))) >= 0 Then
                        Else
                            datacheck_se_errors.err_no_144(w_wId) = "1"
                            kj_errmsg_item_info_se.Item(304 + w_wId, 0).Item_no = Encoding.GetEncoding(932).GetBytes(("D13-" & CStr(w_wId) & vbNullChar).PadRight(8, Chr(0)))
                            kj_errmsg_info_se.Err_Renamed(304 + w_wId).Err_Flg = Encoding.GetEncoding(932).GetBytes("1" & vbNullChar)
                            SE_chkSetaiThird = False
                        End If
                    End If
                Next

            End If

            '----------------------------------------------------------------------------------
            'D06 対象者が1（被保険者）の場合、D08、D12、D13のいずれかが０より大きいこと
            '----------------------------------------------------------------------------------
            For w_wId = 0 To UBound(datacheck_se_errors.err_no_145) - 1
                datacheck_se_errors.err_no_145(w_wId) = "0"
            Next

            If IsNumeric(Trim(String.Concat(.D_00))) Then
                For w_wId = 0 To CShort(Trim(String.Concat(.D_00))) - 1
                    With kj_se_private_rec(w_wId)
                        ' D06 "1" members need at least one of D08, D12 and D13 above zero, each
                        ' taken as 0 when not numeric. All three blank warns at slot 317 plus the
                        ' index with flag "2".
                        If String.Concat(.D_06) = "1" Then
                            w_Cmn1 = 0                                                                  'D08
                            w_Cmn2 = 0                                                                  'D12
                            w_Cmn3 = 0                                                                  'D13

                            If IsNumeric(Trim(String.Concat(.D_08))) Then
                                ' The trimmed text is stored in the Decimal by implicit
                                ' conversion; the IsNumeric test before it keeps that conversion
                                ' from throwing.
                                w_Cmn1 = Trim(String.Concat(.D_08))
                            End If

                            If IsNumeric(Trim(String.Concat(.D_12))) Then
                                w_Cmn2 = Trim(String.Concat(.D_12))
                            End If

                            If IsNumeric(Trim(String.Concat(.D_13))) Then
                                w_Cmn3 = Trim(String.Concat(.D_13))
                            End If

                            If w_Cmn1 > 0 Or w_Cmn2 > 0 Or w_Cmn3 > 0 Then
                            Else
                                datacheck_se_errors.err_no_145(w_wId) = "1"
                                kj_errmsg_item_info_se.Item(317 + w_wId, 0).Item_no = Encoding.GetEncoding(932).GetBytes(("D06-" & CStr(w_wId) & vbNullChar).PadRight(8, Chr(0)))
                                kj_errmsg_info_se.Err_Renamed(317 + w_wId).Err_Flg = Encoding.GetEncoding(932).GetBytes("2" & vbNullChar)
                                SE_chkSetaiThird = False
                            End If

                        End If
                    End With
                Next
            End If

            '----------------------------------------------------------------------------------
            'D06 対象者が2又は3の場合、D08が１未満且つD12、D13が０であること
            '----------------------------------------------------------------------------------

            For w_wId = 0 To UBound(datacheck_se_errors.err_no_146) - 1
                datacheck_se_errors.err_no_146(w_wId) = "0"
            Next

            If IsNumeric(Trim(String.Concat(.D_00))) Then
                For w_wId = 0 To CShort(Trim(String.Concat(.D_00))) - 1
                    With kj_se_private_rec(w_wId)
                        ' D06 "2" or "3" members need D08 below 1 and D12 and D13 exactly 0, with
                        ' non-numeric values taken as 0. D08 0.5 passes, while D08 1 or D12 10
                        ' raises an error at slot 330 plus the index.
                        If String.Concat(.D_06) = "2" Or String.Concat(.D_06) = "3" Then
                            w_Cmn1 = 0                                                                  'D08
                            w_Cmn2 = 0                                                                  'D12
                            w_Cmn3 = 0                                                                  'D13

                            If IsNumeric(Trim(String.Concat(.D_08))) Then
                                w_Cmn1 = Trim(String.Concat(.D_08))
                            End If

                            If IsNumeric(Trim(String.Concat(.D_12))) Then
                                w_Cmn2 = Trim(String.Concat(.D_12))
                            End If

                            If IsNumeric(Trim(String.Concat(.D_13))) Then
                                w_Cmn3 = Trim(String.Concat(.D_13))
                            End If

                            If w_Cmn1 < 1 And w_Cmn2 = 0 And w_Cmn3 = 0 Then
                            Else
                                datacheck_se_errors.err_no_146(w_wId) = "1"
                                kj_errmsg_item_info_se.Item(330 + w_wId, 0).Item_no = Encoding.GetEncoding(932).GetBytes(("D06-" & CStr(w_wId) & vbNullChar).PadRight(8, Chr(0)))
                                kj_errmsg_info_se.Err_Renamed(330 + w_wId).Err_Flg = Encoding.GetEncoding(932).GetBytes("1" & vbNullChar)
                                SE_chkSetaiThird = False
                            End If

                        End If
                    End With
                Next
            End If

            For w_wId = 0 To UBound(datacheck_se_errors.err_no_147) - 1
                ' Clears the flags for the D15 amount check that follows.
                datacheck_se_errors.err_no_147(w_wId) = "0"
            Next

            '----------------------------------------------------------------------------------
            'D15 療養費払い額（入院）
            '   0、430000、290000、150000のいずれかであること
            '----------------------------------------------------------------------------------
            If IsNumeric(Trim(String.Concat(.D_00))) Then
                For w_wId = 0 To CShort(Trim(String.Concat(.D_00))) - 1
                    If Trim(String.Concat(kj_se_private_rec(w_wId).D_15)) = "" Then

                    Else
                        If IsNumeric(Trim(String.Concat(kj_se_private_rec(w_wId).D_15))) = True Then
                            ' Each CDec re-parses the same trimmed text. Any of the four listed
                            ' amounts passes and any other numeric value is an error at slot 343
                            ' plus the index: 290000 passes, 200000 fails.
                            If CDec(Trim(String.Concat(kj_se_private_rec(w_wId).D_15))) = 0 Or
                               CDec(Trim(String.Concat(kj_se_private_rec(w_wId).D_15))) = 430000 Or
                               CDec(Trim(String.Concat(kj_se_private_rec(w_wId).D_15))) = 290000 Or
                               CDec(Trim(String.Concat(kj_se_private_rec(w_wId).D_15))) = 150000 Then
                            Else
                                datacheck_se_errors.err_no_147(w_wId) = "1"
                                kj_errmsg_item_info_se.Item(343 + w_wId, 0).Item_no = Encoding.GetEncoding(932).GetBytes(("D15-" & CStr(w_wId) & vbNullChar).PadRight(8, Chr(0)))
                                kj_errmsg_info_se.Err_Renamed(343 + w_wId).Err_Flg = Encoding.GetEncoding(932).GetBytes("1" & vbNullChar)
                                SE_chkSetaiThird = False
                            End If
                        End If
                    End If
                Next
            End If

            '----------------------------------------------------------------------------------
            ' D16 支給額
            '   D16 = (D08 + D12 + D13) - D15、又は (D08 + D12 + D13) <= D15 の時 D16 = 0
            '----------------------------------------------------------------------------------
            For w_wId = 0 To UBound(datacheck_se_errors.err_no_148) - 1
                datacheck_se_errors.err_no_148(w_wId) = "0"
            Next

            If IsNumeric(Trim(String.Concat(.D_00))) Then
                For w_wId = 0 To CShort(Trim(String.Concat(.D_00))) - 1

                    With kj_se_private_rec(w_wId)

                        ' Each part counts as 0 when its field is not numeric, so blank fields
                        ' don't stop the comparison.
                        w_Cmn1 = 0     'D08 + D12 + D13
                        w_Cmn2 = 0     'D15
                        w_Cmn3 = 0     'D16

                        If IsNumeric(Trim(String.Concat(.D_08))) Then
                            w_Cmn1 = CDec(Trim(String.Concat(.D_08)))
                        End If
                        If IsNumeric(Trim(String.Concat(.D_12))) Then
                            w_Cmn1 = w_Cmn1 + CDec(Trim(String.Concat(.D_12)))
                        End If
                        If IsNumeric(Trim(String.Concat(.D_13))) Then
                            w_Cmn1 = w_Cmn1 + CDec(Trim(String.Concat(.D_13)))
                        End If

                        If IsNumeric(Trim(String.Concat(.D_15))) Then  '療養費払額（入院）
                            w_Cmn2 = CDec(Trim(String.Concat(.D_15)))
                        End If

                        If IsNumeric(Trim(String.Concat(.D_16))) Then  '支給額
                            w_Cmn3 = CDec(Trim(String.Concat(.D_16)))
                        End If

                        ' D16 must equal (D08 + D12 + D13) - D15, or be 0 when that sum doesn't
                        ' exceed D15. With 300000 + 0 + 0 and D15 150000, D16 must be 150000. With
                        ' 100000 + 20000 + 0 and D15 150000, D16 0 passes. Failures go to slot 356
                        ' plus the index.
                        If (w_Cmn3 = w_Cmn1 - w_Cmn2) Or (w_Cmn3 = 0 And w_Cmn1 <= w_Cmn2) Then
                        Else
                            datacheck_se_errors.err_no_148(w_wId) = "1"
                            kj_errmsg_item_info_se.Item(356 + w_wId, 0).Item_no = Encoding.GetEncoding(932).GetBytes(("D16-" & CStr(w_wId) & vbNullChar).PadRight(8, Chr(0)))
                            kj_errmsg_info_se.Err_Renamed(356 + w_wId).Err_Flg = Encoding.GetEncoding(932).GetBytes("1" & vbNullChar)
                            SE_chkSetaiThird = False
                        End If

                    End With

                Next

            End If

            '----------------------------------------------------------------------------------
            'D17 自己負担額　負の値又は数値以外があったらエラー
            '----------------------------------------------------------------------------------
            For w_wId = 0 To UBound(datacheck_se_errors.err_no_149) - 1
                datacheck_se_errors.err_no_149(w_wId) = "0"
            Next

            If IsNumeric(Trim(String.Concat(.D_00))) Then
                For w_wId = 0 To CShort(Trim(String.Concat(.D_00))) - 1
                    If Trim(String.Concat(kj_se_private_rec(w_wId).D_17)) = "" Then

                    Else
                        ' A blank D17 passes; otherwise it must be numeric and zero or more, or an
                        ' error is raised at slot 369 plus the index.
                        If IsNumeric(Trim(String.Concat(kj_se_private_rec(w_wId).D_17))) AndAlso
                           CDec(Trim(String.Concat(kj_se_private_rec(w_wId).D_17))) >= 0 Then
                        Else
                            datacheck_se_errors.err_no_149(w_wId) = "1"
                            kj_errmsg_item_info_se.Item(369 + w_wId, 0).Item_no = Encoding.GetEncoding(932).GetBytes(("D17-" & CStr(w_wId) & vbNullChar).PadRight(8, Chr(0)))
                            kj_errmsg_info_se.Err_Renamed(369 + w_wId).Err_Flg = Encoding.GetEncoding(932).GetBytes("1" & vbNullChar)
                            SE_chkSetaiThird = False
                        End If
                    End If
                Next
            End If

            '----------------------------------------------------------------------------------
            'D17 所得区分が07の場合必須
            '----------------------------------------------------------------------------------
            datacheck_se_errors.err_no_150 = "0".ToCharArray

            If IsNumeric(Trim(String.Concat(.D_00))) Then
                For w_wId = 0 To CShort(Trim(String.Concat(.D_00))) - 1
                    ' D07 is compared as the raw text "07". Such a member needs a numeric D17
                    ' above zero, with blank or non-numeric counting as 0. err_no_150 is one
                    ' household flag even though the slot is 448 plus the member index.
                    If String.Concat(kj_se_private_rec(w_wId).D_07) = "07" Then
                        w_Cmn1 = 0
                        If IsNumeric(Trim(String.Concat(kj_se_private_rec(w_wId).D_17))) Then
                            w_Cmn1 = CDec(Trim(String.Concat(kj_se_private_rec(w_wId).D_17)))
                        End If
                        If (0 < w_Cmn1) Then
                        Else
                            datacheck_se_errors.err_no_150 = "1".ToCharArray
                            kj_errmsg_item_info_se.Item(448 + w_wId, 0).Item_no = Encoding.GetEncoding(932).GetBytes(("D17-" & CStr(w_wId) & vbNullChar).PadRight(8, Chr(0)))
                            kj_errmsg_info_se.Err_Renamed(448 + w_wId).Err_Flg = Encoding.GetEncoding(932).GetBytes("1" & vbNullChar)
                            SE_chkSetaiThird = False
                        End If
                    End If
                Next
            End If

            '----------------------------------------------------------------------------------
            'D17 金額チェック（10000000未満であること）　警告
            '----------------------------------------------------------------------------------
            For w_wId = 0 To UBound(datacheck_se_errors.err_no_151) - 1
                datacheck_se_errors.err_no_151(w_wId) = "0"
            Next

            If IsNumeric(Trim(String.Concat(.D_00))) Then
                For w_wId = 0 To CShort(Trim(String.Concat(.D_00))) - 1
                    If Trim(String.Concat(kj_se_private_rec(w_wId).D_17)) = "" Then

                    Else
                        ' Warning (flag "2") at slot 383 plus the index when D17 is not below
                        ' 10000000. Because of AndAlso, non-blank text that isn't numeric also
                        ' ends up in the warning branch.
                        If IsNumeric(Trim(String.Concat(kj_se_private_rec(w_wId).D_17))) AndAlso
                           CDec(Trim(String.Concat(kj_se_private_rec(w_wId).D_17))) < 10000000 Then
                        Else
                            datacheck_se_errors.err_no_151(w_wId) = "1"
                            kj_errmsg_item_info_se.Item(383 + w_wId, 0).Item_no = Encoding.GetEncoding(932).GetBytes(("D17-" & CStr(w_wId) & vbNullChar).PadRight(8, Chr(0)))
                            kj_errmsg_info_se.Err_Renamed(383 + w_wId).Err_Flg = Encoding.GetEncoding(932).GetBytes("2" & vbNullChar)
                            SE_chkSetaiThird = False
                        End If
                    End If
                Next
            End If

            '----------------------------------------------------------------------------------
            'D17 自己負担額がある者が５５歳未満の場合＝警告
            '----------------------------------------------------------------------------------
            For w_wId = 0 To UBound(datacheck_se_errors.err_no_152) - 1
                datacheck_se_errors.err_no_152(w_wId) = "0"
            Next

            If IsNumeric(Trim(String.Concat(.D_00))) Then
                For w_wId = 0 To CShort(Trim(String.Concat(.D_00))) - 1
                    ' Only members with a numeric D17 above zero are aged; an age under 55 on the
                    ' processing-month reference date warns at slot 396 plus the index.
                    If IsNumeric(Trim(String.Concat(kj_se_private_rec(w_wId).D_17))) Then
                        If (CDec(Trim(String.Concat(kj_se_private_rec(w_wId).D_17)))) > 0 Then
                            w_dCmn1 = ""
                            w_sCmn = String.Concat(kj_se_private_rec(w_wId).D_05) & "01"        '生年月日を取得
                            w_sKijun = kj_strIniValNengo & VB6.Format(kj_strIniValNendoW, "00") & VB6.Format(Mid(kj_strIniValUsedYear, 5, 2), "00") & "30"
                            If kj_GetAge(w_sCmn, w_sKijun, w_dCmn1) Then
                                If w_dCmn1 = "?" Then
                                Else
                                    If CShort(w_dCmn1) < 55 Then
                                        datacheck_se_errors.err_no_152(w_wId) = "1"
                                        kj_errmsg_item_info_se.Item(396 + w_wId, 0).Item_no = Encoding.GetEncoding(932).GetBytes(("D17-" & CStr(w_wId) & vbNullChar).PadRight(8, Chr(0)))
                                        kj_errmsg_info_se.Err_Renamed(396 + w_wId).Err_Flg = Encoding.GetEncoding(932).GetBytes("2" & vbNullChar)
                                        SE_chkSetaiThird = False
                                    End If
                                End If
                            End If
                        End If
                    End If
                Next
            End If

            '----------------------------------------------------------------------------------
            'B43 世帯票　ヘッダー　一部負担額
            ' 　（B43＋B44）に給付区分の割合を掛けた額とB46を比較する。
            ' 　１割の誤差を超えていたら、エラー。
            '----------------------------------------------------------------------------------
            datacheck_se_errors.err_no_153 = "0".ToCharArray

            ' w_Cmn3 collects B43 + B44, with non-numeric parts counting as 0, and is then scaled
            ' by the rate picked from A08. Codes outside "2" to "8" leave it unscaled but are
            ' skipped by the range test below.
            w_Cmn3 = 0
            w_dCmn = 0

            If IsNumeric(Trim(String.Concat(.B_43))) Then
                w_Cmn3 = CDec(Trim(String.Concat(.B_43)))
            End If

            If IsNumeric(Trim(String.Concat(.B_44))) Then
                w_Cmn3 = w_Cmn3 + CDec(Trim(String.Concat(.B_44)))
            End If


            ' The multipliers are Double literals, so each product goes through Double before
            ' being stored back in the Decimal w_Cmn3.
            Select Case String.Concat(.A_08)
                Case "2"
                    w_Cmn3 = w_Cmn3 * 0.2
                Case "3"
                    w_Cmn3 = w_Cmn3 * 0.3
                Case "4"
                    w_Cmn3 = w_Cmn3 * 0.4
                Case "5", "8"
                    w_Cmn3 = w_Cmn3 * 0.5
                Case "6"
                    w_Cmn3 = w_Cmn3 * 0.6
                Case "7"
                    w_Cmn3 = w_Cmn3 * 0.7
            End Select

            ' A08 is compared as text; one-character codes from "2" to "8" pass, matching the
            ' cases of the Select above.
            If "2" <= String.Concat(.A_08) And String.Concat(.A_08) <= "8" Then      '給付区分コード
                w_dCmn = 0
                ' A non-numeric B46 is treated as 0, and this test lets it through whenever the
                ' expected amount is not negative.
                If IsNumeric(Trim(String.Concat(.B_46))) Or
                   (w_Cmn3 >= 0 And Not IsNumeric(Trim(String.Concat(.B_46)))) Then
                    If IsNumeric(Trim(String.Concat(.B_46))) Then
                        w_dCmn = Trim(String.Concat(.B_46))
                    End If

                    ' Both amounts zero means there is nothing to compare, and the check passes.
                    If w_Cmn3 = 0 And w_dCmn = 0 Then
                    Else
                        ' Example: B43 100000, B44 0 and A08 "3" give 30000. B46 27273 gives a
                        ' range of 24545.7 to 30000.3 and passes, while B46 25000 gives 22500 to
                        ' 27500 and fails. An expected amount above 0 with B46 0 gives an empty
                        ' range and always fails.
                        If w_dCmn * 0.9 < w_Cmn3 And w_Cmn3 < w_dCmn * 1.1 Then '下一桁四捨五入の影響を吸収するため1割の誤差を許容する。
                        Else
                            datacheck_se_errors.err_no_153 = "1".ToCharArray
                            ' No item label is written here. The first flag byte is copied from
                            ' Err_Knd at index kj_strIniUserType, so whether this counts as an
                            ' error or a warning depends on that setting.
                            kj_errmsg_info_se.Err_Renamed(409).Err_Flg(0) = kj_errmsg_info_se.Err_Renamed(409).Err_Knd(kj_strIniUserType)
                            SE_chkSetaiThird = False
                        End If
                    End If
                End If

            End If

            '----------------------------------------------------------------------------------
            'E43 世帯票　ヘッダー　一部負担額
            ' 　（E43＋E44）に給付区分の割合を掛けた額とE46を比較する。
            '----------------------------------------------------------------------------------
            datacheck_se_errors.err_no_154 = "0".ToCharArray

            ' Same computation for E43 + E44 against E46, using the same A08 rates and an
            ' Err_Knd-based flag at slot 410.
            w_Cmn3 = 0
            w_dCmn = 0

            If IsNumeric(Trim(String.Concat(.E_43))) Then
                w_Cmn3 = CDec(Trim(String.Concat(.E_43)))
            End If

            If IsNumeric(Trim(String.Concat(.E_44))) Then
                w_Cmn3 = w_Cmn3 + CDec(Trim(String.Concat(.E_44)))
            End If


            Select Case String.Concat(.A_08)
                Case "2"
                    w_Cmn3 = w_Cmn3 * 0.2
                Case "3"
                    w_Cmn3 = w_Cmn3 * 0.3
                Case "4"
                    w_Cmn3 = w_Cmn3 * 0.4
                Case "5", "8"
                    w_Cmn3 = w_Cmn3 * 0.5
                Case "6"
                    w_Cmn3 = w_Cmn3 * 0.6
                Case "7"
                    w_Cmn3 = w_Cmn3 * 0.7
            End Select

            If "2" <= String.Concat(.A_08) And String.Concat(.A_08) <= "8" Then  '給付区分コード
                w_dCmn = 0
                If IsNumeric(Trim(String.Concat(.E_46))) Or
                   (w_Cmn3 >= 0 And Not IsNumeric(Trim(String.Concat(.E_46)))) Then
                    If IsNumeric(Trim(String.Concat(.E_46))) Then
                        w_dCmn = Trim(String.Concat(.E_46))
                    End If

                    If w_Cmn3 = 0 And w_dCmn = 0 Then
                    Else
                        If w_dCmn * 0.9 < w_Cmn3 And w_Cmn3 < w_dCmn * 1.1 Then '誤差約10%
                        Else
                            datacheck_se_errors.err_no_154 = "1".ToCharArray
                            kj_errmsg_info_se.Err_Renamed(410).Err_Flg(0) = kj_errmsg_info_se.Err_Renamed(410).Err_Knd(kj_strIniUserType)
                            SE_chkSetaiThird = False
                        End If
                    End If
                End If

            End If

            '----------------------------------------------------------------------------------
            'C43 世帯票　ヘッダー　国保　一部負担額
            ' 　（C43＋C44）に給付区分の割合を掛けた額とC46を比較する。
            '----------------------------------------------------------------------------------
            datacheck_se_errors.err_no_155 = "0".ToCharArray

            ' Same computation for C43 + C44 against C46, with its result flag at slot 411.
            w_Cmn3 = 0
            w_dCmn = 0

            If IsNumeric(Trim(String.Concat(.C_43))) Then
                w_Cmn3 = CDec(Trim(String.Concat(.C_43)))
            End If

            If IsNumeric(Trim(String.Concat(.C_44))) Then
                w_Cmn3 = w_Cmn3 + CDec(Trim(String.Concat(.C_44)))
            End If


            Select Case String.Concat(.A_08)
                Case "2"
                    w_Cmn3 = w_Cmn3 * 0.2
                Case "3"
                    w_Cmn3 = w_Cmn3 * 0.3
                Case "4"
                    w_Cmn3 = w_Cmn3 * 0.4
                Case "5", "8"
                    w_Cmn3 = w_Cmn3 * 0.5
                Case "6"
                    w_Cmn3 = w_Cmn3 * 0.6
                Case "7"
                    w_Cmn3 = w_Cmn3 * 0.7
            End Select

            If "2" <= String.Concat(.A_08) And String.Concat(.A_08) <= "8" Then   '給付区分コード
                w_dCmn = 0
                If IsNumeric(Trim(String.Concat(.C_46))) Or
                   (w_Cmn3 >= 0 And Not IsNumeric(Trim(String.Concat(.C_46)))) Then
                    If IsNumeric(Trim(String.Concat(.C_46))) Then
                        w_dCmn = Trim(String.Concat(.C_46))
                    End If

                    If w_Cmn3 = 0 And w_dCmn = 0 Then
                    Else
                        'A　×0.90＜ｂ＜Ａ×1.1
                        If w_dCmn * 0.9 < w_Cmn3 And w_Cmn3 < w_dCmn * 1.1 Then '下一桁四捨五入の影響を吸収するため1割の誤差を許容する。
                        Else
                            datacheck_se_errors.err_no_155 = "1".ToCharArray
                            kj_errmsg_info_se.Err_Renamed(411).Err_Flg(0) = kj_errmsg_info_se.Err_Renamed(411).Err_Knd(kj_strIniUserType)
                            SE_chkSetaiThird = False
                        End If
                    End If
                End If

            End If

            '----------------------------------------------------------------------------------
            'B46 と給付区分コードの関連チェック
            '----------------------------------------------------------------------------------
            datacheck_se_errors.err_no_156 = "0".ToCharArray

            ' B46 and A08 must agree in both directions: a B46 above zero needs A08 "2" to "8",
            ' and A08 "2" to "8" needs a B46 above zero, with non-numeric counting as 0. Both
            ' directions share slot 412 with the label "A08".
            w_Cmn1 = 0

            If IsNumeric(Trim(String.Concat(.B_46))) Then
                w_Cmn1 = CDec(Trim(String.Concat(.B_46)))
            End If

            If 0 < w_Cmn1 Then

                If "2" <= String.Concat(.A_08) And String.Concat(.A_08) <= "8" Then   '給付区分コード
                Else

                    datacheck_se_errors.err_no_156 = "1".ToCharArray
                    kj_errmsg_item_info_se.Item(412, 0).Item_no = Encoding.GetEncoding(932).GetBytes(("A08" & vbNullChar).PadRight(8, Chr(0)))
                    kj_errmsg_info_se.Err_Renamed(412).Err_Flg = Encoding.GetEncoding(932).GetBytes("1" & vbNullChar)
                    SE_chkSetaiThird = False

                End If

            End If

            If "2" <= String.Concat(.A_08) And String.Concat(.A_08) <= "8" Then   '給付区分コード
                If 0 < w_Cmn1 Then
                Else

                    datacheck_se_errors.err_no_156 = "1".ToCharArray
                    kj_errmsg_item_info_se.Item(412, 0).Item_no = Encoding.GetEncoding(932).GetBytes(("A08" & vbNullChar).PadRight(8, Chr(0)))
                    kj_errmsg_info_se.Err_Renamed(412).Err_Flg = Encoding.GetEncoding(932).GetBytes("1" & vbNullChar)
                    SE_chkSetaiThird = False

                End If
            End If

            '----------------------------------------------------------------------------------
            'E46 と給付区分コードの関連チェック
            '----------------------------------------------------------------------------------
            datacheck_se_errors.err_no_157 = "0".ToCharArray

            ' Same two-way rule for E46 against A08, at slot 413.
            w_Cmn1 = 0

            If IsNumeric(Trim(String.Concat(.E_46))) Then
                w_Cmn1 = CDec(Trim(String.Concat(.E_46)))
            End If

            If 0 < w_Cmn1 Then

                If "2" <= String.Concat(.A_08) And String.Concat(.A_08) <= "8" Then   '給付区分コード
                Else

                    datacheck_se_errors.err_no_157 = "1".ToCharArray
                    kj_errmsg_item_info_se.Item(413, 0).Item_no = Encoding.GetEncoding(932).GetBytes(("A08" & vbNullChar).PadRight(8, Chr(0)))
                    kj_errmsg_info_se.Err_Renamed(413).Err_Flg = Encoding.GetEncoding(932).GetBytes("1" & vbNullChar)
                    SE_chkSetaiThird = False

                End If

            End If

            If "2" <= String.Concat(.A_08) And String.Concat(.A_08) <= "8" Then   '給付区分コード
                If 0 < w_Cmn1 Then
                Else

                    datacheck_se_errors.err_no_157 = "1".ToCharArray
                    kj_errmsg_item_info_se.Item(413, 0).Item_no = Encoding.GetEncoding(932).GetBytes(("A08" & vbNullChar).PadRight(8, Chr(0)))
                    kj_errmsg_info_se.Err_Renamed(413).Err_Flg = Encoding.GetEncoding(932).GetBytes("1" & vbNullChar)
                    SE_chkSetaiThird = False

                End If
            End If

            '----------------------------------------------------------------------------------
            'C45、C46 と給付区分コードの関連チェック
            '----------------------------------------------------------------------------------
            datacheck_se_errors.err_no_158 = "0".ToCharArray

            ' Under A08 "2" to "8", C45 and C46 must be both zero or both above zero; C45 0 with
            ' C46 5000 fails. Separately, a C46 above zero needs A08 "2" to "8". Every branch
            ' writes slot 414.
            w_Cmn1 = 0
            w_Cmn2 = 0

            If IsNumeric(Trim(String.Concat(.C_45))) Then
                w_Cmn1 = CDec(Trim(String.Concat(.C_45)))
            End If

            If IsNumeric(Trim(String.Concat(.C_46))) Then
                w_Cmn2 = CDec(Trim(String.Concat(.C_46)))
            End If

            If "2" <= String.Concat(.A_08) And String.Concat(.A_08) <= "8" Then   '給付区分コード
                If w_Cmn1 = 0 And 0 < w_Cmn2 Then

                    datacheck_se_errors.err_no_158 = "1".ToCharArray
                    kj_errmsg_item_info_se.Item(414, 0).Item_no = Encoding.GetEncoding(932).GetBytes(("A08" & vbNullChar).PadRight(8, Chr(0)))
                    kj_errmsg_info_se.Err_Renamed(414).Err_Flg = Encoding.GetEncoding(932).GetBytes("1" & vbNullChar)
                    SE_chkSetaiThird = False

                ElseIf 0 < w_Cmn1 And w_Cmn2 = 0 Then

                    datacheck_se_errors.err_no_158 = "1".ToCharArray
                    kj_errmsg_item_info_se.Item(414, 0).Item_no = Encoding.GetEncoding(932).GetBytes(("A08" & vbNullChar).PadRight(8, Chr(0)))
                    kj_errmsg_info_se.Err_Renamed(414).Err_Flg = Encoding.GetEncoding(932).GetBytes("1" & vbNullChar)
                    SE_chkSetaiThird = False

                End If
            End If

            If 0 < w_Cmn2 Then

                If "2" <= String.Concat(.A_08) And String.Concat(.A_08) <= "8" Then   '給付区分コード
                Else

                    datacheck_se_errors.err_no_158 = "1".ToCharArray
                    kj_errmsg_item_info_se.Item(414, 0).Item_no = Encoding.GetEncoding(932).GetBytes(("A08" & vbNullChar).PadRight(8, Chr(0)))
                    kj_errmsg_info_se.Err_Renamed(414).Err_Flg = Encoding.GetEncoding(932).GetBytes("1" & vbNullChar)
                    SE_chkSetaiThird = False

                End If

            End If

            '----------------------------------------------------------------------------------
            'A09 ＝５の場合の所得区分コードチェック
            '----------------------------------------------------------------------------------
            datacheck_se_errors.err_no_159 = "0".ToCharArray

            If String.Concat(.A_09) = "5" Then


                ' With A09 "5", the first member's trimmed D07 must be one of the listed codes or
                ' blank; anything else is a warning at slot 415.
                Select Case Trim(String.Concat(kj_se_private_rec(0).D_07))

                    Case "04", "05", "07", "08", "09", "10", "11", ""
                    Case Else

                        datacheck_se_errors.err_no_159 = "1".ToCharArray
                        kj_errmsg_item_info_se.Item(415, 0).Item_no = Encoding.GetEncoding(932).GetBytes(("A09" & vbNullChar).PadRight(8, Chr(0)))
                        kj_errmsg_info_se.Err_Renamed(415).Err_Flg = Encoding.GetEncoding(932).GetBytes("2" & vbNullChar)
                        SE_chkSetaiThird = False

                End Select
            End If

            '----------------------------------------------------------------------------------
            'B45 世帯票　ヘッダー　一部負担額と収納済額 20080716
            '----------------------------------------------------------------------------------
            datacheck_se_errors.err_no_160 = "0".ToCharArray

            ' w_Cmn1 becomes B45 - B46 - B47 - B51, skipping non-numeric terms. When it exceeds
            ' kj_strIniValIryoFuka, B48 must be above zero. With B45 50000, B46 30000 and B47 and
            ' B51 blank, the result is 20000, so a setting of 10000 requires a positive B48.
            w_Cmn1 = 0
            w_Cmn2 = 0

            If IsNumeric(Trim(String.Concat(.B_45))) Then
                w_Cmn1 = CDec(Trim(String.Concat(.B_45)))
            End If

            If IsNumeric(Trim(String.Concat(.B_46))) Then
                w_Cmn1 = w_Cmn1 - CDec(Trim(String.Concat(.B_46)))
            End If

            If IsNumeric(Trim(String.Concat(.B_47))) Then
                w_Cmn1 = w_Cmn1 - CDec(Trim(String.Concat(.B_47)))
            End If

            If IsNumeric(Trim(String.Concat(.B_51))) Then
                w_Cmn1 = w_Cmn1 - CDec(Trim(String.Concat(.B_51)))
            End If

            If IsNumeric(Trim(String.Concat(.B_48))) Then
                w_Cmn2 = CDec(Trim(String.Concat(.B_48)))
            End If

            ' CDec on the setting throws for non-numeric text, which lands in the error handler.
            ' The flag comes from Err_Knd at slot 416, as in the B43 check.
            If w_Cmn1 > CDec(kj_strIniValIryoFuka) Then
                If 0 < w_Cmn2 Then

                Else

                    datacheck_se_errors.err_no_160 = "1".ToCharArray
                    kj_errmsg_info_se.Err_Renamed(416).Err_Flg(0) = kj_errmsg_info_se.Err_Renamed(416).Err_Knd(kj_strIniUserType)
                    SE_chkSetaiThird = False

                End If
            End If

            '----------------------------------------------------------------------------------
            'E45 世帯票　ヘッダー　一部負担額と収納済額 20080716
            '----------------------------------------------------------------------------------
            datacheck_se_errors.err_no_161 = "0".ToCharArray

            ' Same rule for E: E45 - E46 - E47 - E50 is compared with kj_strIniValKokiFuka, E48
            ' must then be above zero, and the flag goes to slot 417.
            w_Cmn1 = 0
            w_Cmn2 = 0

            If IsNumeric(Trim(String.Concat(.E_45))) Then
                w_Cmn1 = CDec(Trim(String.Concat(.E_45)))
            End If

            If IsNumeric(Trim(String.Concat(.E_46))) Then
                w_Cmn1 = w_Cmn1 - CDec(Trim(String.Concat(.E_46)))
            End If

            If IsNumeric(Trim(String.Concat(.E_47))) Then
                w_Cmn1 = w_Cmn1 - CDec(Trim(String.Concat(.E_47)))
            End If

            If IsNumeric(Trim(String.Concat(.E_50))) Then
                w_Cmn1 = w_Cmn1 - CDec(Trim(String.Concat(.E_50)))
            End If

            If IsNumeric(Trim(String.Concat(.E_48))) Then
                w_Cmn2 = CDec(Trim(String.Concat(.E_48)))
            End If

            If w_Cmn1 > CDec(kj_strIniValKokiFuka) Then
                If w_Cmn2 > 0 Then

                Else

                    datacheck_se_errors.err_no_161 = "1".ToCharArray
                    kj_errmsg_info_se.Err_Renamed(417).Err_Flg(0) = kj_errmsg_info_se.Err_Renamed(417).Err_Knd(kj_strIniUserType)
                    SE_chkSetaiThird = False

                End If
            End If

            '----------------------------------------------------------------------------------
            'C45 世帯票　ヘッダー　国保　一部負担額と収納済額 20080716
            '----------------------------------------------------------------------------------
            datacheck_se_errors.err_no_162 = "0".ToCharArray

            ' The C version subtracts only C46 and C47 and compares with kj_strIniValKaigoFuka. It
            ' writes a fixed error flag with the label "C45" at slot 418 instead of the Err_Knd
            ' lookup.
            w_Cmn1 = 0
            w_Cmn2 = 0

            If IsNumeric(Trim(String.Concat(.C_45))) Then
                w_Cmn1 = CDec(Trim(String.Concat(.C_45)))
            End If

            If IsNumeric(Trim(String.Concat(.C_46))) Then
                w_Cmn1 = w_Cmn1 - CDec(Trim(String.Concat(.C_46)))
            End If

            If IsNumeric(Trim(String.Concat(.C_47))) Then
                w_Cmn1 = w_Cmn1 - CDec(Trim(String.Concat(.C_47)))
            End If

            If IsNumeric(Trim(String.Concat(.C_48))) Then
                w_Cmn2 = CDec(Trim(String.Concat(.C_48)))
            End If

            If w_Cmn1 > CDec(kj_strIniValKaigoFuka) Then
                If w_Cmn2 > 0 Then

                Else

                    datacheck_se_errors.err_no_162 = "1".ToCharArray
                    kj_errmsg_item_info_se.Item(418, 0).Item_no = Encoding.GetEncoding(932).GetBytes(("C45" & vbNullChar).PadRight(8, Chr(0)))
                    kj_errmsg_info_se.Err_Renamed(418).Err_Flg = Encoding.GetEncoding(932).GetBytes("1" & vbNullChar)
                    SE_chkSetaiThird = False

                End If
            End If

            '----------------------------------------------------------------------------------
            '医療分　一部負担額と、一部負担額収納済額の関連チェック
            '----------------------------------------------------------------------------------
            datacheck_se_errors.err_no_163 = "0".ToCharArray

            ' Runs only when both B48 and B49 are numeric. With B48 above zero, B49 must not
            ' exceed kj_strIniValIryoFuka; otherwise the error goes to slot 419.
            If IsNumeric(Trim(String.Concat(.B_48))) And IsNumeric(Trim(String.Concat(.B_49))) Then
                If 0 < CDec(Trim(String.Concat(.B_48))) Then
                    If CDec(Trim(String.Concat(.B_49))) <= CDec(kj_strIniValIryoFuka) Then

                    Else

                        datacheck_se_errors.err_no_163 = "1".ToCharArray
                        kj_errmsg_item_info_se.Item(419, 0).Item_no = Encoding.GetEncoding(932).GetBytes(("B48" & vbNullChar).PadRight(8, Chr(0)))
                        kj_errmsg_info_se.Err_Renamed(419).Err_Flg = Encoding.GetEncoding(932).GetBytes("1" & vbNullChar)
                        SE_chkSetaiThird = False

                    End If
                End If
            End If

            '----------------------------------------------------------------------------------
            'E48 一部負担額と、一部負担額収納済額の関連チェック
            '----------------------------------------------------------------------------------
            datacheck_se_errors.err_no_164 = "0".ToCharArray

            ' Same rule for E48 and E49 against kj_strIniValKokiFuka, with the error at slot 420.
            If IsNumeric(Trim(String.Concat(.E_48))) And IsNumeric(Trim(String.Concat(.E_49))) Then
                If 0 < CDec(Trim(String.Concat(.E_48))) Then
                    If CDec(Trim(String.Concat(.E_49))) <= CDec(kj_strIniValKokiFuka) Then

                    Else

                        datacheck_se_errors.err_no_164 = "1".ToCharArray
                        kj_errmsg_item_info_se.Item(420, 0).Item_no = Encoding.GetEncoding(932).GetBytes(("E48" & vbNullChar).PadRight(8, Chr(0)))
                        kj_errmsg_info_se.Err_Renamed(420).Err_Flg = Encoding.GetEncoding(932).GetBytes("1" & vbNullChar)
                        SE_chkSetaiThird = False

                    End If
                End If
            End If

            '----------------------------------------------------------------------------------
            '国保　一部負担額と、一部負担額収納済額の関連チェック
            '----------------------------------------------------------------------------------
            datacheck_se_errors.err_no_165 = "0".ToCharArray

            ' Same rule for C48 and C49 against kj_strIniValKaigoFuka, with the error at slot 421.
            If IsNumeric(Trim(String.Concat(.C_48))) And IsNumeric(Trim(String.Concat(.C_49))) Then
                If 0 < CDec(Trim(String.Concat(.C_48))) Then
                    If CDec(Trim(String.Concat(.C_49))) <= CDec(kj_strIniValKaigoFuka) Then

                    Else

                        datacheck_se_errors.err_no_165 = "1".ToCharArray
                        kj_errmsg_item_info_se.Item(421, 0).Item_no = Encoding.GetEncoding(932).GetBytes(("C48" & vbNullChar).PadRight(8, Chr(0)))
                        kj_errmsg_info_se.Err_Renamed(421).Err_Flg = Encoding.GetEncoding(932).GetBytes("1" & vbNullChar)
                        SE_chkSetaiThird = False

                    End If
                End If
            End If

            '----------------------------------------------------------------------------------
            'A06 生活保護（一部負担金等の免除の適用）と先頭者の区分4は対で存在すること
            '----------------------------------------------------------------------------------
            datacheck_se_errors.err_no_166 = "0".ToCharArray

            ' A06 "1" and a first-member D02 of "4" must occur together. The two blocks test each
            ' direction and share slot 422, so a mismatch either way gives the same "A06" error.
            If String.Concat(.A_06) = "1" Then
                If String.Concat(kj_se_private_rec(0).D_02) = "4" Then
                Else
                    datacheck_se_errors.err_no_166 = "1".ToCharArray
                    kj_errmsg_item_info_se.Item(422, 0).Item_no = Encoding.GetEncoding(932).GetBytes(("A06" & vbNullChar).PadRight(8, Chr(0)))
                    kj_errmsg_info_se.Err_Renamed(422).Err_Flg = Encoding.GetEncoding(932).GetBytes("1" & vbNullChar)
                    SE_chkSetaiThird = False
                End If
            End If

            If String.Concat(kj_se_private_rec(0).D_02) = "4" Then
                If String.Concat(.A_06) = "1" Then
                Else
                    datacheck_se_errors.err_no_166 = "1".ToCharArray
                    kj_errmsg_item_info_se.Item(422, 0).Item_no = Encoding.GetEncoding(932).GetBytes(("A06" & vbNullChar).PadRight(8, Chr(0)))
                    kj_errmsg_info_se.Err_Renamed(422).Err_Flg = Encoding.GetEncoding(932).GetBytes("1" & vbNullChar)
                    SE_chkSetaiThird = False
                End If
            End If

            '----------------------------------------------------------------------------------
            'C45 40歳以上65歳未満の区分1～3の者がいる場合、C45が０より大きいこと
            '----------------------------------------------------------------------------------

            datacheck_se_errors.err_no_172 = "0".ToCharArray

            If IsNumeric(Trim(String.Concat(.D_00))) Then
                ' Walks all members looking for the first D02 1 to 3 member who is 40 to 64 on the
                ' processing-month reference date and whose age recomputed on day 01 of month 10
                ' of the fiscal year is not 65. For that member C45 must be non-blank and above
                ' zero. Exit For stops after that member whether or not C45 passed.
                For w_wId = 0 To (CShort(Trim(String.Concat(.D_00)))) - 1
                    w_dCmn1 = ""
                    w_sCmn = String.Concat(kj_se_private_rec(w_wId).D_05) & "01" '生年月日を取得
                    w_sKijun = kj_strIniValNengo & VB6.Format(kj_strIniValNendoW, "00") & VB6.Format(Mid(kj_strIniValUsedYear, 5, 2), "00") & "30"
                    If kj_GetAge(w_sCmn, w_sKijun, w_dCmn1) Then
                        If w_dCmn1 = "?" Then
                        Else
                            If 40 <= CShort(w_dCmn1) And CShort(w_dCmn1) < 65 Then
                                '生年月日
                                w_sCmn = String.Concat(kj_se_private_rec(w_wId).D_05) & "01"
                                ' Second reference date: the fiscal year with month 10 and day 01,
                                ' so fiscal year 5 gives the era prefix followed by "051001". A
                                ' member who is 65 on that date is excluded.
                                w_sKijun = kj_strIniValNengo & VB6.Format(kj_strIniValNendoW, "00") & "1001"
                                If kj_GetAge(w_sCmn, w_sKijun, w_dCmn1) Then
                                    If w_dCmn1 = "?" Then
                                    Else
                                        If CShort(w_dCmn1) <> 65 Then
                                            If String.Concat(kj_se_private_rec(w_wId).D_02) = "1" Or String.Concat(kj_se_private_rec(w_wId).D_02) = "2" Or String.Concat(kj_se_private_rec(w_wId).D_02) = "3" Then

                                                ' A blank C45 and a numeric C45 of zero or less
                                                ' raise the same flag, which takes its byte from
                                                ' Err_Knd at slot 428 as in the B43 check.
                                                If Trim(String.Concat(.C_45)) = "" Then
                                                    datacheck_se_errors.err_no_172 = "1".ToCharArray
                                                    kj_errmsg_info_se.Err_Renamed(428).Err_Flg(0) = kj_errmsg_info_se.Err_Renamed(428).Err_Knd(kj_strIniUserType)
                                                    SE_chkSetaiThird = False
                                                End If

                                                If IsNumeric(Trim(String.Concat(.C_45))) Then
                                                    If CDec(Trim(String.Concat(.C_45))) > 0 Then

                                                    Else
                                                        datacheck_se_errors.err_no_172 = "1".ToCharArray
                                                        kj_errmsg_info_se.Err_Renamed(428).Err_Flg(0) = kj_errmsg_info_se.Err_Renamed(428).Err_Knd(kj_strIniUserType)
                                                        SE_chkSetaiThird = False
                                                    End If
                                                End If

                                                Exit For
                                            End If
                                        End If

                                    End If
                                End If

                            End If

                        End If
                    End If

                Next
            End If

            '----------------------------------------------------------------------------------
            'C45 が０より大きい場合、40歳以上65歳未満の区分1～3の者がいること
            '----------------------------------------------------------------------------------
            If Trim(String.Concat(.C_45)) = "" Then
                ' C45 counts as 0 when blank and is parsed when numeric.
                w_Cmn1 = 0
            ElseIf IsNumeric(Trim(String.Concat(.C_45))) Then
                w_Cmn1 = CDec(Trim(String.Concat(.C_45)))
            End If
            If IsNumeric(Trim(String.Concat(.D_00))) Then
                w_Cmn2 = 0
                ' Reverse rule: with C45 above zero, the same member search must find at least one
                ' qualifying member, which sets w_Cmn2 to 1. Otherwise flag err_no_172 and slot
                ' 428 are raised.
                If w_Cmn1 > 0 Then
                    For w_wId = 0 To (CShort(Trim(String.Concat(.D_00)))) - 1
                        w_dCmn1 = ""
                        w_sCmn = String.Concat(kj_se_private_rec(w_wId).D_05) & "01"
                        w_sKijun = kj_strIniValNengo & VB6.Format(kj_strIniValNendoW, "00") & VB6.Format(Mid(kj_strIniValUsedYear, 5, 2), "00") & "30"
                        If kj_GetAge(w_sCmn, w_sKijun, w_dCmn1) Then
                            If w_dCmn1 = "?" Then
                            Else
                                If 40 <= CShort(w_dCmn1) And CShort(w_dCmn1) < 65 Then
                                    w_sCmn = String.Concat(kj_se_private_rec(w_wId).D_05) & "01"
                                    w_sKijun = kj_strIniValNengo & VB6.Format(kj_strIniValNendoW, "00") & "1001"
                                    If kj_GetAge(w_sCmn, w_sKijun, w_dCmn1) Then
                                        If w_dCmn1 = "?" Then
                                        Else
                                            If CShort(w_dCmn1) <> 65 Then
                                                If String.Concat(kj_se_private_rec(w_wId).D_02) = "1" Or String.Concat(kj_se_private_rec(w_wId).D_02) = "2" Or String.Concat(kj_se_private_rec(w_wId).D_02) = "3" Then
                                                    w_Cmn2 = 1
                                                    Exit For
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    Next
                    If w_Cmn2 = 0 Then
                        datacheck_se_errors.err_no_172 = "1".ToCharArray
                        kj_errmsg_info_se.Err_Renamed(428).Err_Flg(0) = kj_errmsg_info_se.Err_Renamed(428).Err_Knd(kj_strIniUserType)
                        SE_chkSetaiThird = False
                    End If
                End If
            End If

            '----------------------------------------------------------------------------------
            '世帯合計の集計
            '  D08＋D12＋D13 の合計、D18＝1の者の数、65歳以上でD17がある者の数
            '----------------------------------------------------------------------------------
            w_dCmn = 0
            ' Household totals. w_Cmn1 sums D08 + D12 + D13 over all members, w_dShuiin counts D18
            ' "1", and w_dCmn counts members aged 65 or more with D17 above zero. The A08 ceiling
            ' checks below read these values, so nothing in between may overwrite them.
            w_Cmn1 = 0
            w_dShuiin = 0
            If IsNumeric(Trim(String.Concat(.D_00))) Then
                For w_wId = 0 To (CShort(Trim(String.Concat(.D_00)))) - 1
                    w_dCmn1 = ""
                    With kj_se_private_rec(w_wId)
                        If IsNumeric(Trim(String.Concat(.D_08))) Then
                            w_Cmn1 = w_Cmn1 + CDec(Trim(String.Concat(.D_08)))
                        End If
                        If IsNumeric(Trim(String.Concat(.D_12))) Then
                            w_Cmn1 = w_Cmn1 + CDec(Trim(String.Concat(.D_12)))
                        End If
                        If IsNumeric(Trim(String.Concat(.D_13))) Then
                            w_Cmn1 = w_Cmn1 + CDec(Trim(String.Concat(.D_13)))
                        End If
                        If String.Concat(.D_18) = "1" Then
                            w_dShuiin = w_dShuiin + 1
                        End If
                        w_sCmn = String.Concat(.D_05) & "01"
                        w_sKijun = kj_strIniValNengo & VB6.Format(kj_strIniValNendoW, "00") & VB6.Format(Mid(kj_strIniValUsedYear, 5, 2), "00") & "30"
                        If kj_GetAge(w_sCmn, w_sKijun, w_dCmn1) Then
                            If w_dCmn1 = "?" Then
                            Else
                                ' Uses the processing-month reference date built just above; an
                                ' unknown age leaves the member out of the 65-plus count.
                                If CShort(w_dCmn1) >= 65 Then
                                    If IsNumeric(Trim(String.Concat(.D_17))) Then
                                        If CDec(Trim(String.Concat(.D_17))) > 0 Then
                                            w_dCmn = w_dCmn + 1
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End With
                Next
            End If

            ' Turns the D18 count into an allowance of 100000 for each such member beyond the
            ' first. A count of 3 gives 200000 and 1 gives 0, while 0 gives -100000, which is
            ' clamped to 0 below.
            w_dShuiin = (w_dShuiin - 1) * 100000
            If w_dShuiin < 0 Then
                w_dShuiin = 0
            End If

            '----------------------------------------------------------------------------------
            'A08 ＝２の場合の上限額チェック　警告
            '----------------------------------------------------------------------------------
            datacheck_se_errors.err_no_176 = "0".ToCharArray

            ' Ceiling for A08 "2": the total minus 150000 for each counted 65-plus member must not
            ' exceed 430000 + kj_strIniValKeigen2Wari × w_Cmn2 + the D18 allowance.
            If String.Concat(.A_08) = "2" Then
                w_Cmn2 = 0
                If String.Concat(.A_06) = "1" Then
                    ' w_Cmn2 is the member count minus one when A06 is "1", the full count when
                    ' A06 is "2", and 0 otherwise. D_00 is converted here without an IsNumeric
                    ' guard, so a non-numeric count reaches the error handler.
                    w_Cmn2 = CShort(Trim(String.Concat(.D_00))) - 1
                ElseIf String.Concat(.A_06) = "2" Then
                    w_Cmn2 = CShort(Trim(String.Concat(.D_00)))
                End If
                ' Example: a total of 800000 with one counted 65-plus member gives 650000.
                ' kj_strIniValKeigen2Wari 50000 with A06 "2" and 3 members adds 150000, and there
                ' is no D18 allowance, so the limit is 580000 and the warning at slot 432 is
                ' raised.
                If CDbl(w_Cmn1 - 150000 * w_dCmn) <= 430000 + CDbl(kj_strIniValKeigen2Wari) * CDbl(w_Cmn2) + CDbl(w_dShuiin) Then
                Else
                    datacheck_se_errors.err_no_176 = "1".ToCharArray
                    kj_errmsg_item_info_se.Item(432, 0).Item_no = Encoding.GetEncoding(932).GetBytes(("A08" & vbNullChar).PadRight(8, Chr(0)))
                    kj_errmsg_info_se.Err_Renamed(432).Err_Flg = Encoding.GetEncoding(932).GetBytes("2" & vbNullChar)
                    SE_chkSetaiThird = False
                End If
            End If

            '----------------------------------------------------------------------------------
            'A08 ＝３～５の場合の上限額チェック　警告
            '----------------------------------------------------------------------------------
            datacheck_se_errors.err_no_177 = "0".ToCharArray

            If String.Concat(.A_08) = "3" Or String.Concat(.A_08) = "4" Or String.Concat(.A_08) = "5" Then
                w_Cmn2 = 0
                If String.Concat(.A_06) = "1" Then
                    w_Cmn2 = CShort(Trim(String.Concat(.D_00))) - 1
                ElseIf String.Concat(.A_06) = "2" Then
                    w_Cmn2 = CShort(Trim(String.Concat(.D_00)))
                End If
                ' Same ceiling with kj_strIniValKeigen5Wari for A08 "3" to "5", but it also
                ' requires w_Cmn2 above zero. When w_Cmn2 is 0 the condition is false and the
                ' warning at slot 433 is set whatever the amounts are.
                If w_Cmn2 > 0 And CDbl(w_Cmn1 - 150000 * w_dCmn) <= 430000 + CDbl(kj_strIniValKeigen5Wari) * CDbl(w_Cmn2) + CDbl(w_dShuiin) Then
                Else
                    datacheck_se_errors.err_no_177 = "1".ToCharArray
                    kj_errmsg_item_info_se.Item(433, 0).Item_no = Encoding.GetEncoding(932).GetBytes(("A08" & vbNullChar).PadRight(8, Chr(0)))
                    kj_errmsg_info_se.Err_Renamed(433).Err_Flg = Encoding.GetEncoding(932).GetBytes("2" & vbNullChar)
                    SE_chkSetaiThird = False
                End If
            End If

            '----------------------------------------------------------------------------------
            'A08 ＝６～８の場合の上限額チェック　警告
            '----------------------------------------------------------------------------------
            datacheck_se_errors.err_no_178 = "0".ToCharArray

            If String.Concat(.A_08) = "6" Or String.Concat(.A_08) = "7" Or String.Concat(.A_08) = "8" Then
                ' A08 "6" to "8" has no per-member term: the limit is 430000 plus the D18
                ' allowance, and a breach warns at slot 434.
                If w_Cmn1 - 150000 * w_dCmn <= 430000 + w_dShuiin Then
                Else
                    datacheck_se_errors.err_no_178 = "1".ToCharArray
                    kj_errmsg_item_info_se.Item(434, 0).Item_no = Encoding.GetEncoding(932).GetBytes(("A08" & vbNullChar).PadRight(8, Chr(0)))
                    kj_errmsg_info_se.Err_Renamed(434).Err_Flg = Encoding.GetEncoding(932).GetBytes("2" & vbNullChar)
                    SE_chkSetaiThird = False
                End If
            End If

            '----------------------------------------------------------------------------------
            'B41 先頭者が区分4以外の場合、B41がD16合計の半額以下であること　警告
            '----------------------------------------------------------------------------------
            datacheck_se_errors.err_no_180 = "0".ToCharArray

            ' First member not 区分4: D16 is summed over all members. When the sum isn't 0, B41 must
            ' be at most half of it, so a D16 total of 200000 allows B41 up to 100000. A zero sum
            ' skips the test.
            If String.Concat(kj_se_private_rec(0).D_02) <> "4" Then
                w_Cmn1 = 0
                w_Cmn2 = 0
                If IsNumeric(Trim(String.Concat(.D_00))) Then
                    For w_wId = 0 To (CShort(Trim(String.Concat(.D_00)))) - 1
                        If IsNumeric(Trim(String.Concat(kj_se_private_rec(w_wId).D_16))) Then
                            w_Cmn1 = w_Cmn1 + CDec(Trim(String.Concat(kj_se_private_rec(w_wId).D_16)))
                        End If
                    Next
                End If
                If IsNumeric(Trim(String.Concat(.B_41))) Then
                    w_Cmn2 = CDec(Trim(String.Concat(.B_41)))
                End If
                If w_Cmn1 <> 0 Then
                    If CDbl(w_Cmn2) <= CDbl(w_Cmn1) * 0.5 Then
                    Else
                        datacheck_se_errors.err_no_180 = "1".ToCharArray
                        kj_errmsg_item_info_se.Item(436, 0).Item_no = Encoding.GetEncoding(932).GetBytes(("B41" & vbNullChar).PadRight(8, Chr(0)))
                        kj_errmsg_info_se.Err_Renamed(436).Err_Flg = Encoding.GetEncoding(932).GetBytes("2" & vbNullChar)
                        SE_chkSetaiThird = False
                    End If
                End If
            End If

            '----------------------------------------------------------------------------------
            'B41 先頭者が区分4の場合、B41がD16合計の半額以下であること　警告
            '----------------------------------------------------------------------------------
            datacheck_se_errors.err_no_181 = "0".ToCharArray

            ' First member 区分4: w_Cmn2 holds the first member's own D16 and w_Cmn1 the total
            ' including it. The test runs only when the others' share (w_Cmn1 - w_Cmn2) isn't 0,
            ' and B41 is then compared with half of the full total. With 50000 for the first
            ' member and 150000 for the others, B41 up to 100000 passes.
            If String.Concat(kj_se_private_rec(0).D_02) = "4" Then
                w_Cmn1 = 0
                w_Cmn2 = 0
                If IsNumeric(Trim(String.Concat(.D_00))) Then
                    If IsNumeric(Trim(String.Concat(kj_se_private_rec(0).D_16))) Then
                        w_Cmn2 = CDec(Trim(String.Concat(kj_se_private_rec(0).D_16)))
                    End If
                    For w_wId = 0 To (CShort(Trim(String.Concat(.D_00)))) - 1
                        If IsNumeric(Trim(String.Concat(kj_se_private_rec(w_wId).D_16))) Then
                            w_Cmn1 = w_Cmn1 + CDec(Trim(String.Concat(kj_se_private_rec(w_wId).D_16)))
                        End If
                    Next
                End If
                If IsNumeric(Trim(String.Concat(.B_41))) Then
                    If w_Cmn1 - w_Cmn2 <> 0 Then
                        If CDbl(CDec(Trim(String.Concat(.B_41)))) <= CDbl(w_Cmn1) * 0.5 Then
                        Else
                            datacheck_se_errors.err_no_181 = "1".ToCharArray
                            kj_errmsg_item_info_se.Item(437, 0).Item_no = Encoding.GetEncoding(932).GetBytes(("B41" & vbNullChar).PadRight(8, Chr(0)))
                            kj_errmsg_info_se.Err_Renamed(437).Err_Flg = Encoding.GetEncoding(932).GetBytes("2" & vbNullChar)
                            SE_chkSetaiThird = False
                        End If
                    End If
                End If
            End If

            '----------------------------------------------------------------------------------
            'D00 先頭者が区分4の場合、世帯員数が２以上であること
            '----------------------------------------------------------------------------------
            datacheck_se_errors.err_no_185 = "0".ToCharArray

            If IsNumeric(Trim(String.Concat(.D_00))) Then
                If String.Concat(kj_se_private_rec(0).D_02) = "4" Then
                    ' A first member of 区分4 needs at least one other member, meaning a D_00 of 2
                    ' or more; the error is labelled "A06" at slot 441.
                    If CShort(Trim(String.Concat(.D_00))) >= 2 Then
                    Else
                        datacheck_se_errors.err_no_185 = "1".ToCharArray
                        kj_errmsg_item_info_se.Item(441, 0).Item_no = Encoding.GetEncoding(932).GetBytes(("A06" & vbNullChar).PadRight(8, Chr(0)))
                        kj_errmsg_info_se.Err_Renamed(441).Err_Flg = Encoding.GetEncoding(932).GetBytes("1" & vbNullChar)
                        SE_chkSetaiThird = False
                    End If

                End If
            End If

            '----------------------------------------------------------------------------------
            'B42 一旦負担額がある場合、B50 療養費払い額が０より大きいこと　警告
            '----------------------------------------------------------------------------------
            datacheck_se_errors.err_no_188 = "0".ToCharArray

            w_Cmn1 = 0
            w_Cmn2 = 0

            If IsNumeric(Trim(String.Concat(.B_42))) Then       '一旦負担額
                w_Cmn1 = CDec(Trim(String.Concat(.B_42)))
            End If

            If IsNumeric(Trim(String.Concat(.B_50))) Then       '療養費払い額
                w_Cmn2 = CDec(Trim(String.Concat(.B_50)))
            End If

            ' A B42 above zero requires a B50 above zero, with non-numeric counting as 0;
            ' otherwise a warning goes to slot 444.
            If 0 < w_Cmn1 Then
                If 0 < w_Cmn2 Then
                Else
                    datacheck_se_errors.err_no_188 = "1".ToCharArray
                    kj_errmsg_item_info_se.Item(444, 0).Item_no = Encoding.GetEncoding(932).GetBytes(("B42" & vbNullChar).PadRight(8, Chr(0)))
                    kj_errmsg_info_se.Err_Renamed(444).Err_Flg = Encoding.GetEncoding(932).GetBytes("2" & vbNullChar)
                    SE_chkSetaiThird = False
                End If
            End If

            '----------------------------------------------------------------------------------
            'D05 先頭者の年齢チェック
            ' 区分1～3は７５歳未満、区分4は１１０歳以下であること（基準日は前月末）
            '----------------------------------------------------------------------------------
            datacheck_se_errors.err_no_191 = "0".ToCharArray

            w_dCmn1 = ""
            With kj_se_private_rec(0)
                ' Only when the first member is 続柄 "0"; the age is taken on the previous-month
                ' reference date from kj_GetZengetsuKijun.
                If String.Concat(.D_03) = "0" Then
                    w_sCmn = String.Concat(.D_05) & "01"
                    w_sKijun = kj_GetZengetsuKijun()
                    If kj_GetAge(w_sCmn, w_sKijun, w_dCmn1) Then
                        ' The ElseIf chain lets an unknown age pass, needs an age under 75 for D02
                        ' "1" to "3", and needs 110 or less for D02 "4". Every other combination,
                        ' including any other D02 code, raises the error at slot 447 labelled
                        ' "D03-0". D02 "2" at 75 fails; D02 "4" at 90 passes.
                        If w_dCmn1 = "?" Then
                        ElseIf "1" <= String.Concat(.D_02) And String.Concat(.D_02) <= "3" And CShort(w_dCmn1) < 75 Then
                        ElseIf "4" = String.Concat(.D_02) And CShort(w_dCmn1) <= 110 Then
                        Else
                            datacheck_se_errors.err_no_191 = "1".ToCharArray
                            kj_errmsg_item_info_se.Item(447, 0).Item_no = Encoding.GetEncoding(932).GetBytes(("D03-0" & vbNullChar).PadRight(8, Chr(0)))
                            kj_errmsg_info_se.Err_Renamed(447).Err_Flg = Encoding.GetEncoding(932).GetBytes("1" & vbNullChar)
                            SE_chkSetaiThird = False
                        End If
                    End If
                End If
            End With

            '----------------------------------------------------------------------------------
            'D05 ２人目以降の年齢チェック
            ' ０歳以上７５歳未満でない場合＝警告（基準日は前月末）
            '----------------------------------------------------------------------------------
            For w_wId = 0 To UBound(datacheck_se_errors.err_no_192) - 1
                datacheck_se_errors.err_no_192(w_wId) = "0"
            Next

            If IsNumeric(Trim(String.Concat(.D_00))) Then
                For w_wId = 1 To (CShort(Trim(String.Concat(.D_00)))) - 1
                    w_dCmn1 = ""
                    w_sCmn = String.Concat(kj_se_private_rec(w_wId).D_05) & "01"
                    w_sKijun = kj_GetZengetsuKijun()
                    If kj_GetAge(w_sCmn, w_sKijun, w_dCmn1) Then
                        If w_dCmn1 = "?" Then
                        Else
                            ' Members after the first warn when the age on the previous-month
                            ' reference date falls outside 0 to 74. Flags are shifted into
                            ' err_no_192(index - 1), and slots are 486 plus the index.
                            If 0 <= CShort(w_dCmn1) And CShort(w_dCmn1) < 75 Then
                            Else
                                datacheck_se_errors.err_no_192(w_wId - 1) = "1"
                                kj_errmsg_item_info_se.Item(486 + w_wId, 0).Item_no = Encoding.GetEncoding(932).GetBytes(("D05-" & CStr(w_wId) & vbNullChar).PadRight(8, Chr(0)))
                                kj_errmsg_info_se.Err_Renamed(486 + w_wId).Err_Flg = Encoding.GetEncoding(932).GetBytes("2" & vbNullChar)
                                SE_chkSetaiThird = False
                            End If
                        End If
                    End If
                Next
            End If

            '----------------------------------------------------------------------------------
            'D06 コードチェック
            '----------------------------------------------------------------------------------
            For w_wId = 0 To UBound(datacheck_se_errors.err_no_193)
                datacheck_se_errors.err_no_193(w_wId) = "0"
            Next

            If IsNumeric(Trim(String.Concat(.D_00))) Then
                For w_wId = 0 To (CShort(Trim(String.Concat(.D_00)))) - 1
                    ' Every member's D06 must pass kj_ChkSyotokuUmu; failures are errors at slot
                    ' 461 plus the index.
                    If kj_ChkSyotokuUmu(kj_se_private_rec(w_wId).D_06) Then
                    Else
                        datacheck_se_errors.err_no_193(w_wId) = "1"
                        kj_errmsg_item_info_se.Item(461 + w_wId, 0).Item_no = Encoding.GetEncoding(932).GetBytes(("D06-" & CStr(w_wId) & vbNullChar).PadRight(8, Chr(0)))
                        kj_errmsg_info_se.Err_Renamed(461 + w_wId).Err_Flg = Encoding.GetEncoding(932).GetBytes("1" & vbNullChar)
                        SE_chkSetaiThird = False
                    End If
                Next
            End If

            '----------------------------------------------------------------------------------
            'D08 D06が4の場合、D08が０より大きいこと　警告
            '----------------------------------------------------------------------------------
            For w_wId = 0 To UBound(datacheck_se_errors.err_no_194)
                datacheck_se_errors.err_no_194(w_wId) = "0"
            Next

            If IsNumeric(Trim(String.Concat(.D_00))) Then
                For w_wId = 0 To (CShort(Trim(String.Concat(.D_00)))) - 1
                    ' D06 "4" needs a D08 above zero, with non-numeric counting as 0; otherwise a
                    ' warning goes to slot 474 plus the index.
                    If String.Concat(kj_se_private_rec(w_wId).D_06) = "4" Then
                        w_Cmn1 = 0
                        If IsNumeric(Trim(String.Concat(kj_se_private_rec(w_wId).D_08))) Then
                            w_Cmn1 = CDec(Trim(String.Concat(kj_se_private_rec(w_wId).D_08)))
                        End If
                        If w_Cmn1 > 0 Then

                        Else
                            datacheck_se_errors.err_no_194(w_wId) = "1"
                            kj_errmsg_item_info_se.Item(474 + w_wId, 0).Item_no = Encoding.GetEncoding(932).GetBytes(("D08-" & CStr(w_wId) & vbNullChar).PadRight(8, Chr(0)))
                            kj_errmsg_info_se.Err_Renamed(474 + w_wId).Err_Flg = Encoding.GetEncoding(932).GetBytes("2" & vbNullChar)
                            SE_chkSetaiThird = False

                        End If

                    End If

                Next

            End If

            '----------------------------------------------------------------------------------
            'D02 被保険者区分コードが正しい者はD06が正しいこと
            '----------------------------------------------------------------------------------
            For w_wId = 0 To UBound(datacheck_se_errors.err_no_195)
                datacheck_se_errors.err_no_195(w_wId) = "0"
            Next

            If IsNumeric(Trim(String.Concat(.D_00))) Then
                For w_wId = 0 To CShort(Trim(String.Concat(.D_00))) - 1
                    ' Only members whose D02 passes kj_ChkHiHokensyaKbn are tested. A failing D06
                    ' is then reported under the D02 label at slot 499 plus the index, on top of
                    ' the separate D06 code check above.
                    If kj_ChkHiHokensyaKbn(kj_se_private_rec(w_wId).D_02) Then
                        If kj_ChkSyotokuUmu(kj_se_private_rec(w_wId).D_06) Then
                        Else
                            datacheck_se_errors.err_no_195(w_wId) = "1"
                            kj_errmsg_item_info_se.Item(499 + w_wId, 0).Item_no = Encoding.GetEncoding(932).GetBytes(("D02-" & CStr(w_wId) & vbNullChar).PadRight(8, Chr(0)))
                            kj_errmsg_info_se.Err_Renamed(499 + w_wId).Err_Flg = Encoding.GetEncoding(932).GetBytes("1" & vbNullChar)
                            SE_chkSetaiThird = False
                        End If
                    End If
                Next
            End If

            ' Normal completion leaves here, so the handler below runs only after an exception.
            Exit Function

        End With

' Reached only through On Error GoTo: sets the general flag err_no_000 and slot 0 to error and
' returns False. Flags from checks that finished before the exception are kept.
Err_chkSetaiThird:                                          ' エラー処理
        datacheck_se_errors.err_no_000 = "1".ToCharArray
        kj_errmsg_info_se.Err_Renamed(0).Err_Flg = Encoding.GetEncoding(932).GetBytes("1" & vbNullChar)
        SE_chkSetaiThird = False
    End Function

    '---------------------------------------------------------------------------
    ' 前月末の基準日（和暦 GYYMM30）。処理月が１月なら前年の１２月
    '---------------------------------------------------------------------------
    Private Function kj_GetZengetsuKijun() As String
        ' Fiscal year as a number. CInt throws on non-numeric text, and when called from
        ' SE_chkSetaiThird the exception reaches that function's error handler.
        Dim intYear As Integer = CInt(kj_strIniValNendoW)
        ' Month from characters 5-6 of kj_strIniValUsedYear minus one, so "07" gives 6.
        Dim intMonth As Integer = CInt(Mid(kj_strIniValUsedYear, 5, 2)) - 1
        ' Example: year 5 with month "01" yields year 4 and month 12.
        If intMonth = 0 Then
            intYear = intYear - 1
            intMonth = 12
        End If
        ' Same seven-character layout as the inline reference dates: era prefix, two-digit year,
        ' two-digit month and day "30". Year 4 and month 12 give the prefix followed by "041230".
        Return kj_strIniValNengo & VB6.Format(intYear, "00") & VB6.Format(intMonth, "00") & "30"
    End Function

End Module
