Option Strict Off
Option Explicit On

Partial Module kj_DataChkCommon
    ''' <summary>
    ''' Runs four groups of period checks on the household records and returns True only if every
    ''' group passes. Each failing group sets its own err_no_* flag and error entry (567 to 570).
    ''' This method only ever sets flags and never clears them, so callers that reuse these globals
    ''' must reset them before calling again.
    ''' </summary>
    Public Function SE_chkSetaiSixth() As Boolean
        ' Any error from here on, including one thrown inside kj_ChkPeriod and not handled there,
        ' makes the method return False instead of passing an exception to its caller. The return
        ' value alone cannot tell a failed check from a runtime error; only err_no_000 and entry 0
        ' mark the error case.
        On Error GoTo ErrorProc

        ' Starts as passed. Each of the first three groups sets False but does not return, so one
        ' call reports every failing group instead of stopping at the first.
        SE_chkSetaiSixth = True

        ' The With target is resolved once here, and each leading-dot field below reads from it.
        ' VB's Trim returns an empty string when given Nothing, so an unset field reaches
        ' kj_ChkPeriod as an empty string, and whether that passes is up to kj_ChkPeriod alone.
        ' With Option Strict Off, a field that is not a String is converted implicitly before
        ' Trim, and a conversion that fails raises an error that goes to ErrorProc.
        With kj_se_details_rec
            ' Or does not short-circuit, so kj_ChkPeriod runs on all 20 values even after one has
            ' failed. An exception from any of those calls jumps to ErrorProc and skips the
            ' remaining groups. Trim strips leading and trailing spaces, so space-padded
            ' fixed-width fields are judged on their content only. A_22 and A_23 come from
            ' kj_header_rec, not the With target, so they are written out in full.
            If Not kj_ChkPeriod(Trim(.A_01)) Or _
               Not kj_ChkPeriod(Trim(.A_02)) Or _
               Not kj_ChkPeriod(Trim(.A_03)) Or _
               Not kj_ChkPeriod(Trim(.A_04)) Or _
               Not kj_ChkPeriod(Trim(.A_05)) Or _
               Not kj_ChkPeriod(Trim(.A_06)) Or _
               Not kj_ChkPeriod(Trim(.A_07)) Or _
               Not kj_ChkPeriod(Trim(.A_08)) Or _
               Not kj_ChkPeriod(Trim(kj_header_rec.A_22)) Or _
               Not kj_ChkPeriod(Trim(kj_header_rec.A_23)) Or _
                   Not kj_ChkPeriod(Trim(.A_09)) Or _
                   Not kj_ChkPeriod(Trim(.A_11)) Or _
                   Not kj_ChkPeriod(Trim(.A_13)) Or _
                   Not kj_ChkPeriod(Trim(.A_14)) Or _
                   Not kj_ChkPeriod(Trim(.A_18)) Or _
                   Not kj_ChkPeriod(Trim(.A_19)) Or _
                   Not kj_ChkPeriod(Trim(.A_15)) Or _
                   Not kj_ChkPeriod(Trim(.A_16)) Or _
                   Not kj_ChkPeriod(Trim(.A_20)) Or _
                   Not kj_ChkPeriod(Trim(.A_21)) Then
                ' Group 1 (entry 567) covers detail fields A_01 to A_08, A_09, A_11, A_13 to A_16
                ' and A_18 to A_21, plus header fields A_22 and A_23. A_10, A_12 and A_17 are not
                ' checked here.
                datacheck_se_errors.err_no_239 = "1"
                ' Item slots 0 to 19 follow the order of the condition above, not numeric order.
                ' A22 and A23 sit in slots 8 and 9, and A15 and A16 come after A18 and A19. Every
                ' label is written whenever any field fails, so the report lists the whole group,
                ' not just the field that failed. Each label is padded with NUL to 7 characters,
                ' then one more NUL is appended. In code page 932 these ASCII characters take one
                ' byte each, so "A01" gives 8 bytes: A, 0, 1 and five zero bytes. PadRight never
                ' truncates, so a label longer than 7 characters would give a longer array.
                kj_errmsg_item_info_se.Item(567, 0).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("A01".PadRight(7, ChrW(0)) & vbNullChar)
                ' Slot 1 gets A02, for detail field A_02. Assigning a new array to Item_no
                ' replaces whatever array the slot held, so the length of any earlier value does
                ' not matter and the slot ends up exactly 8 bytes long.
                kj_errmsg_item_info_se.Item(567, 1).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("A02".PadRight(7, ChrW(0)) & vbNullChar)
                ' Slot 2 gets A03. Slots 0 to 7 follow A_01 to A_08 one to one, so for these eight
                ' the slot is the field number minus one: A03 gives 3 − 1 = 2.
                kj_errmsg_item_info_se.Item(567, 2).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("A03".PadRight(7, ChrW(0)) & vbNullChar)
                ' Slot 3 is A04, since 4 − 1 = 3 under the same rule. The rule holds only up to
                ' slot 7, because slots 8 and 9 are taken by the header fields.
                kj_errmsg_item_info_se.Item(567, 3).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("A04".PadRight(7, ChrW(0)) & vbNullChar)
                ' Slot 4, A05, encodes as the bytes for A, 0 and 5 followed by five zero bytes,
                ' the same 8-byte shape as every label in this group.
                kj_errmsg_item_info_se.Item(567, 4).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("A05".PadRight(7, ChrW(0)) & vbNullChar)
                kj_errmsg_item_info_se.Item(567, 5).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("A06".PadRight(7, ChrW(0)) & vbNullChar)
                kj_errmsg_item_info_se.Item(567, 6).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("A07".PadRight(7, ChrW(0)) & vbNullChar)
                ' Slot 7, A08, is the last label whose slot follows the field-number-minus-one
                ' rule. The next label comes from kj_header_rec rather than kj_se_details_rec.
                kj_errmsg_item_info_se.Item(567, 7).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("A08".PadRight(7, ChrW(0)) & vbNullChar)
                ' Slot 8 gets A22, which names kj_header_rec.A_22, the ninth operand in the
                ' condition. A bad value in a header field raises the same entry 567 as a bad
                ' value in any detail field, so the two produce identical entries.
                kj_errmsg_item_info_se.Item(567, 8).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("A22".PadRight(7, ChrW(0)) & vbNullChar)
                ' Slot 9 gets A23, for kj_header_rec.A_23. Putting these lines in numeric order
                ' would change which label sits in slots 8 to 19, and the written layout would
                ' then no longer match the order of the condition.
                kj_errmsg_item_info_se.Item(567, 9).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("A23".PadRight(7, ChrW(0)) & vbNullChar)
                ' Slot 10 gets A09, the first detail field after the two header fields. From here
                ' on the slot no longer equals the field number minus one: A09 would be slot 8
                ' under that rule but lands at 10.
                kj_errmsg_item_info_se.Item(567, 10).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("A09".PadRight(7, ChrW(0)) & vbNullChar)
                ' Slot 11 gets A11. No slot is written for A10, so entry 567 never names it, just
                ' as the condition never checks it.
                kj_errmsg_item_info_se.Item(567, 11).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("A11".PadRight(7, ChrW(0)) & vbNullChar)
                ' Slot 12 gets A13, skipping A12 in the same way, and slot 13 then takes A14.
                kj_errmsg_item_info_se.Item(567, 12).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("A13".PadRight(7, ChrW(0)) & vbNullChar)
                ' Slot 13, A14, ends the run A13 to A14. The next slot jumps to A18.
                kj_errmsg_item_info_se.Item(567, 13).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("A14".PadRight(7, ChrW(0)) & vbNullChar)
                ' Slot 14 gets A18, which the condition checks before A15 and A16. A17 has neither
                ' a check nor a slot.
                kj_errmsg_item_info_se.Item(567, 14).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("A18".PadRight(7, ChrW(0)) & vbNullChar)
                ' Slot 15 is A19. Together with slot 14, it comes before A15 and A16 even though
                ' their numbers are lower.
                kj_errmsg_item_info_se.Item(567, 15).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("A19".PadRight(7, ChrW(0)) & vbNullChar)
                ' Slot 16 gets A15, two places after where numeric order would put it, because it
                ' follows A18 and A19 in the condition.
                kj_errmsg_item_info_se.Item(567, 16).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("A15".PadRight(7, ChrW(0)) & vbNullChar)
                ' Slot 17, A16, closes the out-of-order pair. Slots 18 and 19 return to ascending
                ' order with A20 and A21.
                kj_errmsg_item_info_se.Item(567, 17).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("A16".PadRight(7, ChrW(0)) & vbNullChar)
                ' Slot 18 gets A20, the 19th of the 20 fields checked.
                kj_errmsg_item_info_se.Item(567, 18).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("A20".PadRight(7, ChrW(0)) & vbNullChar)
                ' Slot 19 gets A21, the last of 20 labels, so Item must accept index 19 for entry
                ' 567. Any slot of entry 567 above 19 is not written and keeps whatever it already
                ' held.
                kj_errmsg_item_info_se.Item(567, 19).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("A21".PadRight(7, ChrW(0)) & vbNullChar)
                ' PadRight(1) leaves "1" unchanged, so the flag is always the 2 bytes "1" followed
                ' by a zero byte.
                kj_errmsg_info_se.Err_Renamed(567).Err_Flg = System.Text.Encoding.GetEncoding(932).GetBytes("1".PadRight(1, ChrW(0)) & vbNullChar)
                ' Only marks failure; the next groups still run.
                SE_chkSetaiSixth = False
            End If
        End With


        ' Group 2 (entry 568) covers 30 detail fields: B_41 to B_51 (11), E_41 to E_50 (10) and
        ' C_41 to C_49 (9). Every operand is evaluated here as well.
        With kj_se_details_rec
            ' The fields are checked in the listed order: the eleven B fields, then the ten E
            ' fields, then the nine C fields. This group writes no labels, so the order of the
            ' operands affects only the order of the kj_ChkPeriod calls. The Item slots of entry
            ' 568 keep whatever they held before this method ran.
            If Not kj_ChkPeriod(Trim(.B_41)) Or _
               Not kj_ChkPeriod(Trim(.B_42)) Or _
               Not kj_ChkPeriod(Trim(.B_43)) Or _
               Not kj_ChkPeriod(Trim(.B_44)) Or _
               Not kj_ChkPeriod(Trim(.B_45)) Or _
               Not kj_ChkPeriod(Trim(.B_46)) Or _
               Not kj_ChkPeriod(Trim(.B_47)) Or _
               Not kj_ChkPeriod(Trim(.B_48)) Or _
               Not kj_ChkPeriod(Trim(.B_49)) Or _
               Not kj_ChkPeriod(Trim(.B_50)) Or _
               Not kj_ChkPeriod(Trim(.B_51)) Or _
               Not kj_ChkPeriod(Trim(.E_41)) Or _
               Not kj_ChkPeriod(Trim(.E_42)) Or _
               Not kj_ChkPeriod(Trim(.E_43)) Or _
               Not kj_ChkPeriod(Trim(.E_44)) Or _
               Not kj_ChkPeriod(Trim(.E_45)) Or _
               Not kj_ChkPeriod(Trim(.E_46)) Or _
               Not kj_ChkPeriod(Trim(.E_47)) Or _
               Not kj_ChkPeriod(Trim(.E_48)) Or _
               Not kj_ChkPeriod(Trim(.E_49)) Or _
               Not kj_ChkPeriod(Trim(.E_50)) Or _
               Not kj_ChkPeriod(Trim(.C_41)) Or _
               Not kj_ChkPeriod(Trim(.C_42)) Or _
               Not kj_ChkPeriod(Trim(.C_43)) Or _
               Not kj_ChkPeriod(Trim(.C_44)) Or _
               Not kj_ChkPeriod(Trim(.C_45)) Or _
               Not kj_ChkPeriod(Trim(.C_46)) Or _
               Not kj_ChkPeriod(Trim(.C_47)) Or _
               Not kj_ChkPeriod(Trim(.C_48)) Or _
               Not kj_ChkPeriod(Trim(.C_49)) Then
                ' This group writes no item numbers for entry 568. Only the flag and the return
                ' value change.
                datacheck_se_errors.err_no_240 = "1"
                ' Only byte 0 of Err_Flg is written, and its value is the Err_Knd entry selected
                ' by kj_strIniUserType. So the flag value depends on the configured user type, and
                ' the other bytes of Err_Flg keep what they held before. kj_strIniUserType must be
                ' a valid index into Err_Knd, or the lookup raises an error and control goes to
                ' ErrorProc.
                kj_errmsg_info_se.Err_Renamed(568).Err_Flg(0) = kj_errmsg_info_se.Err_Renamed(568).Err_Knd(kj_strIniUserType)
                ' This runs only if the single-byte write above succeeded, which also needs
                ' Err_Flg of entry 568 to be an array of at least one byte. If it is Nothing or
                ' empty, ErrorProc runs instead, this assignment is skipped, and groups 3 and 4
                ' are never checked.
                SE_chkSetaiSixth = False
            End If
        End With

        ' Group 3 (entry 569) checks seven per-member fields on members 0 to 12: SETAI_REC_NO and
        ' D_02 to D_07, which makes 91 conditions. The member indices are fixed, so
        ' kj_se_private_rec must hold at least 13 entries. A shorter array raises an index error,
        ' which lands in ErrorProc rather than marking this group as failed. SETAI_REC_NO is
        ' reported under the label D01.
        If Not kj_ChkPeriod(Trim(kj_se_private_rec(0).SETAI_REC_NO)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(1).SETAI_REC_NO)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(2).SETAI_REC_NO)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(3).SETAI_REC_NO)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(4).SETAI_REC_NO)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(5).SETAI_REC_NO)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(6).SETAI_REC_NO)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(7).SETAI_REC_NO)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(8).SETAI_REC_NO)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(9).SETAI_REC_NO)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(10).SETAI_REC_NO)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(11).SETAI_REC_NO)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(12).SETAI_REC_NO)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(0).D_02)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(1).D_02)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(2).D_02)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(3).D_02)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(4).D_02)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(5).D_02)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(6).D_02)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(7).D_02)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(8).D_02)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(9).D_02)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(10).D_02)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(11).D_02)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(12).D_02)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(0).D_03)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(1).D_03)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(2).D_03)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(3).D_03)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(4).D_03)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(5).D_03)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(6).D_03)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(7).D_03)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(8).D_03)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(9).D_03)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(10).D_03)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(11).D_03)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(12).D_03)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(0).D_04)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(1).D_04)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(2).D_04)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(3).D_04)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(4).D_04)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(5).D_04)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(6).D_04)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(7).D_04)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(8).D_04)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(9).D_04)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(10).D_04)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(11).D_04)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(12).D_04)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(0).D_05)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(1).D_05)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(2).D_05)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(3).D_05)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(4).D_05)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(5).D_05)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(6).D_05)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(7).D_05)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(8).D_05)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(9).D_05)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(10).D_05)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(11).D_05)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(12).D_05)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(0).D_06)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(1).D_06)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(2).D_06)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(3).D_06)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(4).D_06)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(5).D_06)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(6).D_06)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(7).D_06)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(8).D_06)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(9).D_06)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(10).D_06)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(11).D_06)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(12).D_06)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(0).D_07)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(1).D_07)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(2).D_07)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(3).D_07)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(4).D_07)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(5).D_07)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(6).D_07)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(7).D_07)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(8).D_07)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(9).D_07)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(10).D_07)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(11).D_07)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(12).D_07)) Then
            ' All 91 labels are written whenever any single field in the group fails.
            datacheck_se_errors.err_no_241 = "1"
            ' The slot is field position times 13 plus member index, with field positions D01 = 0
            ' to D07 = 6. For example, D04-7 is 3 × 13 + 7 = 46, and the last slot is D07-12 = 6 ×
            ' 13 + 12 = 90. The second dimension of Item must therefore reach at least 90. The
            ' longest label, such as "D01-10", has 6 characters, so padding to 7 plus the appended
            ' NUL still gives exactly 8 bytes. Single-digit members such as "D01-0" get one more
            ' NUL of padding and also come out at 8 bytes.
            kj_errmsg_item_info_se.Item(569, 0).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D01-0".PadRight(7, ChrW(0)) & vbNullChar)
            ' Slot 1 is D01-1, from 0 × 13 + 1 = 1. It names kj_se_private_rec(1).SETAI_REC_NO,
            ' since slots 0 to 12 all belong to SETAI_REC_NO under the label D01.
            kj_errmsg_item_info_se.Item(569, 1).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D01-1".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(569, 2).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D01-2".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(569, 3).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D01-3".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(569, 4).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D01-4".PadRight(7, ChrW(0)) & vbNullChar)
            ' Slot 5, D01-5, stands for member 5. In code page 932 it encodes as D, 0, 1, a
            ' hyphen, 5 and three zero bytes.
            kj_errmsg_item_info_se.Item(569, 5).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D01-5".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(569, 6).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D01-6".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(569, 7).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D01-7".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(569, 8).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D01-8".PadRight(7, ChrW(0)) & vbNullChar)
            ' Slot 9, D01-9, is the last single-digit member of this field. Slots 10 to 12 carry
            ' two-digit member numbers.
            kj_errmsg_item_info_se.Item(569, 9).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D01-9".PadRight(7, ChrW(0)) & vbNullChar)
            ' Slot 10, D01-10, has the six characters D, 0, 1, a hyphen, 1 and 0, then one padding
            ' NUL and the appended NUL.
            kj_errmsg_item_info_se.Item(569, 10).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D01-10".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(569, 11).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D01-11".PadRight(7, ChrW(0)) & vbNullChar)
            ' Slot 12, D01-12, is member 12, the highest member index checked. Slot 13 starts the
            ' next field again at member 0.
            kj_errmsg_item_info_se.Item(569, 12).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D01-12".PadRight(7, ChrW(0)) & vbNullChar)
            ' Slot 13 is D02-0, from 1 × 13 + 0 = 13, for kj_se_private_rec(0).D_02. From this
            ' field on, the label number matches the field name directly.
            kj_errmsg_item_info_se.Item(569, 13).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D02-0".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(569, 14).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D02-1".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(569, 15).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D02-2".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(569, 16).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D02-3".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(569, 17).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D02-4".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(569, 18).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D02-5".PadRight(7, ChrW(0)) & vbNullChar)
            ' Slot 19 is D02-6, from 1 × 13 + 6 = 19. Decoding works the other way: 19 \ 13 = 1
            ' gives position 1 (D02), and 19 Mod 13 = 6 gives member 6.
            kj_errmsg_item_info_se.Item(569, 19).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D02-6".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(569, 20).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D02-7".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(569, 21).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D02-8".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(569, 22).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D02-9".PadRight(7, ChrW(0)) & vbNullChar)
            ' Slot 23 is D02-10, from 1 × 13 + 10 = 23, and its six-character label still encodes
            ' to 8 bytes.
            kj_errmsg_item_info_se.Item(569, 23).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D02-10".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(569, 24).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D02-11".PadRight(7, ChrW(0)) & vbNullChar)
            ' Slot 25, D02-12, closes field position 1, from 1 × 13 + 12 = 25.
            kj_errmsg_item_info_se.Item(569, 25).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D02-12".PadRight(7, ChrW(0)) & vbNullChar)
            ' Slot 26 is D03-0, from 2 × 13 + 0 = 26, for member 0's D_03.
            kj_errmsg_item_info_se.Item(569, 26).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D03-0".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(569, 27).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D03-1".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(569, 28).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D03-2".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(569, 29).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D03-3".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(569, 30).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D03-4".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(569, 31).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D03-5".PadRight(7, ChrW(0)) & vbNullChar)
            ' Slot 32 is D03-6, from 2 × 13 + 6 = 32. Decoding gives 32 \ 13 = 2 (D03) and 32 Mod
            ' 13 = 6.
            kj_errmsg_item_info_se.Item(569, 32).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D03-6".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(569, 33).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D03-7".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(569, 34).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D03-8".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(569, 35).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D03-9".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(569, 36).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D03-10".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(569, 37).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D03-11".PadRight(7, ChrW(0)) & vbNullChar)
            ' Slot 38, D03-12, from 2 × 13 + 12 = 38, sits one below the start of D04 at 39.
            kj_errmsg_item_info_se.Item(569, 38).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D03-12".PadRight(7, ChrW(0)) & vbNullChar)
            ' Slot 39 is D04-0, from 3 × 13 + 0 = 39, for kj_se_private_rec(0).D_04.
            kj_errmsg_item_info_se.Item(569, 39).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D04-0".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(569, 40).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D04-1".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(569, 41).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D04-2".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(569, 42).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D04-3".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(569, 43).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D04-4".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(569, 44).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D04-5".PadRight(7, ChrW(0)) & vbNullChar)
            ' Slot 45 is D04-6. Decoding gives 45 \ 13 = 3, which is D04, and 45 Mod 13 = 6, which
            ' is member 6.
            kj_errmsg_item_info_se.Item(569, 45).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D04-6".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(569, 46).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D04-7".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(569, 47).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D04-8".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(569, 48).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D04-9".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(569, 49).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D04-10".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(569, 50).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D04-11".PadRight(7, ChrW(0)) & vbNullChar)
            ' Slot 51, D04-12, closes field position 3, from 3 × 13 + 12 = 51.
            kj_errmsg_item_info_se.Item(569, 51).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D04-12".PadRight(7, ChrW(0)) & vbNullChar)
            ' Slot 52 is D05-0, from 4 × 13 + 0 = 52, for member 0's D_05.
            kj_errmsg_item_info_se.Item(569, 52).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D05-0".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(569, 53).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D05-1".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(569, 54).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D05-2".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(569, 55).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D05-3".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(569, 56).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D05-4".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(569, 57).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D05-5".PadRight(7, ChrW(0)) & vbNullChar)
            ' Slot 58 is D05-6, from 4 × 13 + 6 = 58.
            kj_errmsg_item_info_se.Item(569, 58).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D05-6".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(569, 59).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D05-7".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(569, 60).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D05-8".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(569, 61).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D05-9".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(569, 62).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D05-10".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(569, 63).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D05-11".PadRight(7, ChrW(0)) & vbNullChar)
            ' Slot 64, D05-12, is the last slot of position 4, from 4 × 13 + 12 = 64.
            kj_errmsg_item_info_se.Item(569, 64).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D05-12".PadRight(7, ChrW(0)) & vbNullChar)
            ' Slot 65 is D06-0, from 5 × 13 + 0 = 65, for member 0's D_06.
            kj_errmsg_item_info_se.Item(569, 65).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D06-0".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(569, 66).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D06-1".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(569, 67).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D06-2".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(569, 68).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D06-3".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(569, 69).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D06-4".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(569, 70).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D06-5".PadRight(7, ChrW(0)) & vbNullChar)
            ' Slot 71 is D06-6. Decoding gives 71 \ 13 = 5 (D06) and 71 Mod 13 = 6.
            kj_errmsg_item_info_se.Item(569, 71).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D06-6".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(569, 72).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D06-7".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(569, 73).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D06-8".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(569, 74).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D06-9".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(569, 75).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D06-10".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(569, 76).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D06-11".PadRight(7, ChrW(0)) & vbNullChar)
            ' Slot 77, D06-12, closes position 5, from 5 × 13 + 12 = 77.
            kj_errmsg_item_info_se.Item(569, 77).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D06-12".PadRight(7, ChrW(0)) & vbNullChar)
            ' Slot 78 is D07-0, from 6 × 13 + 0 = 78, for member 0's D_07.
            kj_errmsg_item_info_se.Item(569, 78).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D07-0".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(569, 79).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D07-1".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(569, 80).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D07-2".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(569, 81).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D07-3".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(569, 82).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D07-4".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(569, 83).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D07-5".PadRight(7, ChrW(0)) & vbNullChar)
            ' Slot 84 is D07-6, from 6 × 13 + 6 = 84.
            kj_errmsg_item_info_se.Item(569, 84).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D07-6".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(569, 85).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D07-7".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(569, 86).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D07-8".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(569, 87).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D07-9".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(569, 88).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D07-10".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(569, 89).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D07-11".PadRight(7, ChrW(0)) & vbNullChar)
            ' With this last label, the slots 0 to 90 match the 91 operands of the condition one
            ' for one and in the same field-major order. No slot of entry 569 above 90 is touched.
            kj_errmsg_item_info_se.Item(569, 90).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D07-12".PadRight(7, ChrW(0)) & vbNullChar)

            ' Same 2-byte flag as entry 567.
            kj_errmsg_info_se.Err_Renamed(569).Err_Flg = System.Text.Encoding.GetEncoding(932).GetBytes("1".PadRight(1, ChrW(0)) & vbNullChar)
            ' Only marks failure; group 4 still runs.
            SE_chkSetaiSixth = False
        End If

        ' Group 4 (entry 570) checks six per-member fields on members 0 to 12: D_08, D_12, D_13,
        ' D_15, D_16 and D_17. D_09 to D_11 and D_14 are not part of it. That makes 6 × 13 = 78
        ' conditions, with the same requirement that kj_se_private_rec holds at least 13 entries.
        If Not kj_ChkPeriod(Trim(kj_se_private_rec(0).D_08)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(1).D_08)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(2).D_08)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(3).D_08)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(4).D_08)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(5).D_08)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(6).D_08)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(7).D_08)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(8).D_08)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(9).D_08)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(10).D_08)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(11).D_08)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(12).D_08)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(0).D_12)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(1).D_12)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(2).D_12)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(3).D_12)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(4).D_12)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(5).D_12)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(6).D_12)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(7).D_12)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(8).D_12)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(9).D_12)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(10).D_12)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(11).D_12)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(12).D_12)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(0).D_13)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(1).D_13)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(2).D_13)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(3).D_13)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(4).D_13)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(5).D_13)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(6).D_13)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(7).D_13)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(8).D_13)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(9).D_13)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(10).D_13)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(11).D_13)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(12).D_13)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(0).D_15)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(1).D_15)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(2).D_15)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(3).D_15)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(4).D_15)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(5).D_15)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(6).D_15)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(7).D_15)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(8).D_15)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(9).D_15)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(10).D_15)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(11).D_15)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(12).D_15)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(0).D_16)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(1).D_16)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(2).D_16)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(3).D_16)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(4).D_16)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(5).D_16)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(6).D_16)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(7).D_16)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(8).D_16)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(9).D_16)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(10).D_16)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(11).D_16)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(12).D_16)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(0).D_17)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(1).D_17)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(2).D_17)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(3).D_17)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(4).D_17)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(5).D_17)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(6).D_17)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(7).D_17)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(8).D_17)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(9).D_17)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(10).D_17)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(11).D_17)) Or _
           Not kj_ChkPeriod(Trim(kj_se_private_rec(12).D_17)) Then
            ' All 78 labels are written together whenever any single field fails.
            datacheck_se_errors.err_no_242 = "1"
            ' The slot is field position times 13 plus member index, with positions D08 = 0, D12 =
            ' 1, D13 = 2, D15 = 3, D16 = 4 and D17 = 5. For example, D15-5 is 3 × 13 + 5 = 44, and
            ' the last slot is D17-12 = 5 × 13 + 12 = 77.
            kj_errmsg_item_info_se.Item(570, 0).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D08-0".PadRight(7, ChrW(0)) & vbNullChar)
            ' Slot 1 is D08-1, for kj_se_private_rec(1).D_08. This group uses the same field-major
            ' layout as entry 569, with 13 slots per field.
            kj_errmsg_item_info_se.Item(570, 1).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D08-1".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(570, 2).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D08-2".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(570, 3).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D08-3".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(570, 4).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D08-4".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(570, 5).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D08-5".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(570, 6).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D08-6".PadRight(7, ChrW(0)) & vbNullChar)
            ' Slot 7 is D08-7. Decoding gives 7 \ 13 = 0, which is D08, and 7 Mod 13 = 7, which is
            ' member 7.
            kj_errmsg_item_info_se.Item(570, 7).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D08-7".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(570, 8).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D08-8".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(570, 9).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D08-9".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(570, 10).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D08-10".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(570, 11).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D08-11".PadRight(7, ChrW(0)) & vbNullChar)
            ' Slot 12, D08-12, is the last member of D_08. The next slot starts a new field.
            kj_errmsg_item_info_se.Item(570, 12).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D08-12".PadRight(7, ChrW(0)) & vbNullChar)
            ' Slot 13 is D12-0, from position 1 × 13 + 0. The label jumps from D08 to D12 because
            ' D_09 to D_11 are not in this group, but the slots stay contiguous, so from here on
            ' the position and the label number differ.
            kj_errmsg_item_info_se.Item(570, 13).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D12-0".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(570, 14).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D12-1".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(570, 15).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D12-2".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(570, 16).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D12-3".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(570, 17).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D12-4".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(570, 18).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D12-5".PadRight(7, ChrW(0)) & vbNullChar)
            ' Slot 19 is D12-6, from 1 × 13 + 6 = 19. The slot says nothing about the gap in label
            ' numbers.
            kj_errmsg_item_info_se.Item(570, 19).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D12-6".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(570, 20).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D12-7".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(570, 21).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D12-8".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(570, 22).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D12-9".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(570, 23).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D12-10".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(570, 24).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D12-11".PadRight(7, ChrW(0)) & vbNullChar)
            ' Slot 25, D12-12, closes position 1, from 1 × 13 + 12 = 25.
            kj_errmsg_item_info_se.Item(570, 25).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D12-12".PadRight(7, ChrW(0)) & vbNullChar)
            ' Slot 26 is D13-0, from 2 × 13 + 0 = 26, for member 0's D_13.
            kj_errmsg_item_info_se.Item(570, 26).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D13-0".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(570, 27).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D13-1".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(570, 28).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D13-2".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(570, 29).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D13-3".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(570, 30).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D13-4".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(570, 31).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D13-5".PadRight(7, ChrW(0)) & vbNullChar)
            ' Slot 32 is D13-6. Decoding gives 32 \ 13 = 2, which is D13 under this group's
            ' positions, and member 6.
            kj_errmsg_item_info_se.Item(570, 32).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D13-6".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(570, 33).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D13-7".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(570, 34).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D13-8".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(570, 35).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D13-9".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(570, 36).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D13-10".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(570, 37).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D13-11".PadRight(7, ChrW(0)) & vbNullChar)
            ' Slot 38, D13-12, closes position 2, from 2 × 13 + 12 = 38.
            kj_errmsg_item_info_se.Item(570, 38).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D13-12".PadRight(7, ChrW(0)) & vbNullChar)
            ' Slot 39 is D15-0, from 3 × 13 + 0 = 39. D_14 is skipped, so the label number rises
            ' by two while the position rises by one.
            kj_errmsg_item_info_se.Item(570, 39).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D15-0".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(570, 40).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D15-1".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(570, 41).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D15-2".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(570, 42).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D15-3".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(570, 43).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D15-4".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(570, 44).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D15-5".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(570, 45).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D15-6".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(570, 46).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D15-7".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(570, 47).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D15-8".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(570, 48).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D15-9".PadRight(7, ChrW(0)) & vbNullChar)
            ' Slot 49 is D15-10, from 3 × 13 + 10 = 49, and its six-character label still encodes
            ' to 8 bytes.
            kj_errmsg_item_info_se.Item(570, 49).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D15-10".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(570, 50).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D15-11".PadRight(7, ChrW(0)) & vbNullChar)
            ' Slot 51, D15-12, closes position 3, from 3 × 13 + 12 = 51.
            kj_errmsg_item_info_se.Item(570, 51).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D15-12".PadRight(7, ChrW(0)) & vbNullChar)
            ' Slot 52 is D16-0, from 4 × 13 + 0 = 52, for member 0's D_16.
            kj_errmsg_item_info_se.Item(570, 52).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D16-0".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(570, 53).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D16-1".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(570, 54).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D16-2".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(570, 55).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D16-3".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(570, 56).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D16-4".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(570, 57).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D16-5".PadRight(7, ChrW(0)) & vbNullChar)
            ' Slot 58 is D16-6. Decoding gives 58 \ 13 = 4, which is D16, and 58 Mod 13 = 6.
            kj_errmsg_item_info_se.Item(570, 58).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D16-6".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(570, 59).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D16-7".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(570, 60).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D16-8".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(570, 61).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D16-9".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(570, 62).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D16-10".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(570, 63).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D16-11".PadRight(7, ChrW(0)) & vbNullChar)
            ' Slot 64, D16-12, closes position 4, from 4 × 13 + 12 = 64.
            kj_errmsg_item_info_se.Item(570, 64).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D16-12".PadRight(7, ChrW(0)) & vbNullChar)
            ' Slot 65 is D17-0, from 5 × 13 + 0 = 65, for member 0's D_17.
            kj_errmsg_item_info_se.Item(570, 65).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D17-0".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(570, 66).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D17-1".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(570, 67).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D17-2".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(570, 68).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D17-3".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(570, 69).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D17-4".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(570, 70).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D17-5".PadRight(7, ChrW(0)) & vbNullChar)
            ' Slot 71 is D17-6, from 5 × 13 + 6 = 71.
            kj_errmsg_item_info_se.Item(570, 71).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D17-6".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(570, 72).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D17-7".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(570, 73).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D17-8".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(570, 74).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D17-9".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(570, 75).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D17-10".PadRight(7, ChrW(0)) & vbNullChar)
            kj_errmsg_item_info_se.Item(570, 76).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D17-11".PadRight(7, ChrW(0)) & vbNullChar)
            ' Slot 77 is the last of 78 labels, so Item must accept index 77 for entry 570,
            ' thirteen fewer than entry 569 needs.
            kj_errmsg_item_info_se.Item(570, 77).Item_no = System.Text.Encoding.GetEncoding(932).GetBytes("D17-12".PadRight(7, ChrW(0)) & vbNullChar)

            ' A fresh 2-byte array replaces Err_Flg for entry 570, as for entries 567 and 569.
            ' Only entry 568 writes a single byte into its existing array, so its flag keeps
            ' whatever length that array already had.
            kj_errmsg_info_se.Err_Renamed(570).Err_Flg = System.Text.Encoding.GetEncoding(932).GetBytes("1".PadRight(1, ChrW(0)) & vbNullChar)
            ' Unlike the earlier groups, this one returns at once. It is currently the last group,
            ' so the result is the same as falling through. Any group placed after it, however,
            ' would be skipped whenever entry 570 fails.
            Return (False)

        End If

        ' Keeps normal flow out of ErrorProc. The result is whatever the groups above have left in
        ' SE_chkSetaiSixth.
        Exit Function
' This is reached only through the On Error jump. While control is here the handler is active, and
' leaving by Return ends it and clears the error.
ErrorProc:
        ' Any runtime error in the checks, label encoding or array indexing lands here. Groups
        ' already flagged keep their flags, and groups after the failing statement are never
        ' checked. The error is reported only through err_no_000 and entry 0, and its details are
        ' not kept.
        datacheck_se_errors.err_no_000 = "1"
        ' If this line raises an error itself, for example when code page 932 cannot be obtained,
        ' the active handler cannot catch an error raised inside it. The error then passes to the
        ' caller with err_no_000 already set.
        kj_errmsg_info_se.Err_Renamed(0).Err_Flg = System.Text.Encoding.GetEncoding(932).GetBytes("1".PadRight(1, ChrW(0)) & vbNullChar)
        ' An error always counts as a failed check, even if no group had failed before it.
        Return (False)

    End Function
End Module
