Imports kj_HokensyaMenu_v23
Imports kj_HokensyaMenu_v23.kj_HFVariable_v09
Imports Xunit

Public Class SurveyDataTests

    ''' <summary>
    ''' Each test instance gets its own folder under the temp path, so the data file and error log
    ''' never clash between tests.
    ''' </summary>
    Private ReadOnly dataDir As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "kjSurvey" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        System.IO.Directory.CreateDirectory(dataDir)
        kj_strIniValUserKbn = "1"
        kj_strIniDatDir = dataDir
        kj_strIniInDatDir = dataDir
        kj_strTargetCyosaDat = "cyosa.dat"
        kj_strIniPgName = "tests"
        kj_strIniLogDir = dataDir
        kj_strIniSysLog = "error.log"
        ' Record number at header 5-14, deleted mark at 36; detail from 51, with A_21 at 57.
        System.IO.File.WriteAllLines(System.IO.Path.Combine(dataDir, "cyosa.dat"), {
            Line("0000000001", "0", "3"), Line("0000000002", "0", "3"), Line("0000000003", "1", "4"), Line("0000000004", "0", "4")})
    End Sub

    ''' <summary>
    ''' For example, "2024" plus ten digits fills 14 characters and is padded to 35, so the mark
    ''' lands at 36. The 14 spaces end at 50, "13201" starts the detail at 51, and its padding to 56
    ''' puts A_21 at detail 57.
    ''' </summary>
    Private Shared Function Line(recordNo As String, deleted As String, a21 As String) As String
        Return ("2024" & recordNo).PadRight(35) & deleted & Space(14) & "13201".PadRight(56) & a21
    End Function

    ''' <summary>
    ''' Element 0 is skipped, so the joined text lists only the records that were kept.
    ''' </summary>
    Private Shared Function KeptA21() As String
        Return String.Join(",", kj_se_details_All_rec.Skip(1).Select(Function(r) New String(r.A_21)))
    End Function

    <Fact>
    Public Sub ARecordNumberKeepsEveryOtherLineThatIsNotDeleted()
        Assert.True(kj_DataChkCommon.SE_All_Details_Get("0000000001"))
        Assert.Equal(2, UBound(kj_se_details_All_rec))
        Assert.Equal("3,4", KeptA21())
        Assert.Equal("13", New String(kj_se_details_All_rec(1).A_01))
        Assert.Equal("201", New String(kj_se_details_All_rec(1).A_02))
    End Sub

    <Fact>
    Public Sub KeysKeepTheLinesWhoseA21IsOneOfThem()
        Assert.True(kj_DataChkCommon.SE_All_Details_Get("", "4,9"))
        Assert.Equal(1, UBound(kj_se_details_All_rec))
        Assert.Equal("4", KeptA21())
    End Sub

    <Fact>
    Public Sub TheFolderFollowsTheUserKindAndAMissingFileGivesFalse()
        ' With user kind "2" the read still succeeds even though the data folder is missing, so
        ' this kind reads from the input folder.
        kj_strIniValUserKbn = "2"
        kj_strIniDatDir = System.IO.Path.Combine(dataDir, "none")
        Assert.True(kj_DataChkCommon.SE_All_Details_Get("0000000001"))
        kj_strIniValUserKbn = "1"
        ' After a failed read the array is left holding only slot 0.
        Assert.False(kj_DataChkCommon.SE_All_Details_Get("0000000001"))
        Assert.Equal(0, UBound(kj_se_details_All_rec))
    End Sub

    <Fact>
    Public Sub ARuntimeErrorIsWrittenToTheErrorLog()
        ' The wildcard makes the file access throw. The function then returns False and writes a
        ' single Shift-JIS line carrying the program name and its fixed message.
        kj_strTargetCyosaDat = "cyosa*.dat"
        Assert.False(kj_DataChkCommon.SE_All_Details_Get("0000000001"))
        Dim log As String() = System.IO.File.ReadAllLines(System.IO.Path.Combine(dataDir, "error.log"), System.Text.Encoding.GetEncoding(932))
        Assert.Single(log)
        Assert.Contains("tests", log(0))
        Assert.Contains("配列作成失敗", log(0))
    End Sub

    <Fact>
    Public Sub TheHouseholdAndUnionCountersCountFlagsAndRankAnErrorOverAWarning()
        Dim sjis = System.Text.Encoding.GetEncoding(932)
        kj_errmsg_info_se.Initialize(4)
        kj_errmsg_info_ki.Initialize(4)
        For Each table In {kj_errmsg_info_se, kj_errmsg_info_ki}
            table.Err_Renamed(0).Err_Flg = sjis.GetBytes("2" & vbNullChar)
            table.Err_Renamed(1).Err_Flg = sjis.GetBytes("1" & vbNullChar)
            table.Err_Renamed(3).Err_Flg = sjis.GetBytes("1" & vbNullChar)
        Next
        For Each rows In {0, 1, 3}
            kj_errmsg_info_se.Err_num = rows
            kj_errmsg_info_ki.Err_num = rows
            ' Index 2 is never used because rows only takes 0, 1 and 3. With 0 rows nothing is
            ' counted. With 1 row only the warning is seen. With 3 rows the warning and one error
            ' give a count of 2 and kind "1".
            Dim expectedCount = {0, 1, 0, 2}(rows)
            Dim expectedKind = {"0", "2", "", "1"}(rows)
            Assert.Equal(expectedCount, kj_DataChkCommon.SE_getSetaiErrCnt())
            Assert.Equal(expectedKind, kj_DataChkCommon.SE_getSetaiErrKind())
            Assert.Equal(expectedCount, kj_DataChkCommon.KI_getKumiaiErrCnt())
            Assert.Equal(expectedKind, kj_DataChkCommon.KI_getKumiaiErrKind())
        Next
    End Sub

End Class
