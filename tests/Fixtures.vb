Imports kj_HokensyaMenu_v23
Imports gl_SLCommon32.ClsVariable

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

End Module
