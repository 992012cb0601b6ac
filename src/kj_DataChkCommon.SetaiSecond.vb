' Validates the shared record kj_se_details_rec for the household adjustment calculation, writing
' a "0" or "1" flag per check into datacheck_se_errors and recording error kinds or item codes in
' kj_errmsg_info_se and kj_errmsg_item_info_se. It first requires each of C_41 to C_44 and C_46 to
' C_49 to be blank or a non-negative number. It then runs four cross-field checks: two totals must
' match within 200 either way, C_49 must lie within zero and the configured limit, and C_49 must
' not be negative when C_45 is positive. Checks continue after a failure, so every failing check
' is flagged. Any runtime error jumps to a handler that flags error 0.
Option Strict Off
Option Explicit On

Imports System.Text
Imports gl_Common32.kj_Common.kj_Common

Partial Module kj_DataChkCommon
    '　↓関連する構造体は以下の通り。

    'チェック結果格納領域


    Public Function SE_chkSetaiSecond() As Boolean
        '[ 関  数 ] SE_chkSetaiSecond
        '[ 機  能 ]
        '    制限情報の世帯調整額計算に関するデータチェックを行う。
        '[ 備  考 ]
        '    基本的にSetai()と同じだが若干項目が異なる。

        On Error GoTo SE_chkSetaiSecond_Err

        ' The result starts True and is only ever set to False, so it is True only when every
        ' check passes.
        SE_chkSetaiSecond = True

        ' Holds the running totals for cross-field checks 116 and 119.
        Dim workDec As Decimal

        With kj_se_details_rec

            '世帯員１の軽減・特例控除額
            datacheck_se_errors.err_no_089 = "0"
            ' A blank field passes. A non-blank field must be numeric and at least zero. AndAlso
            ' keeps CDec from running on text such as "abc", so that text sets the error instead
            ' of raising one. For example, " -5 " trims to "-5", which is numeric but negative, so
            ' error 89 is flagged.
            If Trim(.C_41) = "" Then
            ElseIf (IsNumeric(Trim(.C_41))) AndAlso (0 <= CDec(Trim(.C_41))) Then
            Else
                datacheck_se_errors.err_no_089 = "1"
                ' The error kind stored here is the one configured for the current user type
                ' kj_strIniUserType.
                kj_errmsg_info_se.Err_Renamed(89).Err_Flg(0) = kj_errmsg_info_se.Err_Renamed(89).Err_Knd(kj_strIniUserType)
                SE_chkSetaiSecond = False
            End If

            '世帯員２の軽減・特例控除額
            datacheck_se_errors.err_no_091 = "0"
            If Trim(.C_42) = "" Then
            ElseIf (IsNumeric(Trim(.C_42))) AndAlso (0 <= CDec(Trim(.C_42))) Then
            Else
                datacheck_se_errors.err_no_091 = "1"
                kj_errmsg_info_se.Err_Renamed(91).Err_Flg(0) = kj_errmsg_info_se.Err_Renamed(91).Err_Knd(kj_strIniUserType)
                SE_chkSetaiSecond = False
            End If

            '世帯員３の軽減・特例控除額
            datacheck_se_errors.err_no_093 = "0"
            If Trim(.C_43) = "" Then
            ElseIf (IsNumeric(Trim(.C_43))) AndAlso (0 <= CDec(Trim(.C_43))) Then
            Else
                datacheck_se_errors.err_no_093 = "1"
                kj_errmsg_info_se.Err_Renamed(93).Err_Flg(0) = kj_errmsg_info_se.Err_Renamed(93).Err_Knd(kj_strIniUserType)
                SE_chkSetaiSecond = False
            End If

            '世帯員４の軽減・特例控除額
            datacheck_se_errors.err_no_095 = "0"
            If Trim(.C_44) = "" Then
            ElseIf (IsNumeric(Trim(.C_44))) AndAlso (0 <= CDec(Trim(.C_44))) Then
            Else
                datacheck_se_errors.err_no_095 = "1"
                kj_errmsg_info_se.Err_Renamed(95).Err_Flg(0) = kj_errmsg_info_se.Err_Renamed(95).Err_Knd(kj_strIniUserType)
                SE_chkSetaiSecond = False
            End If

            '世帯員１の分離所得	
            datacheck_se_errors.err_no_097 = "0"
            If Trim(.C_46) = "" Then
            ElseIf (IsNumeric(Trim(.C_46))) AndAlso (0 <= CDec(Trim(.C_46))) Then
            Else
                datacheck_se_errors.err_no_097 = "1"
                kj_errmsg_info_se.Err_Renamed(97).Err_Flg(0) = kj_errmsg_info_se.Err_Renamed(97).Err_Knd(kj_strIniUserType)
                SE_chkSetaiSecond = False
            End If

            '世帯員２の分離所得
            datacheck_se_errors.err_no_099 = "0"
            If Trim(.C_47) = "" Then
            ElseIf (IsNumeric(Trim(.C_47))) AndAlso (0 <= CDec(Trim(.C_47))) Then
            Else
                datacheck_se_errors.err_no_099 = "1"
                kj_errmsg_info_se.Err_Renamed(99).Err_Flg(0) = kj_errmsg_info_se.Err_Renamed(99).Err_Knd(kj_strIniUserType)
                SE_chkSetaiSecond = False
            End If

            '世帯員１の分離所得に対する国保税
            datacheck_se_errors.err_no_100 = "0"

            '世帯員２の分離所得に対する国保税
            datacheck_se_errors.err_no_101 = "0"
            ' This check on C_48 sets flag 101.
            If Trim(.C_48) = "" Then
            ElseIf (IsNumeric(Trim(.C_48))) AndAlso (0 <= CDec(Trim(.C_48))) Then
            Else
                datacheck_se_errors.err_no_101 = "1"
                kj_errmsg_info_se.Err_Renamed(101).Err_Flg(0) = kj_errmsg_info_se.Err_Renamed(101).Err_Knd(kj_strIniUserType)
                SE_chkSetaiSecond = False
            End If

            '介護給付分所得割額	
            datacheck_se_errors.err_no_103 = "0"
            If Trim(.C_49) = "" Then
            ElseIf (IsNumeric(Trim(.C_49))) AndAlso (0 <= CDec(Trim(.C_49))) Then
            Else
                datacheck_se_errors.err_no_103 = "1"
                kj_errmsg_info_se.Err_Renamed(103).Err_Flg(0) = kj_errmsg_info_se.Err_Renamed(103).Err_Knd(kj_strIniUserType)
                SE_chkSetaiSecond = False
            End If

            ' Check 116 computes C_45 minus (C_41+C_42+C_43+C_44), skipping fields that are not
            ' numeric. For example, C_45=1000 with a sum of 900 gives 100 and passes, but a sum of
            ' 700 gives 300 and fails. If C_45 is not numeric, the sum itself must fall within
            ' ±199.
            workDec = 0
            '１．世帯員１から４の軽減・特例控除額計
            If IsNumeric(Trim(.C_41)) Then
                ' Option Strict Off lets the trimmed string convert to Decimal implicitly.
                workDec = Trim(.C_41)
            End If
            If IsNumeric(Trim(.C_42)) Then
                workDec = workDec + CDec(Trim(.C_42))
            End If
            If IsNumeric(Trim(.C_43)) Then
                workDec = workDec + CDec(Trim(.C_43))
            End If
            If IsNumeric(Trim(.C_44)) Then
                workDec = workDec + CDec(Trim(.C_44))
            End If
            If IsNumeric(Trim(.C_45)) Then
                workDec = CDec(Trim(.C_45)) - workDec
            End If

            ' The bounds are exclusive, so a difference of exactly 200 or -200 fails.
            If (-200 < workDec) And (workDec < 200) Then
                datacheck_se_errors.err_no_116 = "0"
            Else
                datacheck_se_errors.err_no_116 = "1"
                kj_errmsg_info_se.Err_Renamed(116).Err_Flg(0) = kj_errmsg_info_se.Err_Renamed(116).Err_Knd(kj_strIniUserType)
                SE_chkSetaiSecond = False
            End If

            '２．Ｃ４５（所得の合計）－世帯員１から４の分離所得の合計＋世帯員
            '１，２の分離所得に対する国保税の合計＋介護分所得割額
            workDec = 0
            ' Check 119 computes C_49 minus (C_45-C_46-C_47-C_48), and fields that are not numeric
            ' count as zero. For example, 5000-1000-500-300 gives 3200, and C_49=3300 gives 100,
            ' which passes. If C_49 is not numeric, the remainder itself must be within ±199.
            If IsNumeric(Trim(.C_45)) Then
                workDec = Trim(.C_45)
            End If
            If IsNumeric(Trim(.C_46)) Then
                workDec = workDec - CDec(Trim(.C_46))
            End If
            If IsNumeric(Trim(.C_47)) Then
                workDec = workDec - CDec(Trim(.C_47))
            End If
            If IsNumeric(Trim(.C_48)) Then
                workDec = workDec - CDec(Trim(.C_48))
            End If
            If IsNumeric(Trim(.C_49)) Then
                workDec = CDec(Trim(.C_49)) - workDec
            End If

            If (-200 < workDec) And (workDec < 200) Then
                datacheck_se_errors.err_no_119 = "0"
            Else
                datacheck_se_errors.err_no_119 = "1"
                ' Each item code is appended with a null and padded with nulls to 8 chars, then
                ' encoded with code page 932 into 8 bytes. For example, "C46" becomes 4 characters
                ' plus 4 padding nulls.
                kj_errmsg_item_info_se.Item(119, 0).Item_no = Encoding.GetEncoding(932).GetBytes(("C46" & vbNullChar).PadRight(8, Chr(0)))
                kj_errmsg_item_info_se.Item(119, 1).Item_no = Encoding.GetEncoding(932).GetBytes(("C47" & vbNullChar).PadRight(8, Chr(0)))
                kj_errmsg_item_info_se.Item(119, 2).Item_no = Encoding.GetEncoding(932).GetBytes(("C48" & vbNullChar).PadRight(8, Chr(0)))
                kj_errmsg_item_info_se.Item(119, 3).Item_no = Encoding.GetEncoding(932).GetBytes(("C49" & vbNullChar).PadRight(8, Chr(0)))
                kj_errmsg_item_info_se.Item(119, 4).Item_no = Encoding.GetEncoding(932).GetBytes(("C45" & vbNullChar).PadRight(8, Chr(0)))
                ' Unlike the single-field checks, this replaces Err_Flg with the bytes of "1" and
                ' a null rather than a kind chosen by user type.
                kj_errmsg_info_se.Err_Renamed(119).Err_Flg = Encoding.GetEncoding(932).GetBytes("1" & vbNullChar)
                SE_chkSetaiSecond = False
            End If

            '３．Ｃ４９（介護給付分所得割額）≦年度ごとの限度額××
            datacheck_se_errors.err_no_120 = "0"
            ' Check 120 is skipped when C_49 is not numeric. The range is inclusive at both ends.
            ' Because And does not short-circuit, both CDec calls always run, and a limit in
            ' kj_strIniValKaigoFuka that is not numeric makes CDec raise, which sends control to
            ' the handler.
            If IsNumeric(Trim(.C_49)) Then
                If (0 <= CDec(Trim(.C_49))) And (CDec(Trim(.C_49)) <= CDec(kj_strIniValKaigoFuka)) Then
                Else
                    datacheck_se_errors.err_no_120 = "1"
                    kj_errmsg_item_info_se.Item(120, 0).Item_no = Encoding.GetEncoding(932).GetBytes(("C49" & vbNullChar).PadRight(8, Chr(0)))
                    kj_errmsg_info_se.Err_Renamed(120).Err_Flg = Encoding.GetEncoding(932).GetBytes("1" & vbNullChar)
                    SE_chkSetaiSecond = False	'介護給付分の限度を超えている。
                End If
            End If

            '４．[ Ｃ４５（所得の合計）－（世帯員１から４の控除額の合計）－（世帯員
            '１、２に係る国保税の合計）－C49（介護給付分所得割額）] < ０
            '　[　←　世帯員１から４の分離所得の合計のとき ]
            datacheck_se_errors.err_no_121 = "0"
            ' Check 121 flags only when C_45 is positive and C_49 is negative. A C_45 of zero or
            ' below never flags.
            If IsNumeric(Trim(.C_45)) And _
                    IsNumeric(Trim(.C_49)) Then
                If 0 < CDec(Trim(.C_45)) Then
                    If 0 > CDec(Trim(.C_49)) Then
                        datacheck_se_errors.err_no_121 = "1"
                        kj_errmsg_item_info_se.Item(121, 0).Item_no = Encoding.GetEncoding(932).GetBytes(("C49" & vbNullChar).PadRight(8, Chr(0)))
                        kj_errmsg_item_info_se.Item(121, 1).Item_no = Encoding.GetEncoding(932).GetBytes(("C45" & vbNullChar).PadRight(8, Chr(0)))
                        ' This flag carries the value "2", unlike the "1" used by checks 119 and
                        ' 120.
                        kj_errmsg_info_se.Err_Renamed(121).Err_Flg = Encoding.GetEncoding(932).GetBytes("2" & vbNullChar)
                        SE_chkSetaiSecond = False
                    End If
                End If
            End If

        End With

        ' Leaves here so that successful runs never reach the handler below.
        Exit Function

' Reached from any runtime error, for example CDec on a value too large for Decimal. Checks after
' the failing line are skipped, so their flags keep whatever values they held before.
SE_chkSetaiSecond_Err:
        datacheck_se_errors.err_no_000 = "1"
        kj_errmsg_info_se.Err_Renamed(0).Err_Flg = Encoding.GetEncoding(932).GetBytes("1" & vbNullChar)
        SE_chkSetaiSecond = False

        'ENDOFSUB
    End Function

End Module
