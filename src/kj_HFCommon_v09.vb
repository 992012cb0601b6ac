''' <summary>
''' Computes a completed age from two Japanese-era dates written GYYMMDD, and shows the pending
''' message in a message box. kj_GetAge turns both dates into Gregorian YYYYMMDD integers through
''' kj_WarekiToYMD, which returns 0 for text it cannot read. It then takes the integer quotient of
''' their difference by 10000.
''' </summary>
Module kj_HFCommon_v09

    '---------------------------------------------------------------------------
    ' 汎用関数名  : kj_GetAge
    ' 関数説明    : 年齢算出（満年齢）
    ' 　【入力】  : i_strBirth  生年月日（和暦 GYYMMDD、G は元号コード 1:明治～5:令和）
    ' 　            i_strBase   基準日（和暦 GYYMMDD）
    ' 　【出力】  : o_strAge    基準日時点の満年齢。生年月日が読めない時は "?"
    ' 　【備考】  : 基準日が読めない時は False
    '---------------------------------------------------------------------------
    Public Function kj_GetAge(ByVal i_strBirth As String, ByVal i_strBase As String, ByRef o_strAge As String) As Boolean

        Dim intBirth As Integer = kj_WarekiToYMD(i_strBirth)
        Dim intBase As Integer = kj_WarekiToYMD(i_strBase)

        ' An unreadable base date returns False and leaves o_strAge as the caller passed it, while
        ' an unreadable birth date still returns True with "?".
        If intBase = 0 Then
            Return False
        End If

        If intBirth = 0 Then
            o_strAge = "?"
        Else
            ' YYYYMMDD の差を 10000 で割ると、誕生日前は１歳少ない満年齢になる
            o_strAge = CStr((intBase - intBirth) \ 10000)
        End If
        Return True

    End Function

    '---------------------------------------------------------------------------
    ' 和暦 GYYMMDD を西暦 YYYYMMDD の数値にする。読めない時は 0
    '---------------------------------------------------------------------------
    Private Function kj_WarekiToYMD(ByVal i_strDate As String) As Integer

        ' These are the Gregorian years in which era codes 1 to 5 begin, and slot 0 is never used
        ' because other codes are rejected below.
        Dim intEraStart() As Integer = {0, 1868, 1912, 1926, 1989, 2019}
        Dim strDate As String = Trim(i_strDate)

        If Len(strDate) <> 7 Or strDate Like "*[!0-9]*" Then
            Return 0
        End If
        ' Only the month is range-checked here, and the day digits pass as they are.
        If Left(strDate, 1) < "1" Or Left(strDate, 1) > "5" Or CInt(Mid(strDate, 4, 2)) > 12 Then
            Return 0
        End If

        ' Era year 1 is the start year, so 3630101 gives (1926 + 63 - 1) * 10000 + 101 = 19880101.
        Return (intEraStart(CInt(Left(strDate, 1))) + CInt(Mid(strDate, 2, 2)) - 1) * 10000 + CInt(Mid(strDate, 4, 4))

    End Function

    '---------------------------------------------------------------------------
    ' 汎用関数名  : kj_DispMsgBox
    ' 関数説明    : 保留中のメッセージ（kj_strMsgCd）を表示する
    '---------------------------------------------------------------------------
    Public Sub kj_DispMsgBox()

        MsgBox(kj_strMsgCd, MsgBoxStyle.Exclamation, kj_strIniPgName)

    End Sub

End Module
