' Summarizes the error entries held in kj_errmsg_info_ki and kj_errmsg_info_se, and loads detail
' records from a fixed-width receipt data file. The count and kind functions each walk Err_Renamed
' from index 0 to Err_num - 1. They decode each Err_Flg byte array with code page 932 and keep the
' trimmed text before the first null character, then act on the values "1" and "2".
' SE_All_Details_Get chooses the data directory from kj_strIniValUserKbn and reads the file line
' by line, slicing each line into a header_rec and an se_details_format. It appends the selected
' non-deleted detail records to kj_se_details_All_rec from index 1 upward. Failures go to one
' handler that logs or shows a message, closes the file and restores the cursor.
Option Strict Off
Option Explicit On

Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

Imports System.Runtime.InteropServices
Imports System.Drawing.Printing

Imports gl_Common32.gl_Common32
Partial Module kj_DataChkCommon
	
	'********************************************************************************
	' 機能      : ＣＤＢＬにする
	'
	' 返り      : 正常値（パラメータ）
	'             なし("0")
	'
	' 機能説明  : パラメータがCD型でなかったら0を返す
	'
	' 備考      : なし
	'
	'********************************************************************************
	Private Function CNum(ByVal terget As String) As Double
		' Any text that IsNumeric rejects gives 0 instead of raising an error, so "abc" returns 0
		' while "12.5" returns 12.5.
		If IsNumeric(terget) = False Then
            CNum = 0
            Exit Function
        End If
		CNum = CDbl(terget)
    End Function
    '********************************************************************************
    '   機能     : 組合;省令エラー存在チェック
    ' 　返り値　    : エラーの数
    ' 　備考     　 : なし
    '********************************************************************************
    Public Function KI_getKumiaiErrCnt() As Integer
        Dim ix As Short
        Dim cnt As Integer
        Dim wk_flg As String

        With kj_errmsg_info_ki
            For ix = 0 To .Err_num - 1
                ' Err_Flg holds Shift-JIS (code page 932) bytes padded with null characters, so
                ' only the trimmed text before the first null is compared.
                wk_flg = Trim(Left(System.Text.Encoding.GetEncoding(932).GetString(.Err_Renamed(ix).Err_Flg), InStr(System.Text.Encoding.GetEncoding(932).GetString(.Err_Renamed(ix).Err_Flg), vbNullChar) - 1))
                '20170630 仕様変更による保留と査定の保存と保留解除（保存と表示項目のみ）
                '保存ON
                If wk_flg = "1" Then
                    ' Flags "1" and "2" both add one, and any other value, blank included, is
                    ' ignored; flags "1", "0", "2" give a count of 2.
                    cnt = cnt + 1
                End If
                If wk_flg = "2" Then
                    cnt = cnt + 1
                End If
            Next
        End With
        ' With Err_num at 0 the loop does not run and the result is 0.
        KI_getKumiaiErrCnt = cnt
    End Function
    '********************************************************************************
    '   機能     : 組合エラー種類
    ' 　返り値　    : エラーの種類
    ' 　備考     　 : なし
    '********************************************************************************
    Public Function KI_getKumiaiErrKind() As String
        Dim ix As Short
        ' Stays "0" when there are no entries or none carries flag "1" or "2".
        Dim rtn As String = "0"
        Dim wk_flg As String

        With kj_errmsg_info_ki
            For ix = 0 To .Err_num - 1
                wk_flg = Trim(Left(System.Text.Encoding.GetEncoding(932).GetString(.Err_Renamed(ix).Err_Flg), InStr(System.Text.Encoding.GetEncoding(932).GetString(.Err_Renamed(ix).Err_Flg), vbNullChar) - 1))
                ' A "1" ends the scan at once, so it outranks "2". A "2" is only remembered, and a
                ' later "1" still replaces it. Flags "2", "1" return "1"; flags "2", "0" return
                ' "2".
                If wk_flg = "1" Then
                    rtn = "1"
                    Exit For
                End If
                If wk_flg = "2" Then
                    rtn = "2"
                End If
            Next
        End With
        KI_getKumiaiErrKind = rtn
    End Function

    '********************************************************************************
    '   機能     : 20170630セット関数追加
    '   戻り値   :  セット画面：セットエラー項目数
    '　機能説明　 : セット画面：チェックを行い、エラー情報を返す
    '　備考     : なし
    '********************************************************************************
    Public Function SE_getSetaiErrCnt() As Integer
        Dim ix As Short
        Dim cnt As Integer
        Dim wk_flg As String

        ' Same counting rule as KI_getKumiaiErrCnt, applied to the entries in kj_errmsg_info_se.
        With kj_errmsg_info_se
            For ix = 0 To .Err_num - 1
                wk_flg = Trim(Left(System.Text.Encoding.GetEncoding(932).GetString(.Err_Renamed(ix).Err_Flg), InStr(System.Text.Encoding.GetEncoding(932).GetString(.Err_Renamed(ix).Err_Flg), vbNullChar) - 1))
                '20170630 仕様変更による保留と査定の保存と保留解除（保存と表示項目のみ）
                '保存ON
                If wk_flg = "1" Then
                    cnt = cnt + 1
                End If
                If wk_flg = "2" Then
                    cnt = cnt + 1
                End If
            Next
        End With
        SE_getSetaiErrCnt = cnt
    End Function
    '********************************************************************************
    '   機能     : 20170630セット関数追加
    '   戻り値   : 「保留」があれば "1" 、「査定」がいっこでもあれば "2"
    '　機能説明　 : セットエラーの種類チェック
    '　備考     : なし
    '********************************************************************************
    Public Function SE_getSetaiErrKind() As String
        Dim ix As Short
        Dim rtn As String = "0"
        Dim wk_flg As String

        With kj_errmsg_info_se
            ' Same precedence as KI_getKumiaiErrKind: the first "1" wins immediately, otherwise
            ' any "2" gives "2", otherwise "0".
            For ix = 0 To .Err_num - 1
                wk_flg = Trim(Left(System.Text.Encoding.GetEncoding(932).GetString(.Err_Renamed(ix).Err_Flg), InStr(System.Text.Encoding.GetEncoding(932).GetString(.Err_Renamed(ix).Err_Flg), vbNullChar) - 1))
                If wk_flg = "1" Then
                    rtn = "1"
                    Exit For
                End If
                If wk_flg = "2" Then
                    rtn = "2"
                End If
            Next
        End With
        SE_getSetaiErrKind = rtn
    End Function

    '********************************************************************************
    '   機能     : A21（その他検索キー）の関係ある明細情報を取得
    '   引数　   : ByVal str_Rec_No    As String    ：対象レセプト番号
    '            : ByVal str_A21     As String   ： A21（その他検索キー）
    '   戻り値   : True  - 取得成功
    '            : False - 取得失敗
    '　機能説明　 : 配列から該当レセプトの明細情報を取得する
    '　備考     : なし
    '********************************************************************************
    Public Function SE_All_Details_Get(ByVal str_Rec_No As String, Optional ByVal str_A21 As String = "") As Boolean
        On Error GoTo SE_All_Details_Get_Err
        ' Set to False first, so the early exit for a missing file returns False.
        SE_All_Details_Get = False
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        Dim strBuff As String
        Dim vntBuff As Object
        Dim intFF As Integer

        Dim strLine As String
        Dim lngCount As Integer
        Dim lngStrCnt As Integer

        lngCount = 0

        '保留保険者の情報を別に作成
        ReDim kj_se_details_All_rec(0)

        'レセプトデータパス設定
        If kj_strIniValUserKbn = "1" Then
            strBuff = kj_strIniDatDir & "\" & kj_strTargetCyosaDat
        Else
            strBuff = kj_strIniInDatDir & "\" & kj_strTargetCyosaDat
        End If

        'レセプトデータが無い時エラー
        If Dir(strBuff) = "" Then
            Exit Function
        End If

        '検索キー（その他）を分解(22.1.13)
        vntBuff = Split(str_A21, ",", , CompareMethod.Binary)


        'レセプトデータファイルオープン
        intFF = FreeFile()
        FileOpen(intFF, strBuff, OpenMode.Input)

        Do Until EOF(intFF)
            strLine = LineInput(intFF)

            Dim pudtBuff_Head As ptypBuff_Head
            ' Each line holds a 50-character header followed by a detail part taken as the next
            ' 418 characters, from line positions 51 to 468.
            pudtBuff_Head.strBuff = Left(strLine, 50).ToCharArray
            Dim pudtBuff_Detail As ptypBuff_Detail
            pudtBuff_Detail.strBuff = Mid(strLine, 51, 418).ToCharArray

            Dim pudtHeader_Rec As header_rec
            With pudtHeader_Rec
                ' Mid offsets are 1-based within the 50-character header, so H_Record is
                ' characters 5 to 14 and H_Del_flg is character 36.
                .H_Year = Mid(CStr(pudtBuff_Head.strBuff), 1, 4).ToCharArray
                .H_Record = Mid(CStr(pudtBuff_Head.strBuff), 5, 10).ToCharArray
                .H_Make_date = Mid(CStr(pudtBuff_Head.strBuff), 15, 8).ToCharArray
                .H_Chosa_knd = Mid(CStr(pudtBuff_Head.strBuff), 23, 1).ToCharArray
                .H_Make_kbn = Mid(CStr(pudtBuff_Head.strBuff), 24, 1).ToCharArray
                .H_Err_Flg = Mid(CStr(pudtBuff_Head.strBuff), 25, 1).ToCharArray
                .H_Ret_Flg = Mid(CStr(pudtBuff_Head.strBuff), 26, 1).ToCharArray
                .H_Punch_Flg = Mid(CStr(pudtBuff_Head.strBuff), 27, 1).ToCharArray
                .H_Make_time1 = Mid(CStr(pudtBuff_Head.strBuff), 28, 6).ToCharArray
                .H_Reserved01 = Mid(CStr(pudtBuff_Head.strBuff), 34, 2).ToCharArray
                .H_Del_flg = Mid(CStr(pudtBuff_Head.strBuff), 36, 1).ToCharArray
                .H_Reserved02 = Mid(CStr(pudtBuff_Head.strBuff), 37, 1).ToCharArray
                .A_22 = Mid(CStr(pudtBuff_Head.strBuff), 38, 2).ToCharArray
                .A_23 = Mid(CStr(pudtBuff_Head.strBuff), 40, 11).ToCharArray
            End With

            Dim pudtDetails_Rec As se_details_format
            With pudtDetails_Rec
                ' These offsets are relative to the detail part, not the whole line; A_21 at
                ' detail position 57 is character 107 of the line.
                .A_01 = Mid(CStr(pudtBuff_Detail.strBuff), 1, 2).ToCharArray
                .A_02 = Mid(CStr(pudtBuff_Detail.strBuff), 3, 3).ToCharArray
                .A_03 = Mid(CStr(pudtBuff_Detail.strBuff), 6, 2).ToCharArray
                .A_04 = Mid(CStr(pudtBuff_Detail.strBuff), 8, 1).ToCharArray
                .A_05 = Mid(CStr(pudtBuff_Detail.strBuff), 9, 6).ToCharArray
                .A_06 = Mid(CStr(pudtBuff_Detail.strBuff), 15, 1).ToCharArray
                .A_07 = Mid(CStr(pudtBuff_Detail.strBuff), 16, 1).ToCharArray
                .A_08 = Mid(CStr(pudtBuff_Detail.strBuff), 17, 1).ToCharArray
                .A_09 = Mid(CStr(pudtBuff_Detail.strBuff), 18, 1).ToCharArray
                .A_11 = Mid(CStr(pudtBuff_Detail.strBuff), 19, 1).ToCharArray
                .A_13 = Mid(CStr(pudtBuff_Detail.strBuff), 20, 6).ToCharArray
                .A_14 = Mid(CStr(pudtBuff_Detail.strBuff), 26, 6).ToCharArray
                .A_18 = Mid(CStr(pudtBuff_Detail.strBuff), 32, 6).ToCharArray
                .A_19 = Mid(CStr(pudtBuff_Detail.strBuff), 38, 6).ToCharArray

                .A_15 = Mid(CStr(pudtBuff_Detail.strBuff), 44, 6).ToCharArray
                .A_16 = Mid(CStr(pudtBuff_Detail.strBuff), 50, 6).ToCharArray

                .A_20 = Mid(CStr(pudtBuff_Detail.strBuff), 56, 1).ToCharArray
                .A_21 = Mid(CStr(pudtBuff_Detail.strBuff), 57, 1).ToCharArray
                .A_17 = Mid(CStr(pudtBuff_Detail.strBuff), 58, 2).ToCharArray

                '20141105:UB63.
                '入院外（公費負担）のB項までをセット
                .B_41 = Mid(CStr(pudtBuff_Detail.strBuff), 60, 11).ToCharArray
                .B_42 = Mid(CStr(pudtBuff_Detail.strBuff), 71, 11).ToCharArray
                .B_43 = Mid(CStr(pudtBuff_Detail.strBuff), 82, 9).ToCharArray
                .B_44 = Mid(CStr(pudtBuff_Detail.strBuff), 91, 9).ToCharArray
                .B_45 = Mid(CStr(pudtBuff_Detail.strBuff), 100, 12).ToCharArray
                .B_46 = Mid(CStr(pudtBuff_Detail.strBuff), 112, 8).ToCharArray
                .B_51 = Mid(CStr(pudtBuff_Detail.strBuff), 120, 8).ToCharArray
                .B_47 = Mid(CStr(pudtBuff_Detail.strBuff), 128, 12).ToCharArray
                .B_48 = Mid(CStr(pudtBuff_Detail.strBuff), 140, 12).ToCharArray
                .B_49 = Mid(CStr(pudtBuff_Detail.strBuff), 152, 9).ToCharArray
                .B_50 = Mid(CStr(pudtBuff_Detail.strBuff), 161, 12).ToCharArray
                '入院内（食事療養）のD項までをセット
                .E_41 = Mid(CStr(pudtBuff_Detail.strBuff), 173, 11).ToCharArray
                .E_42 = Mid(CStr(pudtBuff_Detail.strBuff), 184, 11).ToCharArray
                .E_43 = Mid(CStr(pudtBuff_Detail.strBuff), 195, 9).ToCharArray
                .E_44 = Mid(CStr(pudtBuff_Detail.strBuff), 204, 9).ToCharArray
                .E_45 = Mid(CStr(pudtBuff_Detail.strBuff), 213, 12).ToCharArray
                .E_46 = Mid(CStr(pudtBuff_Detail.strBuff), 225, 8).ToCharArray
                .E_50 = Mid(CStr(pudtBuff_Detail.strBuff), 233, 8).ToCharArray
                .E_47 = Mid(CStr(pudtBuff_Detail.strBuff), 241, 12).ToCharArray
                .E_48 = Mid(CStr(pudtBuff_Detail.strBuff), 253, 12).ToCharArray
                .E_49 = Mid(CStr(pudtBuff_Detail.strBuff), 265, 9).ToCharArray

                '入院内（生活療養）のE項までをセット
                .C_41 = Mid(CStr(pudtBuff_Detail.strBuff), 274, 11).ToCharArray
                .C_42 = Mid(CStr(pudtBuff_Detail.strBuff), 285, 11).ToCharArray
                .C_43 = Mid(CStr(pudtBuff_Detail.strBuff), 296, 9).ToCharArray
                .C_44 = Mid(CStr(pudtBuff_Detail.strBuff), 305, 9).ToCharArray
                .C_45 = Mid(CStr(pudtBuff_Detail.strBuff), 314, 12).ToCharArray
                .C_46 = Mid(CStr(pudtBuff_Detail.strBuff), 326, 8).ToCharArray
                .C_47 = Mid(CStr(pudtBuff_Detail.strBuff), 334, 12).ToCharArray
                .C_48 = Mid(CStr(pudtBuff_Detail.strBuff), 346, 12).ToCharArray
                .C_49 = Mid(CStr(pudtBuff_Detail.strBuff), 358, 9).ToCharArray

                .D_00 = Mid(CStr(pudtBuff_Detail.strBuff), 367, 2).ToCharArray

                '有効レコードのみ取得（2009.04.28)
                If CStr(pudtHeader_Rec.H_Del_flg) <> "1" Then

                    '明細レコードで対象を抽出
                    '主傷病抽出（目的）
                    If Trim(CStr(pudtHeader_Rec.H_Record)) = str_Rec_No Then
                        '---
                    ElseIf str_A21 <> "" Then   ' その他検索キーだった場合
                        For lngStrCnt = 0 To UBound(vntBuff)
                            '主傷病（親）と一致かつ、関連主傷病
                            If Trim(CStr(vntBuff(lngStrCnt))) = Trim(CStr(pudtDetails_Rec.A_21)) Then
                                lngCount = lngCount + 1
                                ReDim Preserve kj_se_details_All_rec(lngCount)
                                kj_se_details_All_rec(lngCount) = pudtDetails_Rec
                                ' Leaving the loop after the first match adds each record at most
                                ' once, even if the key list repeats a value.
                                Exit For
                            End If
                        Next lngStrCnt
                    Else
                        '主傷病（子）だった場合
                        lngCount = lngCount + 1
                        ' ReDim Preserve grows the array by one element per appended record,
                        ' keeping the earlier entries.
                        ReDim Preserve kj_se_details_All_rec(lngCount)
                        kj_se_details_All_rec(lngCount) = pudtDetails_Rec
                    End If
                End If
            End With
        Loop
        ' The normal path closes the file before reporting success and restoring the default
        ' cursor.
        FileClose(intFF)
        SE_All_Details_Get = True
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        Exit Function
' Any runtime error in the body jumps here, and the function returns False.
SE_All_Details_Get_Err:
        SE_All_Details_Get = False
        ' A runtime error is logged through gl_Com.VbErrorVB6 with the program name and the system
        ' log path. Otherwise a pending message code in kj_strMsgCd is shown with kj_DispMsgBox.
        If Err.Number <> 0 Then
            Call gl_Com.VbErrorVB6(kj_strIniPgName, kj_strIniLogDir & "\" & kj_strIniSysLog, "frmSelect.cmdSearch_Click", "他保険者情報取得", "配列作成失敗", Err.Number, Err.Description)
        Else
            If kj_strMsgCd <> "" Then
                Call kj_DispMsgBox()
            End If
        End If
        ' intFF is nonzero only after FreeFile has run, so a failure before the open does not try
        ' to close a file.
        If intFF <> 0 Then FileClose(intFF)
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Function


End Module
