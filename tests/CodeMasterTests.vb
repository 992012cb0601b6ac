Imports kj_HokensyaMenu_v23
Imports Xunit

''' <summary>
''' Tests the code-master lookups, where each check is expected to match its argument only against
''' codes under its own column of gl_mas_code_tbl. LoadCodes replaces that table for every case.
''' </summary>
Public Class CodeMasterTests

    ' Each code check and the code-master column it looks its code up under.
    Private Shared ReadOnly Checks As New Dictionary(Of String, Func(Of String, Boolean)) From {
        {"todoufuken_cd", Function(s) kj_DataChkCommon.kj_ChkTodoufuken(s)},
        {"s_hokensya_kbn", Function(s) kj_DataChkCommon.kj_ChkHokensyaKbn(s)},
        {"s_hiho_kbn", Function(s) kj_DataChkCommon.kj_ChkHiHokensyaKbn(s)},
        {"hihokensya_kibo", Function(s) kj_DataChkCommon.kj_ChkGunNo(s)},
        {"s_zoku_kbn", Function(s) kj_DataChkCommon.kj_ChkZokugara(s)},
        {"sex", Function(s) kj_DataChkCommon.kj_ChkSex(s)},
        {"s_keigen_setai_kbn2", Function(s) kj_DataChkCommon.kj_ChkKeigenSetai(s)},
        {"s_work_kbn2", Function(s) kj_DataChkCommon.kj_ChkWorkKbn(s)},
        {"s_fuka_keika_kbn", Function(s) kj_DataChkCommon.kj_ChkKeikaSochi(s)},
        {"s_tanki_kofu_kbn", Function(s) kj_DataChkCommon.kj_ChkTankiKofu(s)},
        {"s_syotoku_umu", Function(s) kj_DataChkCommon.kj_ChkSyotokuUmu(s)},
        {"s_syotoku_kind_kbn", Function(s) kj_DataChkCommon.kj_ChkSyotokuKind(s)}
    }

    <Fact>
    Public Sub EachCheckAcceptsOnlyTheCodesListedUnderItsOwnColumn()
        ' LoadCodes replaces the whole master on each pass, so every check sees just two rows. "7"
        ' passing against the stored " 7 " shows that surrounding spaces and the trailing Chr(0)
        ' are dropped before comparing.
        For Each col In Checks.Keys
            ' "7" is listed under this column (padded, as the master holds it), "8" only under another one.
            LoadCodes("other_col", "8", col, " 7 ")
            Assert.True(Checks(col)("7"), col & " listed")
            Assert.False(Checks(col)("9"), col & " unlisted")
            Assert.False(Checks(col)("8"), col & " under another column")
        Next
        ' kj_ChkWorkKbnNoSpace looks under s_work_kbn2, the same column as kj_ChkWorkKbn.
        LoadCodes("s_work_kbn2", "3")
        Assert.True(kj_DataChkCommon.kj_ChkWorkKbnNoSpace("3"))
        Assert.False(kj_DataChkCommon.kj_ChkWorkKbnNoSpace("4"))
    End Sub

    <Fact>
    Public Sub ABlankRelationshipOrWorkKindPassesOnlyWhereBlanksAreAllowed()
        LoadCodes("s_zoku_kbn", "1", "s_work_kbn2", "1")
        ' Chr(0) is expected to read as blank, since the checks cut text at it.
        For Each blank In {"", " ", Chr(0)}
            Assert.True(kj_DataChkCommon.kj_ChkZokugara(blank))
            Assert.True(kj_DataChkCommon.kj_ChkWorkKbn(blank))
            ' A blank fails the no-space and sex checks but passes the relationship and work-kind
            ' checks.
            Assert.False(kj_DataChkCommon.kj_ChkWorkKbnNoSpace(blank))
            Assert.False(kj_DataChkCommon.kj_ChkSex(blank))
        Next
        ' A blank code in the master itself lets the no-space check pass a blank too.
        LoadCodes("s_work_kbn2", " ")
        Assert.True(kj_DataChkCommon.kj_ChkWorkKbnNoSpace(""))
    End Sub

    <Fact>
    Public Sub AnEmptyCodeMasterFailsEveryNonBlankCode()
        ' With no arguments code_num is 0, so no row is searched.
        LoadCodes()
        Assert.False(kj_DataChkCommon.kj_ChkTodoufuken("13"))
        Assert.False(kj_DataChkCommon.kj_ChkZokugara("1"))
    End Sub

End Class
