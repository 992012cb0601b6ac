Imports kj_HokensyaMenu_v23
Imports Xunit

''' <summary>
''' Checks kj_ChkBirth and kj_ChkBirthSub against era, year and month text. LoadSettings sets the
''' configured year and era and loads eras 1 to 5 into the calendar, so each test calls it first.
''' </summary>
Public Class BirthAndPeriodTests

    Private Shared Function Birth(era As String, yy As String, mm As String) As Boolean
        Return kj_DataChkCommon.kj_ChkBirth(era, yy, mm)
    End Function

    Private Shared Function BirthSub(era As String, yy As String, mm As String) As Boolean
        Return kj_DataChkCommon.kj_ChkBirthSub(era, yy, mm)
    End Function

    <Fact>
    Public Sub AnEraMissingFromTheCalendarFails()
        LoadSettings("6", "5")
        ' LoadEras replaces the calendar with Showa and Heisei only, so Reiwa fails in both checks
        ' even though it is the configured era.
        LoadEras("3", "4")
        Assert.True(Birth("3", "50", "6"))
        Assert.False(Birth("5", "2", "6"))
        Assert.True(BirthSub("4", "10", "6"))
        Assert.False(BirthSub("5", "2", "6"))
    End Sub

    <Fact>
    Public Sub EachEraBoundsItsYears()
        LoadSettings("6", "5")
        ' Each pair is an era code and its last year: year 2 passes, and both year 0 and the year
        ' after the last fail.
        For Each c In From e In {"1 45", "2 15", "3 64", "4 31", "5 6"} Select e.Split(" "c)
            Assert.True(Birth(c(0), "2", "1"), c(0) & " year 2")
            Assert.False(Birth(c(0), "0", "1"), c(0) & " year 0")
            Assert.False(Birth(c(0), CStr(CInt(c(1)) + 1), "1"), c(0) & " past its last year")
        Next
        ' Reiwa's last year matches the configured year 6.
        Assert.True(Birth("5", "6", "1"))
    End Sub

    <Fact>
    Public Sub TheFirstAndLastYearOfAnEraNarrowTheMonths()
        LoadSettings("6", "5")
        ' era, year, first month, last month
        For Each c In From e In {"1 45 1 7", "1 1 9 12", "2 1 7 12", "3 1 12 12", "3 64 1 1",
                                 "4 31 1 4", "5 1 5 12", "3 20 1 12"} Select e.Split(" "c)
            ' A month one below the first or one above the last fails, so 0 and 13 are covered
            ' too. For example, Meiji 45 takes months 1 to 7, Meiji 1 takes 9 to 12, and Showa 20,
            ' an inner year, takes 1 to 12.
            Dim first = CInt(c(2)), last = CInt(c(3))
            Assert.True(Birth(c(0), c(1), CStr(first)), String.Join("/", c) & " first")
            Assert.True(Birth(c(0), c(1), CStr(last)), String.Join("/", c) & " last")
            Assert.False(Birth(c(0), c(1), CStr(first - 1)), String.Join("/", c) & " before")
            Assert.False(Birth(c(0), c(1), CStr(last + 1)), String.Join("/", c) & " after")
        Next
    End Sub

    <Fact>
    Public Sub TheConfiguredYearEndsAtSeptember()
        ' Reiwa 3 is the configured year: months 1 to 9.
        LoadSettings("3", "5")
        Assert.True(Birth("5", "3", "9"))
        Assert.False(Birth("5", "3", "10"))
        Assert.False(BirthSub("5", "3", "10"))
        ' Reiwa 1 configured: 5 to 9.
        LoadSettings("1", "5")
        Assert.True(Birth("5", "1", "9"))
        Assert.False(Birth("5", "1", "10"))
        Assert.False(BirthSub("5", "1", "10"))
        ' Heisei as the configured era: year 20 runs to 9, year 31 to 4.
        LoadSettings("20", "4")
        Assert.True(Birth("4", "20", "9"))
        Assert.False(Birth("4", "20", "10"))
        Assert.False(BirthSub("4", "20", "10"))
        LoadSettings("31", "4")
        Assert.True(Birth("4", "31", "4"))
        Assert.False(Birth("4", "31", "5"))
        ' The same Heisei year under another configured era takes every month.
        LoadSettings("20", "5")
        Assert.True(Birth("4", "20", "12"))
    End Sub

    <Fact>
    Public Sub TheMonthEntryRejectsMeijiAndTaishoAndBoundsTheRest()
        LoadSettings("6", "5")
        ' The month-entry check fails Meiji and Taisho outright. For Showa, Heisei and Reiwa it
        ' keeps the same first and last months as kj_ChkBirth, such as Showa 64 in January only
        ' and Reiwa 1 from May.
        Assert.False(BirthSub("1", "10", "6"))
        Assert.False(BirthSub("2", "10", "6"))
        Assert.True(BirthSub("3", "64", "1"))
        Assert.False(BirthSub("3", "64", "2"))
        Assert.False(BirthSub("3", "1", "11"))
        Assert.False(BirthSub("3", "65", "1"))
        Assert.True(BirthSub("4", "31", "4"))
        Assert.False(BirthSub("4", "31", "5"))
        Assert.False(BirthSub("5", "1", "4"))
        Assert.True(BirthSub("5", "6", "9"))
        ' Reiwa 7 lies past the configured year 6.
        Assert.False(BirthSub("5", "7", "1"))
        Assert.False(BirthSub("4", "10", "13"))
    End Sub

    <Fact>
    Public Sub ABlankOrNonNumericYearOrMonthFails()
        LoadSettings("6", "5")
        ' Splitting on single spaces leaves an empty field, so "3  6" has a blank year and "4 10 "
        ' has a blank month.
        For Each c In From e In {"3  6", "3 ab 6", "4 10 ", "4 10 x", "5 1 ", "5 6 x"} Select e.Split(" "c)
            Assert.False(Birth(c(0), c(1), c(2)), String.Join("/", c))
            Assert.False(BirthSub(c(0), c(1), c(2)), String.Join("/", c) & " sub")
        Next
    End Sub

    <Fact>
    Public Sub APeriodWithAFullStopFails()
        ' The six digits pass, while the same period with a half-width or a full-width full stop
        ' fails.
        Assert.True(kj_DataChkCommon.kj_ChkPeriod("202404"))
        Assert.False(kj_DataChkCommon.kj_ChkPeriod("2024.04"))
        Assert.False(kj_DataChkCommon.kj_ChkPeriod("2024．04"))
    End Sub

End Class
