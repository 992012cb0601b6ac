' Checks input values against master data held in module-level tables. Each code check scans
' gl_mas_code_tbl for an entry whose column name equals a fixed name and whose code equals the
' given value, and returns True on the first match. kj_ChkBirth looks up an era code in
' gl_mas_calender_info and then applies fixed year and month limits per era, some of them tied to
' kj_strIniValNendoW and kj_strIniValNengo. Both tables must be loaded before any check is called;
' with an empty table every code check and every birth check returns False, except the blank
' shortcuts in kj_ChkZokugara and kj_ChkWorkKbn. Table strings are Chr(0)-terminated, so each
' comparison first cuts at the first Chr(0) and trims spaces.
Option Strict Off
Option Explicit On

Imports gl_SLCommon32.ClsVariable
Imports kj_HokensyaMenu_v23.kj_HFVariable_v09
Imports kj_HokensyaMenu_v23.kj_CSVariable
Imports kj_HokensyaMenu_v23.kj_CSFunc
Imports kj_HokensyaMenu_v23.kj_Com_v13.kj_FunctionCommon_v13
Partial Module kj_DataChkCommon

    ''' <summary>
    ''' Shared error record; the checks in this module report only through their Boolean result and
    ''' do not fill it.
    ''' </summary>
    Public datachk_hs_errors As hs_errors_format
    ''' <summary>
    ''' Second shared error record; like datachk_hs_errors, it is not touched by the checks below.
    ''' </summary>
    Public datacheck_se_errors As se_errors_format
    ''' <summary>
    ''' Shared code master: code_num counts the filled entries of Code, and each entry holds
    ''' col_name and Code, both read up to their first Chr(0). Every code check scans it linearly
    ''' from index 0, so it must be populated before the first call.
    ''' </summary>
    Public gl_mas_code_tbl As New TBL_MAS_CODE_TBL
    ''' <summary>
    ''' Shared calendar master whose era array, counted by era_num, lists the accepted era codes in
    ''' output_cd; kj_ChkBirth rejects any era not found there before it looks at year or month.
    ''' </summary>
    Public gl_mas_calender_info As New TBL_MAS_CALENDER_INFO

    '---------------------------------------------------------------------------
    ' 汎用関数名  : kj_ChkTodoufuken
    ' 関数説明    : 入力チェック  都道府県コードテーブルコードマスターチェック
    ' 　【入力】  :  
    ' 　【出力】  :  
    ' 　【備考】  :
    '---------------------------------------------------------------------------
    Public Function kj_ChkTodoufuken(ByRef i_strTodoufuken As String) As Boolean

        ' Short counter: a code_num beyond the Short range makes the For bounds overflow.
        Dim intloop As Short

        ' The result starts True so that Exit Function on a match returns True; only falling out
        ' of the loop sets False.
        kj_ChkTodoufuken = True

        With gl_mas_code_tbl
            For intloop = 0 To .code_num - 1
                If "todoufuken_cd" = Trim(Left(.Code(intloop).col_name, InStr(.Code(intloop).col_name, Chr(0)) - 1)) Then
                    ' The input is compared untrimmed and case-sensitively against the trimmed
                    ' code, so " 13" never matches a stored "13".
                    If i_strTodoufuken = Trim(Left(.Code(intloop).Code, InStr(.Code(intloop).Code, Chr(0)) - 1)) Then
                        Exit Function
                    End If
                End If
            Next

            kj_ChkTodoufuken = False

        End With


    End Function

    '---------------------------------------------------------------------------
    ' 汎用関数名  : kj_ChkHokensyaKbn
    ' 関数説明    : 入力チェック  コードマスターチェック
    ' 　【入力】  :  
    ' 　【出力】  :  
    ' 　【備考】  :
    '---------------------------------------------------------------------------
    Public Function kj_ChkHokensyaKbn(ByRef i_strHokensyaKbn As String) As Boolean

        Dim intloop As Short

        kj_ChkHokensyaKbn = True

        With gl_mas_code_tbl
            For intloop = 0 To .code_num - 1
                ' Same scan restricted to the s_hokensya_kbn column; a code that exists only under
                ' another column still fails.
                If "s_hokensya_kbn" = Trim(Left(.Code(intloop).col_name, InStr(.Code(intloop).col_name, Chr(0)) - 1)) Then
                    If i_strHokensyaKbn = Trim(Left(.Code(intloop).Code, InStr(.Code(intloop).Code, Chr(0)) - 1)) Then
                        Exit Function
                    End If
                End If
            Next

            ' No matching s_hokensya_kbn code, or an empty table.
            kj_ChkHokensyaKbn = False

        End With


    End Function

    '---------------------------------------------------------------------------
    ' 汎用関数名  : kj_ChkHiHokensyaKbn
    ' 関数説明    : 入力チェック  
    ' 　【入力】  :  
    ' 　【出力】  :  
    ' 　【備考】  :
    '---------------------------------------------------------------------------
    Public Function kj_ChkHiHokensyaKbn(ByRef i_strHiHokensyaKbn As String) As Boolean

        Dim intloop As Short

        kj_ChkHiHokensyaKbn = True

        With gl_mas_code_tbl
            For intloop = 0 To .code_num - 1
                ' Same scan restricted to the s_hiho_kbn column.
                If "s_hiho_kbn" = Trim(Left(.Code(intloop).col_name, InStr(.Code(intloop).col_name, Chr(0)) - 1)) Then
                    If i_strHiHokensyaKbn = Trim(Left(.Code(intloop).Code, InStr(.Code(intloop).Code, Chr(0)) - 1)) Then
                        Exit Function
                    End If
                End If
            Next

            kj_ChkHiHokensyaKbn = False

        End With


    End Function

    '---------------------------------------------------------------------------
    ' 汎用関数名  : kj_ChkGunNo
    ' 関数説明    : 入力チェック  
    ' 　【入力】  :  
    ' 　【出力】  :  
    ' 　【備考】  :
    '---------------------------------------------------------------------------
    Public Function kj_ChkGunNo(ByRef i_strGunNo As String) As Boolean

        Dim intloop As Short

        kj_ChkGunNo = True

        With gl_mas_code_tbl
            For intloop = 0 To .code_num - 1
                ' The value is looked up in the hihokensya_kibo column.
                If "hihokensya_kibo" = Trim(Left(.Code(intloop).col_name, InStr(.Code(intloop).col_name, Chr(0)) - 1)) Then
                    If i_strGunNo = Trim(Left(.Code(intloop).Code, InStr(.Code(intloop).Code, Chr(0)) - 1)) Then
                        Exit Function
                    End If
                End If
            Next

            kj_ChkGunNo = False

        End With


    End Function

    '---------------------------------------------------------------------------
    ' 汎用関数名  : kj_ChkZokugara
    ' 関数説明    : 入力チェック  
    ' 　【入力】  :  
    ' 　【出力】  :  
    ' 　【備考】  :
    '---------------------------------------------------------------------------
    Public Function kj_ChkZokugara(ByRef i_strZokugara As String) As Boolean

        Dim intloop As Short

        kj_ChkZokugara = True

        ' Blank input is accepted without reading the table. Trim strips only spaces, so a lone
        ' Chr(0) with or without surrounding spaces, an all-space value, an empty string or
        ' Nothing (Trim gives "") all leave the result True.
        If Trim(i_strZokugara) = Chr(0) Then   '未入力の場合、半角スペース1文字またはから文字
        ElseIf Trim(i_strZokugara) = "" Then
        Else
            ' Non-blank values must appear under the s_zoku_kbn column; a value with surrounding
            ' spaces fails because it is compared untrimmed.
            With gl_mas_code_tbl
                For intloop = 0 To .code_num - 1
                    If "s_zoku_kbn" = Trim(Left(.Code(intloop).col_name, InStr(.Code(intloop).col_name, Chr(0)) - 1)) Then
                        If i_strZokugara = Trim(Left(.Code(intloop).Code, InStr(.Code(intloop).Code, Chr(0)) - 1)) Then
                            Exit Function
                        End If
                    End If
                Next

                kj_ChkZokugara = False

            End With
        End If

    End Function

    '---------------------------------------------------------------------------
    ' 汎用関数名  : kj_ChkSex
    ' 関数説明    : 入力チェック  
    ' 　【入力】  :  
    ' 　【出力】  :  
    ' 　【備考】  :
    '---------------------------------------------------------------------------
    Public Function kj_ChkSex(ByRef i_strSex As String) As Boolean

        Dim intloop As Short

        kj_ChkSex = True

        With gl_mas_code_tbl
            For intloop = 0 To .code_num - 1
                ' Same scan restricted to the sex column; a blank value passes only if the table
                ' stores a blank code there.
                If "sex" = Trim(Left(.Code(intloop).col_name, InStr(.Code(intloop).col_name, Chr(0)) - 1)) Then
                    If i_strSex = Trim(Left(.Code(intloop).Code, InStr(.Code(intloop).Code, Chr(0)) - 1)) Then
                        Exit Function
                    End If
                End If
            Next

            kj_ChkSex = False

        End With


    End Function

    '---------------------------------------------------------------------------
    ' 汎用関数名  : kj_ChkKeigenSetai
    ' 関数説明    : 入力チェック  
    ' 　【入力】  :  
    ' 　【出力】  :  
    ' 　【備考】  :
    '---------------------------------------------------------------------------
    Public Function kj_ChkKeigenSetai(ByRef i_strKeigenSetai As String) As Boolean

        Dim intloop As Short

        kj_ChkKeigenSetai = True

        With gl_mas_code_tbl
            For intloop = 0 To .code_num - 1
                ' The value is looked up in the s_keigen_setai_kbn2 column.
                If "s_keigen_setai_kbn2" = Trim(Left(.Code(intloop).col_name, InStr(.Code(intloop).col_name, Chr(0)) - 1)) Then
                    If i_strKeigenSetai = Trim(Left(.Code(intloop).Code, InStr(.Code(intloop).Code, Chr(0)) - 1)) Then
                        Exit Function
                    End If
                End If
            Next

            kj_ChkKeigenSetai = False

        End With


    End Function

    '---------------------------------------------------------------------------
    ' 汎用関数名  : kj_ChkWorkKbn
    ' 関数説明    : 入力チェック  
    ' 　【入力】  :  
    ' 　【出力】  :  
    ' 　【備考】  :
    '---------------------------------------------------------------------------
    Public Function kj_ChkWorkKbn(ByRef i_strWorkKbn As String) As Boolean

        Dim intloop As Short

        kj_ChkWorkKbn = True

        ' Same blank shortcut as kj_ChkZokugara: a lone Chr(0), spaces or empty input returns True
        ' without a lookup.
        If Trim(i_strWorkKbn) = Chr(0) Then   '未入力の場合、半角スペース1文字またはから文字
        ElseIf Trim(i_strWorkKbn) = "" Then
        Else
            With gl_mas_code_tbl
                For intloop = 0 To .code_num - 1
                    ' Non-blank values must be codes of the s_work_kbn2 column.
                    If "s_work_kbn2" = Trim(Left(.Code(intloop).col_name, InStr(.Code(intloop).col_name, Chr(0)) - 1)) Then
                        If i_strWorkKbn = Trim(Left(.Code(intloop).Code, InStr(.Code(intloop).Code, Chr(0)) - 1)) Then
                            Exit Function
                        End If
                    End If
                Next

                kj_ChkWorkKbn = False

            End With
        End If

    End Function

    '---------------------------------------------------------------------------
    ' 汎用関数名  : kj_ChkWorkKbnNoSpace
    ' 関数説明    : 入力チェック  
    ' 　【入力】  :  
    ' 　【出力】  :  
    ' 　【備考】  : スペース不可
    '---------------------------------------------------------------------------
    Public Function kj_ChkWorkKbnNoSpace(ByRef i_strWorkKbn As String) As Boolean

        Dim intloop As Short

        ' Unlike kj_ChkWorkKbn there is no blank shortcut, so empty or space-only input passes
        ' only if s_work_kbn2 itself stores such a code.
        kj_ChkWorkKbnNoSpace = True

        With gl_mas_code_tbl
            For intloop = 0 To .code_num - 1
                If "s_work_kbn2" = Trim(Left(.Code(intloop).col_name, InStr(.Code(intloop).col_name, Chr(0)) - 1)) Then
                    If i_strWorkKbn = Trim(Left(.Code(intloop).Code, InStr(.Code(intloop).Code, Chr(0)) - 1)) Then
                        Exit Function
                    End If
                End If
            Next

            kj_ChkWorkKbnNoSpace = False

        End With


    End Function

    '---------------------------------------------------------------------------
    ' 汎用関数名  : kj_ChkKeikaSochi
    ' 関数説明    : 入力チェック  
    ' 　【入力】  :  
    ' 　【出力】  :  
    ' 　【備考】  :
    '---------------------------------------------------------------------------
    Public Function kj_ChkKeikaSochi(ByRef i_strKeikaSochi As String) As Boolean

        Dim intloop As Short

        kj_ChkKeikaSochi = True

        With gl_mas_code_tbl
            For intloop = 0 To .code_num - 1
                ' The value is looked up in the s_fuka_keika_kbn column.
                If "s_fuka_keika_kbn" = Trim(Left(.Code(intloop).col_name, InStr(.Code(intloop).col_name, Chr(0)) - 1)) Then
                    If i_strKeikaSochi = Trim(Left(.Code(intloop).Code, InStr(.Code(intloop).Code, Chr(0)) - 1)) Then
                        Exit Function
                    End If
                End If
            Next

            kj_ChkKeikaSochi = False

        End With


    End Function

    '---------------------------------------------------------------------------
    ' 汎用関数名  : kj_ChkTankiKofu
    ' 関数説明    : 入力チェック  
    ' 　【入力】  :  
    ' 　【出力】  :  
    ' 　【備考】  :
    '---------------------------------------------------------------------------
    Public Function kj_ChkTankiKofu(ByRef i_strTankiKofu As String) As Boolean

        Dim intloop As Short

        kj_ChkTankiKofu = True

        With gl_mas_code_tbl
            For intloop = 0 To .code_num - 1
                ' The value is looked up in the s_tanki_kofu_kbn column.
                If "s_tanki_kofu_kbn" = Trim(Left(.Code(intloop).col_name, InStr(.Code(intloop).col_name, Chr(0)) - 1)) Then
                    If i_strTankiKofu = Trim(Left(.Code(intloop).Code, InStr(.Code(intloop).Code, Chr(0)) - 1)) Then
                        Exit Function
                    End If
                End If
            Next

            kj_ChkTankiKofu = False

        End With


    End Function
    '----------------------------------------------------------------------------------------------
    ' 汎用関数名  : kj_ChkSyotokuUmu
    ' 関数説明    : 入力チェック  所得　有無
    ' 　【入力】  :  
    ' 　【出力】  :  
    ' 　【備考】  :2008.04.28
    '----------------------------------------------------------------------------------------------
    Public Function kj_ChkSyotokuUmu(ByRef i_strSyotokuUmu As String) As Boolean
        Dim intloop As Short

        kj_ChkSyotokuUmu = True

        With gl_mas_code_tbl
            For intloop = 0 To .code_num - 1
                ' The value is looked up in the s_syotoku_umu column.
                If "s_syotoku_umu" = Trim(Left(.Code(intloop).col_name, InStr(.Code(intloop).col_name, Chr(0)) - 1)) Then
                    If i_strSyotokuUmu = Trim(Left(.Code(intloop).Code, InStr(.Code(intloop).Code, Chr(0)) - 1)) Then
                        Exit Function
                    End If
                End If
            Next

            kj_ChkSyotokuUmu = False

        End With

    End Function

    '----------------------------------------------------------------------------------------------
    ' 汎用関数名  : kj_ChkSyotokuKind
    ' 関数説明    : 入力チェック  所得　種別
    ' 　【入力】  :  
    ' 　【出力】  :  
    ' 　【備考】  :2008.04.28
    '----------------------------------------------------------------------------------------------
    Public Function kj_ChkSyotokuKind(ByRef i_strSyotokuKind As String) As Boolean
        Dim intloop As Short

        kj_ChkSyotokuKind = True

        With gl_mas_code_tbl
            For intloop = 0 To .code_num - 1
                ' The value is looked up in the s_syotoku_kind_kbn column.
                If "s_syotoku_kind_kbn" = Trim(Left(.Code(intloop).col_name, InStr(.Code(intloop).col_name, Chr(0)) - 1)) Then
                    If i_strSyotokuKind = Trim(Left(.Code(intloop).Code, InStr(.Code(intloop).Code, Chr(0)) - 1)) Then
                        Exit Function
                    End If
                End If
            Next

            kj_ChkSyotokuKind = False

        End With

    End Function

    '---------------------------------------------------------------------------
    ' 汎用関数名  : kj_ChkBirth
    ' 関数説明    : 入力チェック  生年月日
    ' 　【入力】  :  
    ' 　【出力】  :  
    ' 　【備考】  :
    '---------------------------------------------------------------------------
    Public Function kj_ChkBirth(ByRef i_strGengo As String, ByRef i_strYY As String, ByRef i_strMM As String) As Boolean

        Dim intloop As Short
        Dim blnFound As Boolean

        ' The result stays False unless every check passes; each failure jumps to kj_ChkBirth_E
        ' without touching it.
        kj_ChkBirth = False
        blnFound = False
        With gl_mas_calender_info
            For intloop = 0 To .era_num - 1
                ' The era code must equal an output_cd exactly (input untrimmed); an unlisted era
                ' returns False before any year or month check.
                If i_strGengo = Trim(Left(.era(intloop).output_cd, InStr(.era(intloop).output_cd, Chr(0)) - 1)) Then
                    blnFound = True
                    Exit For
                End If
            Next

            If blnFound = False Then
                Exit Function
            End If

            ' Year limits per era code: 1–45, 1–15, 1–64 and 1–31 for codes 1 to 4, and 1 up to
            ' the numeric value of kj_strIniValNendoW for code 5. A listed era outside 1–5 skips
            ' the year check and gets only the final 1–12 month check. IsNumeric keeps text away
            ' from CShort, but a numeric string beyond the Short range, such as "99999", makes
            ' CShort raise an OverflowException.
            Select Case i_strGengo
                Case "1"
                    '-- 明治の判定
                    If IsNumeric(Trim(i_strYY)) AndAlso 1 <= CShort(Trim(i_strYY)) AndAlso CShort(Trim(i_strYY)) <= 45 Then
                        '-- 年はOK
                    Else
                        GoTo kj_ChkBirth_E
                    End If
                Case "2"
                    '-- 大正の判定
                    If IsNumeric(Trim(i_strYY)) AndAlso 1 <= CShort(Trim(i_strYY)) AndAlso CShort(Trim(i_strYY)) <= 15 Then
                        '-- 年はOK
                    Else
                        GoTo kj_ChkBirth_E
                    End If
                Case "3"
                    '-- 昭和の判定
                    If IsNumeric(Trim(i_strYY)) AndAlso 1 <= CShort(Trim(i_strYY)) AndAlso CShort(Trim(i_strYY)) <= 64 Then
                        '-- 年はOK
                    Else
                        GoTo kj_ChkBirth_E
                    End If
                Case "4"
                    '-- 平成の判定

                    If IsNumeric(Trim(i_strYY)) AndAlso 1 <= CShort(Trim(i_strYY)) AndAlso CShort(Trim(i_strYY)) <= 31 Then
                        '-- 年はOK
                    Else
                        GoTo kj_ChkBirth_E
                    End If
                ' kj_strIniValNendoW must hold a numeric string, since CShort is applied to it
                ' here and in later branches; with "5", code 5 accepts years 1 to 5.
                Case "5"
                    '2018.10.29 【追加】生年月日入力拡張　START
                    If IsNumeric(Trim(i_strYY)) AndAlso 1 <= CShort(Trim(i_strYY)) AndAlso CShort(Trim(i_strYY)) <= CShort(kj_strIniValNendoW) Then
                        '-- 年はOK
                    Else
                        GoTo kj_ChkBirth_E
                    End If
                    '2018.10.29 【追加】生年月日入力拡張　END
            End Select

            ' Month limits for boundary years, and the first matching branch wins, so the order
            ' matters. Code 1 year 45 allows months 1–7, code 1 year 1 allows 9–12, code 2 year 1
            ' allows 7–12, code 3 year 1 allows only 12, and code 3 year 64 allows only 1.
            If i_strGengo = "1" AndAlso IsNumeric(Trim(i_strYY)) AndAlso CShort(Trim(i_strYY)) = 45 Then

                If IsNumeric(Trim(i_strMM)) AndAlso 1 <= CShort(Trim(i_strMM)) AndAlso CShort(Trim(i_strMM)) <= 7 Then

                    '-- 月はOK
                Else
                    GoTo kj_ChkBirth_E
                End If
            ElseIf i_strGengo = "1" AndAlso IsNumeric(Trim(i_strYY)) AndAlso CShort(Trim(i_strYY)) = 1 Then
                If IsNumeric(Trim(i_strMM)) AndAlso 9 <= CShort(Trim(i_strMM)) AndAlso CShort(Trim(i_strMM)) <= 12 Then
                    '-- 月はOK
                Else
                    GoTo kj_ChkBirth_E
                End If
            ElseIf i_strGengo = "2" AndAlso IsNumeric(Trim(i_strYY)) AndAlso CShort(Trim(i_strYY)) = 1 Then
                If IsNumeric(Trim(i_strMM)) AndAlso 7 <= CShort(Trim(i_strMM)) AndAlso CShort(Trim(i_strMM)) <= 12 Then
                    '-- 月はOK
                Else
                    GoTo kj_ChkBirth_E
                End If
            ElseIf i_strGengo = "3" AndAlso IsNumeric(Trim(i_strYY)) AndAlso CShort(Trim(i_strYY)) = 1 Then
                If IsNumeric(Trim(i_strMM)) AndAlso CShort(Trim(i_strMM)) = 12 Then
                    '-- 月はOK
                Else
                    GoTo kj_ChkBirth_E
                End If
            ElseIf i_strGengo = "3" AndAlso IsNumeric(Trim(i_strYY)) AndAlso CShort(Trim(i_strYY)) = 64 Then
                If IsNumeric(Trim(i_strMM)) AndAlso CShort(Trim(i_strMM)) = 1 Then
                    '-- 月はOK
                Else
                    GoTo kj_ChkBirth_E
                End If
                '-- Case 平成で入力年が今年度(31年4月現在) And 入力年であったら
            ElseIf i_strGengo = "4" AndAlso IsNumeric(Trim(i_strYY)) AndAlso CShort(Trim(i_strYY)) = CShort(kj_strIniValNendoW) AndAlso i_strGengo = kj_strIniValNengo Then
                '-- 月を判定する。
                If IsNumeric(Trim(i_strMM)) AndAlso 1 <= CShort(Trim(i_strMM)) AndAlso CShort(Trim(i_strMM)) <= 9 Then
                    '-- 今年度が31年度で入力年月が31年4月の場合月は入れられない
                    If CShort(kj_strIniValNendoW) = 31 Then
                        ' This branch covers code 4 when the year equals kj_strIniValNendoW and
                        ' code 4 also equals kj_strIniValNengo. Months 1–9 pass, and when the year
                        ' setting is 31 they are capped at 4. Example: NendoW "30" and Nengo "4"
                        ' with year "30" accept month 9 and reject 10; with NendoW "31", month 5
                        ' fails.
                        If CShort(Trim(i_strMM)) <= 4 Then
                            '-- 月はOK
                        Else
                            GoTo kj_ChkBirth_E
                        End If
                    End If


                Else
                    ' A non-numeric month or one outside 1–9 fails for the current code-4 year.
                    GoTo kj_ChkBirth_E
                End If

            ElseIf i_strGengo = "4" AndAlso IsNumeric(Trim(i_strYY)) AndAlso CShort(Trim(i_strYY)) = 31 Then
                ' Code 4 year 31 reaches here when the branch above did not match, for example
                ' when kj_strIniValNengo is not "4". Only months 1–4 pass, so "4","31","5" returns
                ' False.
                If IsNumeric(Trim(i_strMM)) AndAlso 1 <= CShort(Trim(i_strMM)) AndAlso CShort(Trim(i_strMM)) <= 4 Then
                    '-- 月はOK
                Else
                    GoTo kj_ChkBirth_E
                End If
                '2018.10.29 【追加】生年月日入力拡張　START
            ElseIf i_strGengo = "5" AndAlso IsNumeric(Trim(i_strYY)) AndAlso CShort(Trim(i_strYY)) = 1 Then
                ' Code 5 year 1 allows months 5–12. When kj_strIniValNendoW is 1 the range narrows
                ' to 5–9, so month "10" fails with NendoW "1" but passes with NendoW "3".
                If IsNumeric(Trim(i_strMM)) AndAlso 5 <= CShort(Trim(i_strMM)) AndAlso CShort(Trim(i_strMM)) <= 12 Then
                    If CShort(kj_strIniValNendoW) = 1 Then
                        '-- 月を判定する。 今年度が１年度で入力年月が１年となりの場合月は入れられない
                        If CShort(Trim(i_strMM)) <= 9 Then
                            '-- 月はOK
                        Else
                            GoTo kj_ChkBirth_E
                        End If
                    End If

                Else
                    GoTo kj_ChkBirth_E
                End If
                '2018.10.29 【追加】生年月日入力拡張　END
            ElseIf i_strGengo = "5" AndAlso IsNumeric(Trim(i_strYY)) AndAlso CShort(Trim(i_strYY)) = CShort(kj_strIniValNendoW) Then
                ' Code 5 in the current year other than 1, which the branch above takes first,
                ' allows months 1–9, without the kj_strIniValNengo condition used for code 4. With
                ' NendoW "3", "5","3","9" passes and "5","3","10" fails.
                If IsNumeric(Trim(i_strMM)) AndAlso 1 <= CShort(Trim(i_strMM)) AndAlso CShort(Trim(i_strMM)) <= 9 Then

                    '-- 今年度が1年度で入力年月が1年となりの場合月は入れられない

                Else
                    GoTo kj_ChkBirth_E
                End If

            Else
                ' Every other combination, including eras outside 1–5, accepts any numeric month
                ' from 1 to 12.
                If IsNumeric(Trim(i_strMM)) AndAlso 1 <= CShort(Trim(i_strMM)) AndAlso CShort(Trim(i_strMM)) <= 12 Then
                Else
                    GoTo kj_ChkBirth_E
                End If
            End If

            ' Reached only when no check jumped to the exit label.
            kj_ChkBirth = True

        End With
' Common exit; every jump arrives with kj_ChkBirth still False.
kj_ChkBirth_E:
    End Function
End Module
