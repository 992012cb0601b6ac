Imports kj_HokensyaMenu_v23
Imports kj_HokensyaMenu_v23.kj_HFVariable_v09
Imports Xunit

Public Class InsurerCheckTests

    ''' <summary>
    ''' xUnit builds a new instance for every test, so LoadCheckTables runs again before each fact
    ''' and no test depends on what an earlier one loaded.
    ''' </summary>
    Public Sub New()
        LoadCheckTables()
    End Sub

    <Fact>
    Public Sub ARecordThatKeepsEveryRulePassesWithNoFlags()
        ' With no overrides the record is expected to pass: the check returns True, no rows are
        ' counted, and "0" is the kind for no flags at all.
        LoadInsurer()
        Assert.True(kj_DataChkCommon.HS_chkHokensyaCU())
        Assert.Equal(0, kj_DataChkCommon.HS_getHokensyaErrCnt())
        Assert.Equal("0", kj_DataChkCommon.HS_getHokensyaErrKind())
    End Sub

    <Fact>
    Public Sub CodesMissingFromTheCodeMasterAreErrors()
        ' The two bad codes are expected on rows 0 and 2, each naming its item in column 0; one
        ' error anywhere makes the overall kind "1".
        LoadInsurer("H_01=99 H_03=09")
        Assert.False(kj_DataChkCommon.HS_chkHokensyaCU())
        Assert.Equal("1", Flag(kj_errmsg_info_hs, 0))
        Assert.Equal("H01", Item(kj_errmsg_item_info_hs, 0, 0))
        Assert.Equal("1", Flag(kj_errmsg_info_hs, 2))
        Assert.Equal("H03", Item(kj_errmsg_item_info_hs, 2, 0))
        Assert.Equal("1", kj_DataChkCommon.HS_getHokensyaErrKind())
    End Sub

    <Fact>
    Public Sub K16ThatIsNotTheSumOfK01ToK15FlagsRowFiveWithEveryItem()
        ' The sum rule names every item it involves, so row 5 holds K01 to K16 in columns 0 to 15,
        ' and err_no_006 is set as well.
        LoadInsurer("K_16=101")
        Assert.False(kj_DataChkCommon.HS_chkHokensyaCU())
        Assert.Equal("1", New String(kj_DataChkCommon.datachk_hs_errors.err_no_006))
        Assert.Equal("1", Flag(kj_errmsg_info_hs, 5))
        For col As Integer = 0 To 15
            Assert.Equal("K" & (col + 1).ToString("00"), Item(kj_errmsg_item_info_hs, 5, col))
        Next
    End Sub

    <Fact>
    Public Sub ABlankFieldIsOnlyAWarning()
        ' Blank fields flag rows 67 and 121 with "2", yet the check still returns True, so
        ' warnings alone never fail the record.
        LoadInsurer("K_20= H_07=")
        Assert.True(kj_DataChkCommon.HS_chkHokensyaCU())
        Assert.Equal("2", Flag(kj_errmsg_info_hs, 48 + 19))
        Assert.Equal("2", Flag(kj_errmsg_info_hs, 48 + 54))
        Assert.Equal(2, kj_DataChkCommon.HS_getHokensyaErrCnt())
        Assert.Equal("2", kj_DataChkCommon.HS_getHokensyaErrKind())
    End Sub

    <Fact>
    Public Sub TheCountersCountOnlyRowsInUseAndAnErrorOutranksAWarning()
        ' Flags are written directly as null-terminated Shift-JIS bytes, and row 2 is left
        ' unflagged.
        kj_errmsg_info_hs.Err_Renamed(0).Err_Flg = System.Text.Encoding.GetEncoding(932).GetBytes("2" & vbNullChar)
        kj_errmsg_info_hs.Err_Renamed(1).Err_Flg = System.Text.Encoding.GetEncoding(932).GetBytes("1" & vbNullChar)
        kj_errmsg_info_hs.Err_Renamed(3).Err_Flg = System.Text.Encoding.GetEncoding(932).GetBytes("1" & vbNullChar)
        ' Err_num marks rows 0 to 2 as in use, so row 3 is not counted: rows 0 and 1 give a count
        ' of 2, and row 1's "1" outranks row 0's "2".
        kj_errmsg_info_hs.Err_num = 3
        Assert.Equal(2, kj_DataChkCommon.HS_getHokensyaErrCnt())
        Assert.Equal("1", kj_DataChkCommon.HS_getHokensyaErrKind())
        ' With one row in use only row 0's warning is seen, so the kind drops to "2".
        kj_errmsg_info_hs.Err_num = 1
        Assert.Equal("2", kj_DataChkCommon.HS_getHokensyaErrKind())
    End Sub

End Class
