' Sets up the work arrays of se_errors_format and declares two fixed-length character buffer
' structures, one for a 418-character detail record and one for a 50-character head record.
' Initialize must run before any err_no array is indexed.
Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices
Partial Module kj_DataChkCommon

#Region "エラー番号定数 ※V23共通 全機能必要なものを設定すること 重複なきこと 2006.10.26 半角数字のエラー番号は設定不可"
#End Region

#Region "共通構造体 ワークエリア"
#End Region

#Region "共通関数"

    Partial Public Structure se_errors_format
        ''' <summary>
        ''' ReDim without Preserve discards existing contents, so calling Initialize again clears
        ''' every array.
        ''' </summary>
        Public Sub Initialize()
            ' A ReDim bound is the upper index, so (12) gives 13 elements, indices 0 to 12.
            ReDim err_no_124(12)
            ReDim err_no_126(12)
            ' From here the bound is 13, giving 14 elements, one more slot than the 12-bound
            ' arrays.
            ReDim err_no_130(13)
            ReDim err_no_131(13)
            ReDim err_no_133(13)
            ReDim err_no_135(13)
            ReDim err_no_136(13)
            ReDim err_no_137(13)
            ReDim err_no_138(13)
            ReDim err_no_139(13)
            ReDim err_no_140(13)
            ReDim err_no_141(13)
            ReDim err_no_142(13)
            ReDim err_no_143(13)
            ReDim err_no_144(13)
            ReDim err_no_145(13)
            ReDim err_no_146(13)
            ReDim err_no_147(13)
            ReDim err_no_148(13)
            ReDim err_no_149(13)
            ReDim err_no_151(13)
            ReDim err_no_152(13)
            ReDim err_no_192(12)
            ReDim err_no_193(12)
            ReDim err_no_194(12)
            ReDim err_no_195(12)
            ReDim err_no_225(12)
            ReDim err_no_251(12)
            ReDim err_no_252(12)
        End Sub
    End Structure

    Private Structure ptypBuff_Detail
        ''' <summary>
        ''' The marshaling attribute fixes the array at 418 inline chars, but the array itself still
        ''' needs allocating.
        ''' </summary>
        <VBFixedString(418), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=418)> Public strBuff() As Char
    End Structure

    Private Structure ptypBuff_Head
        ''' <summary>
        ''' Same pattern as the detail buffer, sized at 50 characters.
        ''' </summary>
        <VBFixedString(50), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=50)> Public strBuff() As Char
    End Structure


#End Region

End Module
