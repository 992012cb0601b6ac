' Holds the program's shared state as module-level Public fields, so each record below exists once
' and is read and written by every caller in the program. The record types are the input block
' passed between programs, the return status, the code-conversion settings, the error message, the
' values read from the settings file, the survey data records (insurer summary, household detail,
' household header and up to 13 member rows), the error-flag and error-item tables, and the
' insurer table. The only methods are the two Initialize subs on the error tables. Their arrays
' stay Nothing until Initialize is called, so it must run before any row is indexed.
Partial Module kj_HFVariable_v09
    'システム部情報
    '=====================================================================================
    '単項目定義
    '-------------------------------------------------------------------------------------
    '機能：PG間の入力情報を定義する。
    'メンバ：
    '   event_kbn   As String *1　　　'イベント区分 1:単なるイベント 2:サブシステム部品 3:その他の部品
    '   si_kbn      As String *1　　　入力区分 0:その他 1:入力時 2:登録後
    '   si_code     As String *2　　　オペコード
    '   si_range    As String *1　　　レンジ区分
    '   f_code      As String *6　　　ファイルコード
    '-------------------------------------------------------------------------------------
    '備考：なし
    '-------------------------------------------------------------------------------------
    Structure kj_SystemInfo_format
        ''' <summary>
        ''' The widths in the header comment are not enforced: these are plain Strings of any
        ''' length, and each one is Nothing until a caller assigns it.
        ''' </summary>
        Dim event_kbn As String
        Dim si_kbn As String
        Dim si_code As String
        Dim si_range As String
        Dim f_code As String
    End Structure
    '-------------------------------------------------------------------------------------
    '単項目定義
    '-------------------------------------------------------------------------------------
    '機能：システム部情報
    '属性：
    '備考：
    '-------------------------------------------------------------------------------------
    Public kj_system_info_rec As kj_SystemInfo_format

    'エラー判定部情報
    '=====================================================================================
    '単項目定義
    '-------------------------------------------------------------------------------------
    '機能：PG間リターン情報を定義する。
    'メンバ：
    '   return_kbn  As String *1 　リターン区分
    '   return_code As String *3　　リターンコード
    '   err_no      As String *4　　エラーNO
    '   err_inf     As String *50　 エラー情報
    '-------------------------------------------------------------------------------------
    '備考：なし
    '-------------------------------------------------------------------------------------
    Structure kj_Kjlib_status_format
        ''' <summary>
        ''' As above, the listed widths are only a convention. A status that was never set reads as
        ''' Nothing, not as an empty or zero code.
        ''' </summary>
        Dim return_kbn As String
        Dim return_code As String
        Dim err_no As String
        Dim err_inf As String
    End Structure
    '-------------------------------------------------------------------------------------
    '単項目定義
    '-------------------------------------------------------------------------------------
    '機能：エラー判定部情報
    '属性：
    '備考：
    '-------------------------------------------------------------------------------------
    Public kj_kjlib_sts_rec As kj_Kjlib_status_format

    'エラー判定部情報
    '=====================================================================================
    '単項目定義
    '-------------------------------------------------------------------------------------
    '機能：コード変換内容情報を定義する。
    'メンバ：
    '   code_henkan_kbn  As String *1    　コード変換区分(1:固定長相互変換 2:固定長-CSV変換 3:CSV-固定長変換)
    '   code_henkan_date As String *8 　　基準日付(YYYYMMDD)
    '-------------------------------------------------------------------------------------
    '備考：なし
    '-------------------------------------------------------------------------------------
    Structure kj_CodeHenkan_format
        ''' <summary>
        ''' The base date is kept as eight digits in a String, so ordering and comparison are
        ''' textual unless a caller converts it.
        ''' </summary>
        Dim code_henkan_kbn As String
        Dim code_henkan_date As String
    End Structure
    '-------------------------------------------------------------------------------------
    '単項目定義
    '-------------------------------------------------------------------------------------
    '機能：コード変換内容情報
    '属性：
    '備考：
    '-------------------------------------------------------------------------------------
    Public kj_code_henkan_rec As kj_CodeHenkan_format

    'エラー判定部情報
    '=====================================================================================
    '単項目定義
    '-------------------------------------------------------------------------------------
    '機能：エラーメッセージ情報
    'メンバ：
    '　err_kbn        As String *1 （エラー区分）
    '  msg_no         As String *4 （メッセージNo.）
    '  msg_region     As String （メッセージ領域）
    '-------------------------------------------------------------------------------------
    '備考：なし
    '-------------------------------------------------------------------------------------
    Structure kj_Errmessage_format
        Dim err_kbn As String
        Dim msg_no As String
        ''' <summary>
        ''' Unlike the other members, msg_region has no width in the header comment, so it may hold
        ''' a message of any length.
        ''' </summary>
        Dim msg_region As String
    End Structure
    '-------------------------------------------------------------------------------------
    '単項目定義
    '-------------------------------------------------------------------------------------
    '機能：エラーメッセージ情報
    '属性：
    '備考：
    '-------------------------------------------------------------------------------------
    Public kj_errmessage_rec As kj_Errmessage_format

    '設定情報
    '=====================================================================================
    '単項目定義
    '-------------------------------------------------------------------------------------
    '機能：設定ファイルから読み込んだ値
    'メンバ：
    '   kj_strIniValNendoW  対象年度（元号の年 例:"6"）
    '   kj_strIniValNengo   対象年度の元号コード（例:"5"）
    '-------------------------------------------------------------------------------------
    Public kj_strIniValNendoW As String
    ''' <summary>
    ''' The two values are meant to be used together. The year "6" only identifies a fiscal year
    ''' together with its era code, for example "5".
    ''' </summary>
    Public kj_strIniValNengo As String
    '   kj_strIniUserType       利用者種別
    '   kj_strIniValUsedYear    処理年月（YYYYMM）
    '   kj_strIniValIryoFuka … 医療・介護・後期の賦課限度額（…Last は前年度）
    '   kj_strIniValKeigen5Wari・kj_strIniValKeigen2Wari　軽減判定額
    '   kj_strKeyHokensyaNo     保険者番号
    Public kj_strIniUserType As String
    ''' <summary>
    ''' Processing month as six characters in YYYYMM form.
    ''' </summary>
    Public kj_strIniValUsedYear As String
    ''' <summary>
    ''' Every assessment limit and reduction threshold in this group is stored as text. Callers must
    ''' convert before doing arithmetic, and a value that was never loaded is Nothing rather than
    ''' "0".
    ''' </summary>
    Public kj_strIniValIryoFuka As String
    Public kj_strIniValKaigoFuka As String
    Public kj_strIniValKokiFuka As String
    Public kj_strIniValIryoFukaLast As String
    Public kj_strIniValKaigoFukaLast As String
    Public kj_strIniValKokiFukaLast As String
    Public kj_strIniValKeigen5Wari As String
    Public kj_strIniValKeigen2Wari As String
    Public kj_strKeyHokensyaNo As String
    '   kj_strIniValUserKbn     "1" は kj_strIniDatDir、それ以外は kj_strIniInDatDir から読む
    '   kj_strTargetCyosaDat    調査データファイル名
    '   kj_strIniPgName         プログラム名
    '   kj_strIniLogDir・kj_strIniSysLog　エラーログのフォルダとファイル名
    '   kj_strMsgCd             表示待ちのメッセージコード
    Public kj_strIniValUserKbn As String
    ''' <summary>
    ''' kj_strIniValUserKbn decides which of these two folders supplies the survey file: "1" selects
    ''' this one, and any other value selects kj_strIniInDatDir.
    ''' </summary>
    Public kj_strIniDatDir As String
    Public kj_strIniInDatDir As String
    Public kj_strTargetCyosaDat As String
    Public kj_strIniPgName As String
    Public kj_strIniLogDir As String
    Public kj_strIniSysLog As String
    ''' <summary>
    ''' The message code waiting to be shown stays set until some caller overwrites or clears it.
    ''' </summary>
    Public kj_strMsgCd As String

    '保険者データ・世帯データ
    '=====================================================================================
    '構造体定義
    '-------------------------------------------------------------------------------------
    '機能：総括表（保険者）レコード
    'メンバ：H_01～H_07 保険者情報、K_01～K_20 件数、I_01～I_16 金額、T_01～T_16 特記
    '-------------------------------------------------------------------------------------
    Structure kj_hs_details_format
        ''' <summary>
        ''' All summary fields are Strings that start as Nothing. Within the T group, T_15 is not
        ''' declared.
        ''' </summary>
        Dim H_01 As String
        Dim H_02 As String
        Dim H_03 As String
        Dim H_04 As String
        Dim H_05 As String
        Dim H_06 As String
        Dim H_07 As String
        Dim K_01 As String
        Dim K_02 As String
        Dim K_03 As String
        Dim K_04 As String
        Dim K_05 As String
        Dim K_06 As String
        Dim K_07 As String
        Dim K_08 As String
        Dim K_09 As String
        Dim K_10 As String
        Dim K_11 As String
        Dim K_12 As String
        Dim K_13 As String
        Dim K_14 As String
        Dim K_15 As String
        Dim K_16 As String
        Dim K_17 As String
        Dim K_18 As String
        Dim K_19 As String
        Dim K_20 As String
        Dim I_01 As String
        Dim I_02 As String
        Dim I_03 As String
        Dim I_04 As String
        Dim I_05 As String
        Dim I_06 As String
        Dim I_07 As String
        Dim I_08 As String
        Dim I_09 As String
        Dim I_10 As String
        Dim I_11 As String
        Dim I_12 As String
        Dim I_13 As String
        Dim I_14 As String
        Dim I_15 As String
        Dim I_16 As String
        Dim T_01 As String
        Dim T_02 As String
        Dim T_03 As String
        Dim T_04 As String
        Dim T_05 As String
        Dim T_06 As String
        Dim T_07 As String
        Dim T_08 As String
        Dim T_09 As String
        Dim T_10 As String
        Dim T_11 As String
        Dim T_12 As String
        Dim T_13 As String
        Dim T_14 As String
        Dim T_16 As String
    End Structure
    ''' <summary>
    ''' This single shared record holds one insurer summary at a time, so reading the next one
    ''' overwrites the current one.
    ''' </summary>
    Public kj_hs_details_rec As kj_hs_details_format

    '-------------------------------------------------------------------------------------
    '機能：世帯レコード（明細部）。D_00 は世帯員数
    '-------------------------------------------------------------------------------------
    Structure se_details_format
        ''' <summary>
        ''' Each field is a Char array whose length is set by whatever assigns it. Copying this
        ''' structure copies the array references, so the copy and the original share the same
        ''' characters.
        ''' </summary>
        Dim A_01() As Char
        Dim A_02() As Char
        Dim A_03() As Char
        Dim A_04() As Char
        Dim A_05() As Char
        Dim A_06() As Char
        Dim A_07() As Char
        Dim A_08() As Char
        Dim A_09() As Char
        Dim A_11() As Char
        Dim A_13() As Char
        Dim A_14() As Char
        Dim A_15() As Char
        Dim A_16() As Char
        Dim A_17() As Char
        Dim A_18() As Char
        Dim A_19() As Char
        Dim A_20() As Char
        Dim A_21() As Char
        Dim B_41() As Char
        Dim B_42() As Char
        Dim B_43() As Char
        Dim B_44() As Char
        Dim B_45() As Char
        Dim B_46() As Char
        Dim B_47() As Char
        Dim B_48() As Char
        Dim B_49() As Char
        Dim B_50() As Char
        Dim B_51() As Char
        Dim E_41() As Char
        Dim E_42() As Char
        Dim E_43() As Char
        Dim E_44() As Char
        Dim E_45() As Char
        Dim E_46() As Char
        Dim E_47() As Char
        Dim E_48() As Char
        Dim E_49() As Char
        Dim E_50() As Char
        Dim C_41() As Char
        Dim C_42() As Char
        Dim C_43() As Char
        Dim C_44() As Char
        Dim C_45() As Char
        Dim C_46() As Char
        Dim C_47() As Char
        Dim C_48() As Char
        Dim C_49() As Char
        ''' <summary>
        ''' The member count is kept as characters. It must be converted to a number before it can
        ''' bound kj_se_private_rec, whose valid indexes are 0 to 12.
        ''' </summary>
        Dim D_00() As Char
    End Structure
    ''' <summary>
    ''' The All array below starts at index 1 and is Nothing until it is ReDimmed. Copying
    ''' kj_se_details_rec into one of its elements shares that record's Char arrays instead of
    ''' duplicating them.
    ''' </summary>
    Public kj_se_details_rec As se_details_format
    ' 調査データから取得した明細（添字 1 から）
    Public kj_se_details_All_rec() As se_details_format

    '-------------------------------------------------------------------------------------
    '機能：世帯レコード（ヘッダー部）
    '-------------------------------------------------------------------------------------
    Structure header_rec
        ''' <summary>
        ''' The header fields, the two reserved fields included, are Char arrays that stay Nothing
        ''' until they are filled.
        ''' </summary>
        Dim H_Year() As Char
        Dim H_Record() As Char
        Dim H_Make_date() As Char
        Dim H_Chosa_knd() As Char
        Dim H_Make_kbn() As Char
        Dim H_Err_Flg() As Char
        Dim H_Ret_Flg() As Char
        Dim H_Punch_Flg() As Char
        Dim H_Make_time1() As Char
        Dim H_Reserved01() As Char
        Dim H_Del_flg() As Char
        Dim H_Reserved02() As Char
        Dim A_22() As Char
        Dim A_23() As Char
    End Structure
    ''' <summary>
    ''' One shared header, overwritten by each household that is read.
    ''' </summary>
    Public kj_header_rec As header_rec

    '-------------------------------------------------------------------------------------
    '機能：世帯員レコード　kj_se_private_rec(0)～(D_00 - 1)、最大１３人（0～12）
    '-------------------------------------------------------------------------------------
    Structure se_private_format
        ''' <summary>
        ''' SETAI_REC_NO and the D_ fields are Char arrays whose length depends on the assigning
        ''' code.
        ''' </summary>
        Dim SETAI_REC_NO() As Char
        Dim D_02() As Char
        Dim D_03() As Char
        Dim D_04() As Char
        Dim D_05() As Char
        Dim D_06() As Char
        Dim D_07() As Char
        Dim D_08() As Char
        Dim D_12() As Char
        Dim D_13() As Char
        Dim D_15() As Char
        Dim D_16() As Char
        Dim D_17() As Char
        Dim D_18() As Char
    End Structure
    ''' <summary>
    ''' An upper bound of 12 gives 13 elements, indexes 0 to 12. The array is allocated when the
    ''' module initializes, but every field in every element starts as Nothing.
    ''' </summary>
    Public kj_se_private_rec(12) As se_private_format

    'エラー情報
    '=====================================================================================
    '構造体定義
    '-------------------------------------------------------------------------------------
    '機能：エラー情報の１行
    'メンバ：
    '   Err_Flg     エラーフラグ（コードページ932の "0"・"1"・"2" と NUL）
    '   Err_Knd     利用者種別（kj_strIniUserType）ごとのエラー種別（"1" または "2" の１バイト）
    '-------------------------------------------------------------------------------------
    Structure kj_err_format
        ''' <summary>
        ''' Getting "0" plus NUL from code page 932 gives two bytes, 0x30 and 0x00. Flags must
        ''' therefore be compared as byte arrays, not as Strings.
        ''' </summary>
        Dim Err_Flg() As Byte
        ''' <summary>
        ''' Initialize does not set Err_Knd, so it stays Nothing in every row until a check writes
        ''' it.
        ''' </summary>
        Dim Err_Knd() As Byte
    End Structure

    '-------------------------------------------------------------------------------------
    '機能：エラー項目（コードページ932の項目番号、NUL 埋め）
    '-------------------------------------------------------------------------------------
    Structure kj_item_format
        ''' <summary>
        ''' Item numbers are code-page-932 bytes padded with NUL, so readers should stop at the
        ''' first 0x00 byte.
        ''' </summary>
        Dim Item_no() As Byte
    End Structure

    '-------------------------------------------------------------------------------------
    '機能：エラー情報テーブル。Err_num は使用行数（行 0～Err_num - 1）
    '-------------------------------------------------------------------------------------
    Structure kj_errmsg_info_format
        ''' <summary>
        ''' Initialize does not reset Err_num. Any count from an earlier run stays in place even
        ''' though the rows it counted have been reallocated.
        ''' </summary>
        Dim Err_num As Integer
        Dim Err_Renamed() As kj_err_format
        ' 行の上限まで確保し、すべてのエラーフラグを "0" にする
        Public Sub Initialize(ByVal rowMax As Integer)
            ' ReDim without Preserve drops any earlier rows. The call allocates rowMax + 1 rows;
            ' for example, 102 gives rows 0 to 102, which is 103 rows.
            ReDim Err_Renamed(rowMax)
            ' The loop is inclusive, so it reaches the last row, rowMax, which the ReDim created.
            For i As Integer = 0 To rowMax
                ' GetBytes is called once per row, so each row gets its own new flag array.
                ' Writing one row's flag therefore never changes another row's flag.
                Err_Renamed(i).Err_Flg = System.Text.Encoding.GetEncoding(932).GetBytes("0" & vbNullChar)
            Next
        End Sub
    End Structure
    ''' <summary>
    ''' Calling Initialize directly on one of these module fields changes the field itself. Calling
    ''' it on a copy held in a local variable would only initialize that copy.
    ''' </summary>
    Public kj_errmsg_info_hs As kj_errmsg_info_format
    Public kj_errmsg_info_se As kj_errmsg_info_format
    Public kj_errmsg_info_ki As kj_errmsg_info_format

    '-------------------------------------------------------------------------------------
    '機能：エラー項目テーブル　Item(行, 列)
    '-------------------------------------------------------------------------------------
    Structure kj_errmsg_item_info_format
        ''' <summary>
        ''' The table is indexed as Item(row, column), and each cell holds one item-number byte
        ''' array.
        ''' </summary>
        Dim Item(,) As kj_item_format
        Public Sub Initialize(ByVal rowMax As Integer, ByVal colMax As Integer)
            ' Both bounds are inclusive. For example, 47 and 57 allocate 48 × 58 = 2,784 cells,
            ' and 578 and 90 allocate 579 × 91 = 52,689 cells, all with Item_no set to Nothing. A
            ' second call discards every earlier cell.
            ReDim Item(rowMax, colMax)
        End Sub
    End Structure
    ''' <summary>
    ''' There are item tables only for the hs and se checks; the ki error table has no matching item
    ''' table.
    ''' </summary>
    Public kj_errmsg_item_info_hs As kj_errmsg_item_info_format
    Public kj_errmsg_item_info_se As kj_errmsg_item_info_format

    '-------------------------------------------------------------------------------------
    '機能：各テーブルの行・列の上限（チェックが使う最大の添字）
    '-------------------------------------------------------------------------------------
    Public Const kj_ERR_ROW_MAX_HS As Integer = 102
    ''' <summary>
    ''' These constants are the highest index a check uses, not a count. Given as rowMax, 609
    ''' produces 610 rows, 0 to 609.
    ''' </summary>
    Public Const kj_ERR_ROW_MAX_SE As Integer = 609
    Public Const kj_ITEM_ROW_MAX_HS As Integer = 47
    Public Const kj_ITEM_COL_MAX_HS As Integer = 57
    Public Const kj_ITEM_ROW_MAX_SE As Integer = 578
    Public Const kj_ITEM_COL_MAX_SE As Integer = 90

    '保険者テーブル
    '=====================================================================================
    '-------------------------------------------------------------------------------------
    '機能：保険者テーブル　dat(0)～dat(hoken_num - 1)
    'メンバ：
    '   hoken_cod   都道府県コード２桁＋保険者番号（コードページ932、NUL まで）
    '   gun_no      郡市区番号
    '-------------------------------------------------------------------------------------
    Structure kj_hoken_dat_format
        ''' <summary>
        ''' The code is two prefecture digits followed by the insurer number, in code page 932
        ''' bytes. A match must compare bytes only up to the NUL terminator.
        ''' </summary>
        Dim hoken_cod() As Byte
        Dim gun_no As String
    End Structure
    Structure kj_hoken_tbl_format
        ''' <summary>
        ''' hoken_num is the number of filled entries, so only dat(0) to dat(hoken_num - 1) are
        ''' meaningful.
        ''' </summary>
        Dim hoken_num As Integer
        Dim dat() As kj_hoken_dat_format
    End Structure
    ''' <summary>
    ''' A single shared insurer table for the whole program. Its dat array is Nothing until it is
    ''' allocated.
    ''' </summary>
    Public kj_hoken_tbl_rec As kj_hoken_tbl_format

    '共通クラス
    Public gl_Com As New gl_Common32.gl_Common32

End Module
