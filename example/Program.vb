Imports kj_HokensyaMenu_v23
Imports gl_SLCommon32.ClsVariable

' Plays the menu program's part: loads the master tables and settings, runs the data
' checks on sample input and prints each input with its result.
Module Program

    Sub Main()
        LoadMasters()
        CodeAndDateChecks()
    End Sub

    ' The code master rows and the five eras, as the menu program loads them.
    Sub LoadMasters()
        Dim rows As String() = {"todoufuken_cd", "13", "todoufuken_cd", "27", "sex", "1", "sex", "2",
                                "s_zoku_kbn", "01", "s_work_kbn2", "1"}
        Dim tbl As New TBL_MAS_CODE_TBL
        tbl.code_num = rows.Length \ 2
        ReDim tbl.Code(tbl.code_num)
        For i As Integer = 0 To tbl.code_num - 1
            tbl.Code(i).col_name = rows(2 * i) & Chr(0)
            tbl.Code(i).Code = rows(2 * i + 1) & Chr(0)
        Next
        kj_DataChkCommon.gl_mas_code_tbl = tbl

        Dim cal As New TBL_MAS_CALENDER_INFO
        cal.era_num = 5
        ReDim cal.era(5)
        For i As Integer = 0 To 4
            cal.era(i).output_cd = CStr(i + 1) & Chr(0)
        Next
        kj_DataChkCommon.gl_mas_calender_info = cal

        kj_HFVariable_v09.kj_strIniValNendoW = "6"
        kj_HFVariable_v09.kj_strIniValNengo = "5"
    End Sub

    Sub Show(name As String, input As String, ok As Boolean)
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
        For Each birth As String() In {New String() {"3", "50", "04"}, New String() {"4", "31", "05"},
                                       New String() {"5", "07", "01"}}
            Show("kj_ChkBirth", Join(birth, "/"), kj_DataChkCommon.kj_ChkBirth(birth(0), birth(1), birth(2)))
        Next
        For Each text As String In {"1200", "12.00"}
            Show("kj_ChkPeriod", text, kj_DataChkCommon.kj_ChkPeriod(text))
        Next
    End Sub

End Module
