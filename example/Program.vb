Imports kj_HokensyaMenu_v23
Imports gl_SLCommon32.ClsVariable

' Plays the menu program's part: loads the master tables and settings, runs the data
' checks on sample input and prints each input with its result.
Module Program

    ''' <summary>
    ''' The steps run in this order because each one reads shared state set earlier: the masters and
    ''' settings come before the code checks, and the error tables come before the insurer,
    ''' household and counter steps.
    ''' </summary>
    Sub Main()
        LoadMasters()
        CodeAndDateChecks()
        LoadErrorTables()
        InsurerCheck()
        HouseholdCheck()
        SurveyDataFile()
        UnionCounters()
    End Sub

    ' The code master rows and the five eras, as the menu program loads them.
    Sub LoadMasters()
        ' These are column name and code pairs, read two at a time below. The 34 strings make 17
        ' rows, and a name such as s_zoku_kbn or s_hiho_kbn may appear with several codes.
        Dim rows As String() = {"todoufuken_cd", "13", "todoufuken_cd", "27", "sex", "1", "sex", "2",
                                "s_zoku_kbn", "01", "s_work_kbn2", "1", "s_hokensya_kbn", "01",
                                "hihokensya_kibo", "1", "s_keigen_setai_kbn2", "1", "s_fuka_keika_kbn", "0",
                                "s_tanki_kofu_kbn", "0", "s_hiho_kbn", "1", "s_hiho_kbn", "2", "s_zoku_kbn", "0",
                                "s_zoku_kbn", "1", "s_syotoku_umu", "2", "s_syotoku_kind_kbn", "1"}
        Dim tbl As New TBL_MAS_CODE_TBL
        ' Integer division gives 34 \ 2 = 17, so an odd count would drop its last unpaired name.
        tbl.code_num = rows.Length \ 2
        ' ReDim takes the upper bound, so Code gets 18 elements (0 to 17). The loop fills 0 to 16
        ' and leaves the last one at its default.
        ReDim tbl.Code(tbl.code_num)
        For i As Integer = 0 To tbl.code_num - 1
            ' Both the column name and the code end in Chr(0), the same NUL-terminated form given
            ' to the era codes below.
            tbl.Code(i).col_name = rows(2 * i) & Chr(0)
            tbl.Code(i).Code = rows(2 * i + 1) & Chr(0)
        Next
        kj_DataChkCommon.gl_mas_code_tbl = tbl

        Dim cal As New TBL_MAS_CALENDER_INFO
        cal.era_num = 5
        ' As with Code, era gets six elements, while era_num 5 limits kj_ChkBirthSub's search to
        ' indices 0 to 4.
        ReDim cal.era(5)
        For i As Integer = 0 To 4
            ' The era codes are "1" to "5", each followed by a NUL. kj_ChkBirthSub compares only
            ' the text before the first NUL, and without one its Left call would get a length of
            ' -1 and fail.
            cal.era(i).output_cd = CStr(i + 1) & Chr(0)
        Next
        kj_DataChkCommon.gl_mas_calender_info = cal

        ' kj_ChkBirthSub caps Reiwa (era 5) years at this value, so years 1 to 6 pass, and year 6
        ' itself takes only months 1 to 9.
        kj_HFVariable_v09.kj_strIniValNendoW = "6"
        ' kj_ChkBirthSub takes its Heisei current-year branch only when the input era equals this
        ' value, so with "5" that branch never applies to era "4".
        kj_HFVariable_v09.kj_strIniValNengo = "5"
    End Sub

    Sub Show(name As String, input As String, ok As Boolean)
        ' The input is bracketed so that blanks such as " " stay visible in the output.
        Console.WriteLine("{0,-22} {1,-12} {2}", name, "[" & input & "]", If(ok, "OK", "NG"))
    End Sub

    Sub CodeAndDateChecks()
        Console.WriteLine("== code master, birth date and period checks ==")
        For Each code As String In {"13", "99"}
            Show("kj_ChkTodoufuken", code, kj_DataChkCommon.kj_ChkTodoufuken(code))
        Next
        For Each code As String In {"2", "3"}
            Show("kj_ChkSex", code, kj_DataChkCommon.kj_ChkSex(code))
        Next
        For Each code As String In {"01", " "}
            Show("kj_ChkZokugara", code, kj_DataChkCommon.kj_ChkZokugara(code))
        Next
        For Each code As String In {" ", "1"}
            Show("kj_ChkWorkKbnNoSpace", code, kj_DataChkCommon.kj_ChkWorkKbnNoSpace(code))
        Next
        ' Under kj_ChkBirthSub's ranges with the settings above, era 3 year 50 lies within 1 to
        ' 64, era 4 year 31 is the last Heisei year, and era 5 year 07 exceeds the configured 6.
        For Each birth As String() In {New String() {"3", "50", "04"}, New String() {"4", "31", "05"},
                                       New String() {"5", "07", "01"}}
            Show("kj_ChkBirth", Join(birth, "/"), kj_DataChkCommon.kj_ChkBirth(birth(0), birth(1), birth(2)))
        Next
        ' kj_ChkPeriod rejects any text that holds a period, so "1200" passes and "12.00" fails.
        For Each text As String In {"1200", "12.00"}
            Show("kj_ChkPeriod", text, kj_DataChkCommon.kj_ChkPeriod(text))
        Next
    End Sub

    ' The error tables (rows in use and each row's kind per user type), the settings of the
    ' insurer and household checks, the insurer table and the settings screen.
    Sub LoadErrorTables()
        kj_HFVariable_v09.kj_errmsg_info_hs.Initialize(kj_HFVariable_v09.kj_ERR_ROW_MAX_HS)
        ' Err_num is the maximum plus one, so loops over 0 To Err_num - 1, as in the error
        ' counters, reach every row from 0 through the maximum.
        kj_HFVariable_v09.kj_errmsg_info_hs.Err_num = kj_HFVariable_v09.kj_ERR_ROW_MAX_HS + 1
        kj_HFVariable_v09.kj_errmsg_item_info_hs.Initialize(kj_HFVariable_v09.kj_ITEM_ROW_MAX_HS, kj_HFVariable_v09.kj_ITEM_COL_MAX_HS)
        kj_HFVariable_v09.kj_errmsg_info_se.Initialize(kj_HFVariable_v09.kj_ERR_ROW_MAX_SE)
        kj_HFVariable_v09.kj_errmsg_info_se.Err_num = kj_HFVariable_v09.kj_ERR_ROW_MAX_SE + 1
        ' Err_Knd(user type): user type 1 gets an error ("1"), user type 2 a warning ("2").
        For row As Integer = 0 To kj_HFVariable_v09.kj_ERR_ROW_MAX_SE
            ' Code page 932 gives one byte per ASCII character, so the three bytes map user types
            ' 0, 1 and 2 to "0", "1" and "2". Every row gets the same kinds.
            kj_HFVariable_v09.kj_errmsg_info_se.Err_Renamed(row).Err_Knd = System.Text.Encoding.GetEncoding(932).GetBytes("012")
        Next
        kj_HFVariable_v09.kj_errmsg_item_info_se.Initialize(kj_HFVariable_v09.kj_ITEM_ROW_MAX_SE, kj_HFVariable_v09.kj_ITEM_COL_MAX_SE)

        kj_HFVariable_v09.kj_strIniUserType = "1"
        kj_HFVariable_v09.kj_strIniValUsedYear = "202407"
        kj_HFVariable_v09.kj_strIniValIryoFuka = "650000"
        kj_HFVariable_v09.kj_strIniValKaigoFuka = "170000"
        kj_HFVariable_v09.kj_strIniValKokiFuka = "240000"
        kj_HFVariable_v09.kj_strIniValIryoFukaLast = "650000"
        kj_HFVariable_v09.kj_strIniValKaigoFukaLast = "170000"
        kj_HFVariable_v09.kj_strIniValKokiFukaLast = "220000"
        kj_HFVariable_v09.kj_strIniValKeigen5Wari = "295000"
        kj_HFVariable_v09.kj_strIniValKeigen2Wari = "545000"

        ' The insurer table: prefecture 13, insurer number 123456, group number 1.
        kj_HFVariable_v09.kj_hoken_tbl_rec.hoken_num = 1
        ' The array gets one element, index 0, matching hoken_num = 1.
        ReDim kj_HFVariable_v09.kj_hoken_tbl_rec.dat(0)
        kj_HFVariable_v09.kj_hoken_tbl_rec.dat(0).hoken_cod = System.Text.Encoding.GetEncoding(932).GetBytes("13123456" & vbNullChar)
        kj_HFVariable_v09.kj_hoken_tbl_rec.dat(0).gun_no = "1"

        ' The settings screen: prefecture, user type 1 and the insurer number typed in.
        kj_HokensyaMenu_v23.My.MyProject.Forms.frmConfig.cmbTodoufuken.Text = "13 東京都"
        kj_HokensyaMenu_v23.My.MyProject.Forms.frmConfig.cmbUser.Text = "1 保険者"
        kj_HokensyaMenu_v23.My.MyProject.Forms.frmConfig.txtHokensyaNo.Text = "123456"
    End Sub

    Sub ShowFlags(title As String, info As kj_HFVariable_v09.kj_errmsg_info_format, items As kj_HFVariable_v09.kj_errmsg_item_info_format)
        Dim sjis = System.Text.Encoding.GetEncoding(932)
        For row As Integer = 0 To info.Err_num - 1
            ' This takes the text before the first NUL. Unlike the error counters, it does not
            ' trim, and a field without a NUL yields its whole text.
            Dim flag As String = sjis.GetString(info.Err_Renamed(row).Err_Flg).Split(Chr(0))(0)
            ' Rows flagged "0" are skipped, and any other flag text is printed.
            If flag <> "0" Then
                Dim names As New List(Of String)
                ' The item table may have fewer rows than the error table, so rows past its first
                ' bound print with no item names.
                If row <= items.Item.GetUpperBound(0) Then
                    For col As Integer = 0 To items.Item.GetUpperBound(1)
                        ' Columns whose Item_no is Nothing are skipped, so unused slots add no
                        ' names.
                        If items.Item(row, col).Item_no IsNot Nothing Then names.Add(sjis.GetString(items.Item(row, col).Item_no).Split(Chr(0))(0))
                    Next
                End If
                Console.WriteLine("  {0} row {1,3} flag {2} {3}", title, row, flag, Join(names.ToArray, " "))
            End If
        Next
    End Sub

    Sub InsurerCheck()
        Console.WriteLine("== insurer summary check ==")
        Dim rec As New kj_HFVariable_v09.kj_hs_details_format
        With rec
            .H_01 = "13" : .H_02 = "005" : .H_03 = "01"
            .H_04 = "60000" : .H_05 = "40000" : .H_06 = "100000" : .H_07 = "30000"
            ' The figures add up: K_01 100 = I_01 60 + T_01 40, the same holds for row 16, and
            ' H_04 60000 + H_05 40000 = H_06 100000. The other listed rows are zero, and K_20 is
            ' left empty.
            .K_01 = "100" : .I_01 = "60" : .T_01 = "40"
            .K_02 = "0" : .K_03 = "0" : .K_04 = "0" : .K_05 = "0" : .K_06 = "0" : .K_07 = "0" : .K_08 = "0"
            .K_09 = "0" : .K_10 = "0" : .K_11 = "0" : .K_12 = "0" : .K_13 = "0" : .K_14 = "0" : .K_15 = "0"
            .I_02 = "0" : .I_03 = "0" : .I_04 = "0" : .I_05 = "0" : .I_06 = "0" : .I_07 = "0" : .I_08 = "0"
            .I_09 = "0" : .I_10 = "0" : .I_11 = "0" : .I_12 = "0" : .I_13 = "0" : .I_14 = "0" : .I_15 = "0"
            .T_02 = "0" : .T_03 = "0" : .T_04 = "0" : .T_05 = "0" : .T_06 = "0" : .T_07 = "0" : .T_08 = "0"
            .T_09 = "0" : .T_10 = "0" : .T_11 = "0" : .T_12 = "0" : .T_13 = "0" : .T_14 = "0"
            .K_16 = "100" : .I_16 = "60" : .T_16 = "40" : .K_17 = "0" : .K_18 = "0" : .K_19 = "0" : .K_20 = ""
        End With
        ' HS_chkHokensyaCU takes no arguments, so the record reaches it only through this shared
        ' variable, which must be set first.
        kj_HFVariable_v09.kj_hs_details_rec = rec
        Dim ok As Boolean = kj_DataChkCommon.HS_chkHokensyaCU()
        Console.WriteLine("HS_chkHokensyaCU {0}  count {1}  kind {2}", ok, kj_DataChkCommon.HS_getHokensyaErrCnt(), kj_DataChkCommon.HS_getHokensyaErrKind())
        ShowFlags("hs", kj_HFVariable_v09.kj_errmsg_info_hs, kj_HFVariable_v09.kj_errmsg_item_info_hs)
    End Sub

    Function C(text As String) As Char()
        ' This turns text into the Char() form that header and household fields hold. C("") gives
        ' an empty array rather than Nothing.
        Return text.ToCharArray
    End Function

    Sub HouseholdCheck()
        Console.WriteLine("== household record check ==")
        Dim head As New kj_HFVariable_v09.header_rec
        ' These are the same values SurveyLine writes at header positions 38 and 40, two and
        ' eleven characters long, which are the widths SE_All_Details_Get reads for A_22 and A_23.
        head.A_22 = C("02") : head.A_23 = C("00002000000")
        ' SE_All_Details_Get parses each file header into a local only, so this header stays in
        ' place during the survey checks too.
        kj_HFVariable_v09.kj_header_rec = head

        Dim rec As New kj_HFVariable_v09.se_details_format
        With rec
            .A_01 = C("13") : .A_02 = C("201") : .A_03 = C("1") : .A_04 = C("1") : .A_05 = C("000001")
            .A_06 = C("2") : .A_07 = C("1") : .A_08 = C("1") : .A_09 = C("1") : .A_11 = C("1")
            .A_13 = C("") : .A_14 = C("") : .A_15 = C("") : .A_16 = C("") : .A_18 = C("") : .A_19 = C("")
            .A_20 = C("0") : .A_21 = C("0") : .A_17 = C("")
            .B_41 = C("") : .B_42 = C("") : .B_43 = C("1000") : .B_44 = C("") : .B_45 = C("1000") : .B_46 = C("")
            .B_47 = C("") : .B_48 = C("") : .B_49 = C("1000") : .B_50 = C("") : .B_51 = C("")
            .C_41 = C("") : .C_42 = C("") : .C_43 = C("") : .C_44 = C("") : .C_45 = C("") : .C_46 = C("")
            .C_47 = C("") : .C_48 = C("") : .C_49 = C("")
            .E_41 = C("") : .E_42 = C("") : .E_43 = C("1000") : .E_44 = C("") : .E_45 = C("1000") : .E_46 = C("")
            .E_47 = C("") : .E_48 = C("") : .E_49 = C("1000") : .E_50 = C("")
            ' D_00 "02" equals the header's A_22 above, and SurveyLine writes the same value at
            ' detail position 367.
            .D_00 = C("02")
        End With
        kj_HFVariable_v09.kj_se_details_rec = rec

        ' Each member has eight fields in the order assigned below: SETAI_REC_NO, then D_02 to
        ' D_08. Both members share record number 0000000001, differ in D_03, D_04 and D_05, and
        ' leave D_07 and D_08 empty.
        Dim members = {New String() {"0000000001", "1", "0", "1", "40604", "2", "", ""},
                       New String() {"0000000001", "1", "1", "2", "40805", "2", "", ""}}
        For i As Integer = 0 To 1
            ' With on the array element writes into the shared array in place. kj_se_private_rec
            ' must already hold at least two elements, since it is not resized here.
            With kj_HFVariable_v09.kj_se_private_rec(i)
                .SETAI_REC_NO = C(members(i)(0)) : .D_02 = C(members(i)(1)) : .D_03 = C(members(i)(2))
                .D_04 = C(members(i)(3)) : .D_05 = C(members(i)(4)) : .D_06 = C(members(i)(5))
                .D_07 = C(members(i)(6)) : .D_08 = C(members(i)(7))
                .D_12 = C("") : .D_13 = C("") : .D_15 = C("") : .D_16 = C("") : .D_17 = C("") : .D_18 = C("1")
            End With
        Next

        ' Like the insurer check, this call takes no arguments and works from the shared records
        ' set above.
        Dim ok As Boolean = kj_DataChkCommon.SE_chkSetaiCU()
        Console.WriteLine("SE_chkSetaiCU {0}", ok)
        ShowFlags("se", kj_HFVariable_v09.kj_errmsg_info_se, kj_HFVariable_v09.kj_errmsg_item_info_se)
    End Sub

    ' One line of the survey data file: 50 header characters, then the detail; each field is
    ' put at its position (1-based) in the part it belongs to.
    Function SurveyLine(recordNo As String, deleted As Boolean, a21 As String) As String
        ' Both buffers start as spaces, so every position not written below stays blank. The line
        ' totals 50 + 418 = 468 characters.
        Dim head As Char() = Space(50).ToCharArray
        Dim detail As Char() = Space(418).ToCharArray
        ' Each entry is a buffer, a 1-based position and a text. For example, recordNo at header 5
        ' fills positions 5 to 14 (H_Record), and the deleted flag at 36 is H_Del_flg. The
        ' 19-character detail text fills A_01 to A_11, and "0" & a21 at 56 gives A_20 and A_21.
        For Each field In {New Object() {head, 1, "2024"}, New Object() {head, 5, recordNo}, New Object() {head, 36, If(deleted, "1", "0")},
                           New Object() {head, 38, "02"}, New Object() {head, 40, "00002000000"},
                           New Object() {detail, 1, "13" & "201" & "01" & "1" & "000001" & "21111"}, New Object() {detail, 56, "0" & a21},
                           New Object() {detail, 82, "     1000"}, New Object() {detail, 100, "        1000"}, New Object() {detail, 152, "     1000"},
                           New Object() {detail, 195, "     1000"}, New Object() {detail, 213, "        1000"}, New Object() {detail, 265, "     1000"},
                           New Object() {detail, 367, "02"}}
            ' CopyTo takes a 0-based index, hence the -1. A text running past its buffer's end
            ' raises an error.
            CStr(field(2)).ToCharArray.CopyTo(DirectCast(field(0), Char()), CInt(field(1)) - 1)
        Next
        ' The detail starts at line position 51, where SE_All_Details_Get's Mid(strLine, 51, 418)
        ' begins.
        Return New String(head) & New String(detail)
    End Function

    Sub SurveyDataFile()
        Console.WriteLine("== survey data file ==")
        Dim dir As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "kjHokensyaMenuv23.Example")
        ' CreateDirectory does nothing if the folder exists, so reruns reuse it and the file below
        ' is overwritten.
        System.IO.Directory.CreateDirectory(dir)
        ' With "1", SE_All_Details_Get builds its path from kj_strIniDatDir, not
        ' kj_strIniInDatDir.
        kj_HFVariable_v09.kj_strIniValUserKbn = "1"
        kj_HFVariable_v09.kj_strIniDatDir = dir
        kj_HFVariable_v09.kj_strTargetCyosaDat = "cyosa.dat"
        ' These name the program and the log file that SE_All_Details_Get passes to its error
        ' logger on a runtime error.
        kj_HFVariable_v09.kj_strIniPgName = "kjHokensyaMenuv23.Example"
        kj_HFVariable_v09.kj_strIniLogDir = dir
        kj_HFVariable_v09.kj_strIniSysLog = "error.log"
        ' Records 1 to 3 are live with A_21 "0", "0" and "1", and record 4 is marked deleted.
        Dim lines As String() = {SurveyLine("0000000001", False, "0"), SurveyLine("0000000002", False, "0"),
                                 SurveyLine("0000000003", False, "1"), SurveyLine("0000000004", True, "0")}
        System.IO.File.WriteAllLines(System.IO.Path.Combine(dir, "cyosa.dat"), lines, System.Text.Encoding.GetEncoding(932))

        ' Trace: record 1 equals the key and is not stored, and record 4 is deleted. With no A_21
        ' list, records 2 and 3 fall to the store-all branch, so UBound is 2.
        Dim ok As Boolean = kj_DataChkCommon.SE_All_Details_Get("0000000001")
        Console.WriteLine("SE_All_Details_Get(""0000000001"") {0}  kept {1}", ok, UBound(kj_HFVariable_v09.kj_se_details_All_rec))
        ' The loop starts at 1 because SE_All_Details_Get leaves index 0 empty.
        For i As Integer = 1 To UBound(kj_HFVariable_v09.kj_se_details_All_rec)
            ' Each kept record is copied into the shared detail record that HouseholdCheck also
            ' fed to SE_chkSetaiCU. The header and member rows still hold HouseholdCheck's values.
            kj_HFVariable_v09.kj_se_details_rec = kj_HFVariable_v09.kj_se_details_All_rec(i)
            ok = kj_DataChkCommon.SE_chkSetaiCU()
            ' The count covers rows flagged "1" or "2". The kind is "1" if any row has "1", else
            ' "2" if any has "2", else "0".
            Console.WriteLine("  kept line {0}: A_21 [{1}]  SE_chkSetaiCU {2}  count {3}  kind {4}", i, New String(kj_HFVariable_v09.kj_se_details_rec.A_21),
                              ok, kj_DataChkCommon.SE_getSetaiErrCnt(), kj_DataChkCommon.SE_getSetaiErrKind())
            ShowFlags("se", kj_HFVariable_v09.kj_errmsg_info_se, kj_HFVariable_v09.kj_errmsg_item_info_se)
        Next
        ' Trace: no record number trims to "", so the key never matches. "1,5" splits into "1" and
        ' "5", only record 3 has A_21 "1", and record 4 is deleted, so UBound is 1.
        ok = kj_DataChkCommon.SE_All_Details_Get("", "1,5")
        Console.WriteLine("SE_All_Details_Get("""", ""1,5"") {0}  kept {1}", ok, UBound(kj_HFVariable_v09.kj_se_details_All_rec))
    End Sub

    Sub UnionCounters()
        Console.WriteLine("== union error counters ==")
        ' There are ten rows, 0 to 9, and all are scanned because Err_num is 10.
        kj_HFVariable_v09.kj_errmsg_info_ki.Initialize(9)
        kj_HFVariable_v09.kj_errmsg_info_ki.Err_num = 10
        ' Each flag ends in a NUL because the counters cut at the first one.
        kj_HFVariable_v09.kj_errmsg_info_ki.Err_Renamed(2).Err_Flg = System.Text.Encoding.GetEncoding(932).GetBytes("2" & vbNullChar)
        kj_HFVariable_v09.kj_errmsg_info_ki.Err_Renamed(7).Err_Flg = System.Text.Encoding.GetEncoding(932).GetBytes("1" & vbNullChar)
        ' Trace: rows 2 and 7 give a count of 2. The kind scan sets "2" at row 2, then stops at
        ' the "1" on row 7, so the kind is "1".
        Console.WriteLine("KI_getKumiaiErrCnt {0}  KI_getKumiaiErrKind {1}", kj_DataChkCommon.KI_getKumiaiErrCnt(), kj_DataChkCommon.KI_getKumiaiErrKind())
    End Sub

End Module
