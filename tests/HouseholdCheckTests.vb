Imports kj_HokensyaMenu_v23
Imports kj_HokensyaMenu_v23.kj_HFVariable_v09
Imports Xunit

''' <summary>
''' Runs SE_chkSetaiCU on households built by LoadHousehold and reads the tables it fills: a flag of
''' "0", "1" or "2" per row, item codes, and the datacheck_se_errors markers.
''' </summary>
Public Class HouseholdCheckTests

    ''' <summary>
    ''' xUnit makes a new instance for each test, so the shared tables are reloaded before each one.
    ''' </summary>
    Public Sub New()
        LoadCheckTables()
    End Sub

    <Fact>
    Public Sub AHouseholdThatKeepsEveryRulePasses()
        LoadHousehold()
        Assert.True(kj_DataChkCommon.SE_chkSetaiCU())
        ' Err_num is one more than the last row index, so this loop walks every row.
        For row As Integer = 0 To kj_errmsg_info_se.Err_num - 1
            Assert.Equal("0", Flag(kj_errmsg_info_se, row))
        Next
    End Sub

    <Fact>
    Public Sub AReductionClassMissingFromTheCodeMasterIsAnError()
        LoadHousehold("A_08=9")
        Assert.False(kj_DataChkCommon.SE_chkSetaiCU())
        Assert.Equal("1", Flag(kj_errmsg_info_se, 6))
    End Sub

    <Fact>
    Public Sub AgeRulesUseTheAgeAtTheConfiguredMonth()
        ' Member 0 is born 2013-04 (age 11 in 2024-07): under 15 warns. Member 1 is of class 2
        ' and 28, outside 55 to 64, where class 2 warns.
        LoadHousehold(member0:="D_05=42504", member1:="D_02=2")
        Assert.False(kj_DataChkCommon.SE_chkSetaiCU())
        Assert.Equal("2", Flag(kj_errmsg_info_se, 190))
        Assert.Equal("2", Flag(kj_errmsg_info_se, 239 + 1))
        Assert.Equal("D02-1", Item(kj_errmsg_item_info_se, 239 + 1, 0))

        ' LoadHousehold rebuilds both members, so member 1 is back to class 1. Member 0, born
        ' 1998-04, is 26 at 2024-07, and the household passes.
        LoadHousehold(member0:="D_05=41004")
        Assert.True(kj_DataChkCommon.SE_chkSetaiCU())
    End Sub

    <Fact>
    Public Sub AFirstVisitFeeOfZeroIsAnError()
        LoadHousehold("B_43=0 B_45=0 B_49=0")
        Assert.False(kj_DataChkCommon.SE_chkSetaiCU())
        Assert.Equal("1", Flag(kj_errmsg_info_se, 534))
        Assert.Equal("B43", Item(kj_errmsg_item_info_se, 534, 0))
        Assert.Equal("E43", Item(kj_errmsg_item_info_se, 534, 1))
    End Sub

    <Fact>
    Public Sub A22WithoutA23TakesTheKindOfTheUserType()
        For Each userType In {"1", "2"}
            kj_strIniUserType = userType
            ' A_23 is left empty, and the flag of that row follows the user type through the kind
            ' bytes "012" that LoadCheckTables stores for every row.
            LoadHousehold(headSpec:="A_22=02 A_23=")
            Assert.False(kj_DataChkCommon.SE_chkSetaiCU())
            Assert.Equal(userType, Flag(kj_errmsg_info_se, 608))
        Next
    End Sub

    <Fact>
    Public Sub NonNumericFieldsAreFlaggedAndTheLaterChecksStillRun()
        LoadHousehold("A_02=ABC A_13=X A_18=X A_19=Y A_15=X B_41=X C_41=X C_42=-1")
        Assert.False(kj_DataChkCommon.SE_chkSetaiCU())
        ' Non-numeric text is flagged row by row instead of setting the runtime marker, so the
        ' checks after the first bad field still run.
        Assert.Equal("0", New String(kj_DataChkCommon.datacheck_se_errors.err_no_000))
        For Each row In {2, 9, 12, 15, 20, 89, 91}
            Assert.Equal("1", Flag(kj_errmsg_info_se, row))
        Next
        Assert.Equal("0", Flag(kj_errmsg_info_se, 14))
        Assert.Equal("1", New String(kj_DataChkCommon.datacheck_se_errors.err_no_091))

        ' A valid deduction for member 2 clears the flag of the record before.
        LoadHousehold("C_42=5")
        ' LoadHousehold leaves datacheck_se_errors as it was, so the "0" below can only come from
        ' the check itself clearing err_no_091.
        kj_DataChkCommon.SE_chkSetaiCU()
        Assert.Equal("0", New String(kj_DataChkCommon.datacheck_se_errors.err_no_091))
    End Sub

    <Fact>
    Public Sub EachCopaymentGroupSumsOnlyItsOwnAmounts()
        ' The later groups have a blank first amount: 100 x 0.7 = 70 matches their paid amount.
        LoadHousehold("A_08=7 B_43=1000 B_44=0 B_46=700 E_43= E_44=100 E_46=70 C_43= C_44=100 C_46=70")
        ' Group B sums 1000 + 0 = 1000, and 1000 x 0.7 = 700 matches B_46, so neither marker is
        ' set.
        kj_DataChkCommon.SE_chkSetaiCU()
        Assert.Equal("0", New String(kj_DataChkCommon.datacheck_se_errors.err_no_244))
        Assert.Equal("0", Flag(kj_errmsg_info_se, 572))
    End Sub

    <Fact>
    Public Sub CareIncomeIsRequiredWhenAnyMemberAged40To64IsOfClass1To3()
        ' Member 0 is 49 but of class 9; member 1 is 49 and of class 1, so C45 must be positive.
        LoadHousehold(member0:="D_05=35004 D_02=9", member1:="D_05=35004 D_02=1")
        Assert.False(kj_DataChkCommon.SE_chkSetaiCU())
        Assert.Equal("1", Flag(kj_errmsg_info_se, 428))
    End Sub

    <Fact>
    Public Sub ARuntimeErrorMarksRowZero()
        ' 20 members run past the 13 member records.
        LoadHousehold("D_00=20")
        ' The member loop runs past the array, and the check is expected to catch this by marking
        ' err_no_000 and row 0 rather than throwing.
        Assert.False(kj_DataChkCommon.SE_chkSetaiCU())
        Assert.Equal("1", New String(kj_DataChkCommon.datacheck_se_errors.err_no_000))
        Assert.Equal("1", Flag(kj_errmsg_info_se, 0))
    End Sub

    <Fact>
    Public Sub GetAgeCountsFullYearsAcrossEras()
        Dim age As String = ""
        ' Showa 63-01-01 is 19880101 and Reiwa 6-04-30 is 20240430, so 360329 \ 10000 = 36.
        Assert.True(kj_HFCommon_v09.kj_GetAge("3630101", "5060430", age))
        Assert.Equal("36", age)
        ' Born 19890501, the difference 349929 gives 34 because the birthday is one day away. Born
        ' 19890430, the difference 350000 gives 35.
        Assert.True(kj_HFCommon_v09.kj_GetAge("4010501", "5060430", age))
        Assert.Equal("34", age)
        Assert.True(kj_HFCommon_v09.kj_GetAge("4010430", "5060430", age))
        Assert.Equal("35", age)
        ' Trimmed to "0401", the birth date is unreadable, so the call gives True with "?".
        Assert.True(kj_HFCommon_v09.kj_GetAge("  0401", "5060430", age))
        Assert.Equal("?", age)
    End Sub

End Class
