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
        ''' The widths listed above are not enforced. A String member takes any length, so a caller
        ''' that needs fixed-width output must pad or cut each field itself.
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
        ''' A Structure is a value type, so copying kj_kjlib_sts_rec into a local gives an
        ''' independent copy. Writes to that copy do not reach the shared module field.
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
        ''' Members never assigned stay Nothing, not an empty string. Comparing them to "" with = in
        ''' Visual Basic still counts as equal, but calling a String method on them throws.
        ''' </summary>
        Dim code_henkan_kbn As String
        ''' <summary>
        ''' The date is held as text; nothing in this structure parses or checks its YYYYMMDD form.
        ''' </summary>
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
        ''' Unlike err_kbn and msg_no, msg_region has no stated width in the header, so its length
        ''' is set only by whatever assigns it.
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
    Public kj_strIniValNengo As String

End Module
