' Counts and classifies the insurer check errors stored in kj_HFVariable_v09.kj_errmsg_info_hs,
' and runs the summary-sheet checks. Both insurer functions decode each entry's Err_Flg bytes as
' code page 932 text up to the first null, then compare it with "1" and "2". SE_chkSetaiCU
' prepares datacheck_se_errors, calls seven check routines in order, and returns True only if
' every one passes.
Partial Module kj_DataChkCommon

#Region "保険者データチェックエラー情報　HS_getHokensyaErrCnt()"
    Public Function HS_getHokensyaErrCnt() As Integer

        Dim ii As Short
        Dim itemCnt As Integer
        Dim tmp As String
        With kj_HFVariable_v09.kj_errmsg_info_hs
            For ii = 0 To .Err_num - 1   'エラーフラグが"1"または"2"の件数取得
                ' The flag bytes must hold a null character: with none, InStr gives 0 and Left
                ' receives -1.
                tmp = Trim(Left(System.Text.Encoding.GetEncoding(932).GetString(.Err_Renamed(ii).Err_Flg), InStr(System.Text.Encoding.GetEncoding(932).GetString(.Err_Renamed(ii).Err_Flg), vbNullChar) - 1))
                If tmp = "1" Then itemCnt += 1
                ' Flags "1" and "2" both count, and any other value such as "0" is skipped.
                If tmp = "2" Then itemCnt += 1
            Next ii
        End With

        HS_getHokensyaErrCnt = itemCnt

    End Function
#End Region

#Region "保険者データチェックエラー情報　HS_getHokensyaErrKind()"
    Public Function HS_getHokensyaErrKind() As String
        Dim ii As Short
        Dim tmp As String
        Dim errFlg As String = "0"
        With kj_HFVariable_v09.kj_errmsg_info_hs
            For ii = 0 To .Err_num - 1   'エラーフラグの種別取得
                tmp = Trim(Left(System.Text.Encoding.GetEncoding(932).GetString(.Err_Renamed(ii).Err_Flg), InStr(System.Text.Encoding.GetEncoding(932).GetString(.Err_Renamed(ii).Err_Flg), vbNullChar) - 1))
                ' A "1" ends the loop at once, so flags "2","1" give "1" and "2" alone gives "2".
                ' No flagged entry, or an Err_num of 0, leaves "0".
                If tmp = "1" Then
                    errFlg = "1"
                    Exit For
                End If
                If tmp = "2" Then
                    errFlg = "2"
                End If
            Next ii
        End With

        HS_getHokensyaErrKind = errFlg

    End Function
#End Region

    '***************************************************

    '総括表データチェック　チェックルーチン

    '***************************************************

    '＜機能＞                                          *

    '          総括表データチェック　チェックルーチン  *

    '          このモジュールに属するルーチンをコール *

    '　　　　　全てのデータ項目をチェックする。　　　 *

    '＜パラメータ＞                                    *

    '　出力:　

    '　　　　　　すべてのデータ項目がチェック済みとする

    '　　　　　　１項目でもエラーの項目がある場合「ＦＡＬＳＥ」

    '　　　　　　それ以外「ＴＲＵＥ」

    '**********************************************************

    '***  総括表データチェック　チェックルーチン  ***

    Public Function SE_chkSetaiCU() As Boolean

        Dim all_OK As Boolean

        ' An err_no_124 of Nothing is taken to mean the error structure has not been initialized
        ' yet.
        If (IsNothing(datacheck_se_errors.err_no_124)) Then
            datacheck_se_errors.Initialize()
        End If

        all_OK = SE_chkSetaiFirst()
        ' And does not short-circuit, so each later check still runs after an earlier one returns
        ' False.
        all_OK = all_OK And SE_chkSetaiSecond()
        all_OK = all_OK And SE_chkSetaiThird()
        all_OK = all_OK And SE_chkSetaiFourth()
        all_OK = all_OK And SE_chkSetaiFifth()
        all_OK = all_OK And SE_chkSetaiSixth()
        all_OK = all_OK And SE_chkSetaiSeventh()

        If all_OK = True Then
            SE_chkSetaiCU = True

        Else
            SE_chkSetaiCU = False

        End If

        Exit Function

    End Function

End Module
