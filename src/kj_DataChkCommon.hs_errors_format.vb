' Defines a fixed-width record that holds a run of short error fields and one long character
' buffer, laid out so it can be marshaled as a flat block. Each field carries a MarshalAs size
' that fixes its width, and VBFixedString is also applied to every field. A new instance has every
' array field set to Nothing and every String field set to Nothing. Callers should call Initialize
' before they use the long buffer, and they must assign the single-character arrays themselves.
Imports Microsoft.VisualBasic.Compatibility
Imports System
Imports System.Runtime.InteropServices

Partial Module kj_DataChkCommon
#Region "エラー件数格納用構造体=hs_errors_format"
	''' <summary>
	''' The fields are declared in order, and a structure's marshaled layout follows declaration
	''' order. Reordering, inserting or removing a field shifts the offset of every later field. By
	''' declared marshal sizes, the record spans 44 × 1 + 4 × 2 + 56 = 108 character positions. Any
	''' fixed-length reader or writer that shares this record must match those widths exactly.
	''' </summary>
	Structure hs_errors_format
		''' <summary>
		''' The first 44 fields all use this same pattern: a Char array marshaled by value with
		''' SizeConst 1, so each one takes exactly one character position. Assigning a longer array
		''' does not widen the slot on the unmanaged side, because only the declared size is
		''' marshaled. These arrays start as Nothing because Initialize does not allocate them, so
		''' code that reads or writes them must first assign an array of length 1.
		''' </summary>
		<VBFixedString(1), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1)> Public err_no_001() As Char
		<VBFixedString(1), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1)> Public err_no_002() As Char
		<VBFixedString(1), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1)> Public err_no_003() As Char
		<VBFixedString(1), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1)> Public err_no_004() As Char
		<VBFixedString(1), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1)> Public err_no_005() As Char
		<VBFixedString(1), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1)> Public err_no_006() As Char
		<VBFixedString(1), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1)> Public err_no_007() As Char
		<VBFixedString(1), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1)> Public err_no_008() As Char
		<VBFixedString(1), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1)> Public err_no_009() As Char
		<VBFixedString(1), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1)> Public err_no_010() As Char
		<VBFixedString(1), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1)> Public err_no_011() As Char
		<VBFixedString(1), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1)> Public err_no_012() As Char
		<VBFixedString(1), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1)> Public err_no_013() As Char
		<VBFixedString(1), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1)> Public err_no_014() As Char
		<VBFixedString(1), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1)> Public err_no_015() As Char
		<VBFixedString(1), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1)> Public err_no_016() As Char
		<VBFixedString(1), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1)> Public err_no_017() As Char
		<VBFixedString(1), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1)> Public err_no_018() As Char
		<VBFixedString(1), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1)> Public err_no_019() As Char
		<VBFixedString(1), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1)> Public err_no_020() As Char
		<VBFixedString(1), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1)> Public err_no_021() As Char
		<VBFixedString(1), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1)> Public err_no_022() As Char
		<VBFixedString(1), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1)> Public err_no_023() As Char
		<VBFixedString(1), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1)> Public err_no_024() As Char
		<VBFixedString(1), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1)> Public err_no_025() As Char
		<VBFixedString(1), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1)> Public err_no_026() As Char
		<VBFixedString(1), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1)> Public err_no_027() As Char
		<VBFixedString(1), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1)> Public err_no_028() As Char
		<VBFixedString(1), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1)> Public err_no_029() As Char
		<VBFixedString(1), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1)> Public err_no_030() As Char
		<VBFixedString(1), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1)> Public err_no_031() As Char
		<VBFixedString(1), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1)> Public err_no_032() As Char
		<VBFixedString(1), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1)> Public err_no_033() As Char
		<VBFixedString(1), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1)> Public err_no_034() As Char
		<VBFixedString(1), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1)> Public err_no_035() As Char
		<VBFixedString(1), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1)> Public err_no_036() As Char
		''' <summary>
		''' This field sits at the same one-character width as its neighbours. Its position is fixed
		''' at the 37th slot of the record, counting from the first field as 1.
		''' </summary>
		<VBFixedString(1), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1)> Public err_no_037() As Char
		<VBFixedString(1), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1)> Public err_no_038() As Char
		<VBFixedString(1), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1)> Public err_no_039() As Char
		<VBFixedString(1), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1)> Public err_no_040() As Char
		<VBFixedString(1), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1)> Public err_no_041() As Char
		<VBFixedString(1), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1)> Public err_no_042() As Char
		<VBFixedString(1), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1)> Public err_no_043() As Char
		<VBFixedString(1), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1)> Public err_no_044() As Char
		''' <summary>
		''' Fields 045 through 048 are String rather than Char arrays, and they are marshaled as
		''' ByValTStr with SizeConst 2. With ByValTStr, the buffer size includes a terminating null
		''' character. For example, assigning "AB" marshals only "A" followed by the terminator, so
		''' at most one visible character survives the round trip. Each of these four fields still
		''' occupies two character positions, which puts the long buffer's offset at 44 + 8 = 52.
		''' </summary>
		<VBFixedString(1), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=2)> Public err_no_045 As String
		<VBFixedString(1), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=2)> Public err_no_046 As String
		<VBFixedString(1), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=2)> Public err_no_047 As String
		<VBFixedString(1), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=2)> Public err_no_048 As String
		''' <summary>
		''' This is the only array that Initialize sizes, to 56 elements, and it is marshaled with
		''' all 56.
		''' </summary>
		<VBFixedString(1), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=56)> Public err_no_049() As Char
		''' <summary>
		''' Allocates only the long buffer; every other array field keeps whatever value it had
		''' before, Nothing for a new instance.
		''' </summary>
		Public Sub Initialize()
			' ReDim with upper bound 55 gives indexes 0 through 55, which is 56 elements and
			' matches SizeConst. ReDim without Preserve discards any existing contents, so calling
			' Initialize again clears the buffer to default Char values.
			ReDim Me.err_no_049(55)
		End Sub
	End Structure
#End Region

End Module
