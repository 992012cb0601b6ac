' Checks Japanese-era birth year-month input and checks whether a year-month string contains a
' period. kj_ChkBirthSub works in three stages: it confirms the era code against the calendar
' master table, bounds the year for that era, then bounds the month, with narrower ranges for era
' boundary years. Any failed stage exits early with False. The upper year limit for 令和 and the
' month caps for the current year come from shared settings in kj_HFVariable_v09. kj_ChkPeriod
' does not depend on the other function.
Option Strict Off
Option Explicit On

Imports gl_SLCommon32

Partial Module kj_DataChkCommon

    ''' <summary>
    ''' 生年月日をチェックする(月を入り口としてます)
    ''' </summary>
	Public Function kj_ChkBirthSub(ByRef i_strGengo As String, ByRef i_strYY As String, ByRef i_strMM As String) As Boolean
		
		'返り値
		kj_ChkBirthSub = False
		
		'■作業用変数定義
		'-----------------------------------------------------------------------------------------------------------------------------------
		Dim l_iGengoIni As Short
		
        '元号区分があるかチェック
        '-----------------------------------------------------------------------------------------------------------------------------------
		Dim l_bolGengoChk As Boolean
        l_bolGengoChk = False
        ' Each entry's output_cd is compared using only the text before its first null character,
        ' trimmed, so the input must equal that prefix exactly.
        For l_iGengoIni = 0 To gl_mas_calender_info.era_num - 1
            If i_strGengo = Trim(Left(gl_mas_calender_info.era(l_iGengoIni).output_cd, InStr(gl_mas_calender_info.era(l_iGengoIni).output_cd, vbNullChar) - 1)) Then
                l_bolGengoChk = True
                Exit For
            End If
        Next l_iGengoIni
		
        '元号区分が見つからないから終わり
        '-----------------------------------------------------------------------------------------------------------------------------------
		If l_bolGengoChk = False Then
			'異常
			Exit Function
        End If

        '存在する値の範囲をチェック
        '-----------------------------------------------------------------------------------------------------------------------------------
        Select Case i_strGengo
            ' Eras "1" and "2" pass the table lookup but are always rejected here, so no 明治 or 大正
            ' birth date is accepted.
            Case "1" '明治
                Exit Function
            Case "2" '大正
                Exit Function
            Case "3" '昭和
                ' AndAlso stops before CShort runs on non-numeric text, so "abc" returns False
                ' without an exception; "65" fails the 64 limit.
                If (IsNumeric(Trim(i_strYY)) AndAlso (1 <= CShort(Trim(i_strYY))) AndAlso (CShort(Trim(i_strYY)) <= 64)) Then
                Else
                    Exit Function
                End If
            Case "4" '平成
                If (IsNumeric(Trim(i_strYY)) AndAlso (1 <= CShort(Trim(i_strYY))) AndAlso (CShort(Trim(i_strYY)) <= 31)) Then
                Else
                    Exit Function
                End If
            Case "5" '令和
                ' The 令和 ceiling is the configured current year: if it is 6, year 7 is rejected.
                If (IsNumeric(Trim(i_strYY)) AndAlso (1 <= CShort(Trim(i_strYY))) AndAlso (CShort(Trim(i_strYY)) <= CShort(kj_HFVariable_v09.kj_strIniValNendoW))) Then
                Else
                    Exit Function
                End If
        End Select

        '月のチェックです。終わりは　[kj_ChkBirthSub = True]　で判断します
        '-----------------------------------------------------------------------------------------------------------------------------------
		If ((i_strGengo = "1") AndAlso (IsNumeric(Trim(i_strYY))) AndAlso (CShort(Trim(i_strYY)) = 45)) Then '明治時代の最後の年
			If (IsNumeric(Trim(i_strMM)) AndAlso (1 <= CShort(Trim(i_strMM))) AndAlso (CShort(Trim(i_strMM)) <= 7)) Then
			Else
				Exit Function
			End If
		ElseIf ((i_strGengo = "3") AndAlso (IsNumeric(Trim(i_strYY))) AndAlso (CShort(Trim(i_strYY)) = 1)) Then '昭和時代１年のころ
			' 昭和 1 accepts only month 12, and 昭和 64 accepts only month 1.
			If (IsNumeric(Trim(i_strMM)) AndAlso (CShort(Trim(i_strMM)) = 12)) Then
			Else
				Exit Function
			End If
		ElseIf ((i_strGengo = "3") AndAlso (IsNumeric(Trim(i_strYY))) AndAlso (CShort(Trim(i_strYY)) = 64)) Then '昭和時代の最後の年
			If (IsNumeric(Trim(i_strMM)) AndAlso (CShort(Trim(i_strMM)) = 1)) Then
			Else
				Exit Function
			End If
		ElseIf ((i_strGengo = "4") AndAlso (IsNumeric(Trim(i_strYY))) AndAlso (CShort(Trim(i_strYY)) = CShort(kj_HFVariable_v09.kj_strIniValNendoW)) AndAlso (i_strGengo = kj_HFVariable_v09.kj_strIniValNengo)) Then '平成時代の今年
            ' This branch applies only when the configured current era is also 平成. It allows
            ' months 1 to 9, and 1 to 4 when the current year is 31. Because it comes before the
            ' next branch, it takes precedence for 平成 31 in that case.
            If (IsNumeric(Trim(i_strMM)) AndAlso (1 <= CShort(Trim(i_strMM))) AndAlso (CShort(Trim(i_strMM)) <= 9)) Then
                If (CShort(kj_HFVariable_v09.kj_strIniValNendoW) = 31) Then
                    If (CShort(Trim(i_strMM)) > 4) Then
                        Exit Function
                    End If
                End If
            Else
                Exit Function
            End If
		ElseIf ((i_strGengo = "4") AndAlso (IsNumeric(Trim(i_strYY))) AndAlso (CShort(Trim(i_strYY)) = 31)) Then '平成時代の最後の年
            ' 平成 31 allows only months 1 to 4.
            If (IsNumeric(Trim(i_strMM)) AndAlso (1 <= CShort(Trim(i_strMM))) AndAlso (CShort(Trim(i_strMM)) <= 4)) Then
            Else
                Exit Function
            End If
		ElseIf ((i_strGengo = "5") AndAlso (IsNumeric(Trim(i_strYY))) AndAlso (CShort(Trim(i_strYY)) = 1)) Then '令和元年
            ' 令和 1 allows months 5 to 12. When the current year is also 1, months above 9 fail,
            ' leaving 5 to 9.
            If (IsNumeric(Trim(i_strMM)) AndAlso (5 <= CShort(Trim(i_strMM))) AndAlso (CShort(Trim(i_strMM)) <= 12)) Then
                '令和元年は５月からだから４月でもダメ
                If (CShort(kj_HFVariable_v09.kj_strIniValNendoW) = 1) Then
                    If (CShort(Trim(i_strMM)) > 9) Then
                        Exit Function
                    End If
                End If
            Else
                Exit Function
            End If
		ElseIf ((i_strGengo = "5") AndAlso (IsNumeric(Trim(i_strYY))) AndAlso (CShort(Trim(i_strYY)) = CShort(kj_HFVariable_v09.kj_strIniValNendoW))) Then '令和時代の今年
			' The current 令和 year is capped at month 9: with current year 6, input 6 and month 10
			' returns False.
			If (IsNumeric(Trim(i_strMM)) AndAlso (1 <= CShort(Trim(i_strMM))) AndAlso (CShort(Trim(i_strMM)) <= 9)) Then
			Else
				Exit Function
			End If
        Else

            ' Any other year accepts months 1 to 12.
            If ((IsNumeric(Trim(i_strMM))) AndAlso (1 <= CShort(Trim(i_strMM))) AndAlso (CShort(Trim(i_strMM)) <= 12)) Then
            Else
                Exit Function
            End If

        End If

		'チェックOK
		kj_ChkBirthSub = True
		
    End Function

    ''' <summary>
    ''' 請求年月の文字列が正しいかどうか
    ''' </summary>
    ''' <param name="i_strPeriodChk">請求年月文字列</param>
    Function kj_ChkPeriod(ByRef i_strPeriodChk As String) As Boolean

        ' Returns True only when neither the half-width "." nor the full-width "．" appears, so an
        ' empty string returns True.
        If InStr(1, i_strPeriodChk, ".") = 0 And InStr(1, i_strPeriodChk, "．") = 0 Then
            kj_ChkPeriod = True
        Else
            kj_ChkPeriod = False
        End If

    End Function


End Module
