Imports kj_HokensyaMenu_v23
Imports gl_SLCommon32.ClsVariable
Imports kj_HokensyaMenu_v23.kj_HFVariable_v09

<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>

' Fills the shared master tables and settings the way the menu program does before it
' runs a check. Every text field ends with Chr(0), where the checks cut it.
Module Fixtures

    Sub LoadCodes(ParamArray rows As String())
        Dim tbl As New TBL_MAS_CODE_TBL
        tbl.code_num = rows.Length \ 2
        ReDim tbl.Code(tbl.code_num)
        For i As Integer = 0 To tbl.code_num - 1
            tbl.Code(i).col_name = rows(2 * i) & Chr(0)
            tbl.Code(i).Code = rows(2 * i + 1) & Chr(0)
        Next
        kj_DataChkCommon.gl_mas_code_tbl = tbl
    End Sub

    Sub LoadEras(ParamArray codes As String())
        Dim cal As New TBL_MAS_CALENDER_INFO
        cal.era_num = codes.Length
        ReDim cal.era(codes.Length)
        For i As Integer = 0 To codes.Length - 1
            cal.era(i).output_cd = codes(i) & Chr(0)
        Next
        kj_DataChkCommon.gl_mas_calender_info = cal
    End Sub

    Sub LoadSettings(nendoW As String, nengo As String)
        LoadEras("1", "2", "3", "4", "5")
        kj_HFVariable_v09.kj_strIniValNendoW = nendoW
        kj_HFVariable_v09.kj_strIniValNengo = nengo
    End Sub

    ReadOnly Sjis As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)

    ' The code master, settings, error tables, insurer table and settings screen that the
    ' insurer and household checks read. Every error row's kind is "1" for user type 1 and
    ' "2" for user type 2.
    Sub LoadCheckTables()
        LoadSettings("6", "5")
        LoadCodes("todoufuken_cd", "13", "s_hokensya_kbn", "01", "hihokensya_kibo", "1", "s_keigen_setai_kbn2", "1",
                  "s_work_kbn2", "1", "s_fuka_keika_kbn", "0", "s_tanki_kofu_kbn", "0", "s_hiho_kbn", "1",
                  "s_hiho_kbn", "2", "s_zoku_kbn", "0", "s_zoku_kbn", "1", "sex", "1", "sex", "2",
                  "s_syotoku_umu", "2", "s_syotoku_kind_kbn", "1")
        kj_strIniUserType = "1"
        kj_strIniValUsedYear = "202407"
        kj_strIniValIryoFuka = "650000" : kj_strIniValIryoFukaLast = "650000"
        kj_strIniValKaigoFuka = "170000" : kj_strIniValKaigoFukaLast = "170000"
        kj_strIniValKokiFuka = "240000" : kj_strIniValKokiFukaLast = "220000"
        kj_strIniValKeigen5Wari = "295000" : kj_strIniValKeigen2Wari = "545000"

        kj_errmsg_info_hs.Initialize(kj_ERR_ROW_MAX_HS)
        kj_errmsg_info_hs.Err_num = kj_ERR_ROW_MAX_HS + 1
        kj_errmsg_item_info_hs.Initialize(kj_ITEM_ROW_MAX_HS, kj_ITEM_COL_MAX_HS)
        kj_errmsg_info_se.Initialize(kj_ERR_ROW_MAX_SE)
        kj_errmsg_info_se.Err_num = kj_ERR_ROW_MAX_SE + 1
        For row As Integer = 0 To kj_ERR_ROW_MAX_SE
            kj_errmsg_info_se.Err_Renamed(row).Err_Knd = Sjis.GetBytes("012")
        Next
        kj_errmsg_item_info_se.Initialize(kj_ITEM_ROW_MAX_SE, kj_ITEM_COL_MAX_SE)

        kj_hoken_tbl_rec.hoken_num = 1
        ReDim kj_hoken_tbl_rec.dat(0)
        kj_hoken_tbl_rec.dat(0).hoken_cod = Sjis.GetBytes("13123456" & vbNullChar)
        kj_hoken_tbl_rec.dat(0).gun_no = "1"
        kj_HokensyaMenu_v23.My.MyProject.Forms.frmConfig.cmbTodoufuken.Text = "13 東京都"
        kj_HokensyaMenu_v23.My.MyProject.Forms.frmConfig.cmbUser.Text = "1 保険者"
        kj_HokensyaMenu_v23.My.MyProject.Forms.frmConfig.txtHokensyaNo.Text = "123456"
    End Sub

    ' A record with every field set to blankValue, then the "name=value" pairs of spec.
    Function Fill(Of T)(blankValue As String, spec As String) As T
        Dim boxed As ValueType = DirectCast(Activator.CreateInstance(GetType(T)), ValueType)
        For Each f In GetType(T).GetFields()
            f.SetValue(boxed, If(f.FieldType Is GetType(String), CObj(blankValue), blankValue.ToCharArray))
        Next
        For Each pair In spec.Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
            Dim f = GetType(T).GetField(pair.Split("="c)(0))
            Dim value = pair.Split("="c)(1)
            f.SetValue(boxed, If(f.FieldType Is GetType(String), CObj(value), value.ToCharArray))
        Next
        Return DirectCast(CObj(boxed), T)
    End Function

    ' An insurer summary record that passes, changed by spec.
    Sub LoadInsurer(Optional spec As String = "")
        kj_hs_details_rec = Fill(Of kj_hs_details_format)("0", "H_01=13 H_02=005 H_03=01 H_04=60000 H_05=40000 H_06=100000 " &
            "H_07=30000 K_01=100 I_01=60 T_01=40 K_16=100 I_16=60 T_16=40 " & spec)
    End Sub

    ' A household of two members that passes; detail, header and members changed by the specs.
    Sub LoadHousehold(Optional spec As String = "", Optional headSpec As String = "A_22=02 A_23=00002000000",
                      Optional member0 As String = "", Optional member1 As String = "")
        kj_se_details_rec = Fill(Of se_details_format)("", "A_01=13 A_02=201 A_03=1 A_04=1 A_05=000001 A_06=2 A_07=1 " &
            "A_08=1 A_09=1 A_11=1 A_20=0 A_21=0 B_43=1000 B_45=1000 B_49=1000 E_43=1000 E_45=1000 E_49=1000 D_00=02 " & spec)
        kj_header_rec = Fill(Of header_rec)("", headSpec)
        kj_se_private_rec(0) = Fill(Of se_private_format)("", "SETAI_REC_NO=0000000001 D_02=1 D_03=0 D_04=1 D_05=40604 D_06=2 D_18=1 " & member0)
        kj_se_private_rec(1) = Fill(Of se_private_format)("", "SETAI_REC_NO=0000000001 D_02=1 D_03=1 D_04=2 D_05=40805 D_06=2 D_18=1 " & member1)
    End Sub

    ' The flag of a row of an error table, and the item codes written for that row.
    Function Flag(info As kj_errmsg_info_format, row As Integer) As String
        Return Sjis.GetString(info.Err_Renamed(row).Err_Flg).Split(Chr(0))(0)
    End Function

    Function Item(items As kj_errmsg_item_info_format, row As Integer, col As Integer) As String
        Return Sjis.GetString(items.Item(row, col).Item_no).Split(Chr(0))(0)
    End Function

End Module
