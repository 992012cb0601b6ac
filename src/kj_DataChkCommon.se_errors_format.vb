Partial Module kj_DataChkCommon

#Region "エラー定型"

    '## エラー定型 (パブリック宣言)
    Partial Public Structure se_errors_format

        ''' <summary>
        ''' One slot per numbered error, from err_no_000 to err_no_257, which makes 258 slots in
        ''' all. Each slot is fixed at one character by both MarshalAs SizeConst:=1 and
        ''' VBFixedString(1). The declaration order sets the order of the slots, so err_no_NNN sits
        ''' at zero-based offset NNN. For example, err_no_124 is the 125th character and err_no_257
        ''' is the 258th. Inserting, removing or reordering a field moves every later flag to a
        ''' different offset. A new instance has every field set to Nothing. A Char array field must
        ''' therefore be given a one-element array before element 0 is read or written, or the
        ''' access throws NullReferenceException. Most flags are Char arrays, but some are Strings,
        ''' so code that reads or sets a flag must use the type declared on that field.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_000() As Char

        ''' <summary>
        ''' err_no_001 is at offset 1 here, but hs_errors_format in this module begins with its own
        ''' err_no_001 at offset 0, because that structure has no err_no_000. For flags 001 to 044
        ''' the same name therefore sits one character earlier in hs_errors_format: err_no_044 is at
        ''' offset 44 here and at offset 43 there.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_001() As Char

        ''' <summary>
        ''' Copying the structure copies the reference held in this field, not the character.
        ''' Writing err_no_002(0) through one copy shows in every copy. Assigning a new array to
        ''' err_no_002 in one copy leaves the other copies pointing at the old array.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_002() As Char

        ''' <summary>
        ''' Initialize in the other part of this structure ReDims only the fields declared As
        ''' String(), all 29 of them. It never allocates err_no_003 or any of the 229 Char array
        ''' flags, so this field is still Nothing after Initialize until a caller assigns it.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_003() As Char

        ''' <summary>
        ''' SizeConst:=1 and VBFixedString(1) must stay equal here, as on every flag. If only one of
        ''' them changes, this slot has a different width in marshalling than in Visual Basic
        ''' fixed-length I/O, and the two layouts then disagree on the offset of every later flag.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_004() As Char

        ''' <summary>
        ''' An empty array such as New Char() {} is not Nothing, yet reading err_no_005(0) from it
        ''' throws IndexOutOfRangeException. A flag can be read only once its array has index 0, so
        ''' a null check alone is not enough before reading element 0.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_005() As Char

        ''' <summary>
        ''' Passing the structure ByVal copies its fields. A callee that writes err_no_006(0)
        ''' therefore changes the array the caller also holds, and the caller sees the new
        ''' character. Only a callee that assigns a whole new array to err_no_006 keeps the change
        ''' to its own copy.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_006() As Char

        ''' <summary>
        ''' In a plain text sort, the zero-padded three-digit names come out in the same order as
        ''' the offsets: err_no_007 comes before err_no_070, which comes before err_no_100.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_007() As Char

        ''' <summary>
        ''' Is on two of these fields compares array references, not characters. To test whether two
        ''' instances hold the same flag value, first check that both arrays exist and have an
        ''' element, then compare err_no_008(0) from each.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_008() As Char

        ''' <summary>
        ''' err_no_009 is at offset 9, the tenth character. Every number from 000 to 257 has exactly
        ''' one field and there is no gap, which is what lets the digits in a name equal its offset.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_009() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_010() As Char

        ''' <summary>
        ''' Each element is one Char, a single UTF-16 code unit. A character outside the Basic
        ''' Multilingual Plane takes two code units, so it does not fit in a one-element flag.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_011() As Char

        ''' <summary>
        ''' From a String s, s.ToCharArray() returns a new array of s.Length elements. Only a
        ''' one-character s gives an array that matches SizeConst:=1. An empty s gives an array with
        ''' no index 0.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_012() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_013() As Char

        ''' <summary>
        ''' New Char() {c} builds a fresh one-element array from a Char c. Assigning a fresh array
        ''' each time a flag is set detaches this instance from copies that shared the previous
        ''' array. Writing err_no_014(0) in place keeps those copies linked.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_014() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_015() As Char

        ''' <summary>
        ''' A flag that may be unset needs two checks before element 0 is read: err_no_016 IsNot
        ''' Nothing, and its Length is at least 1. If the first check fails, the read throws
        ''' NullReferenceException; if the second fails, it throws IndexOutOfRangeException.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_016() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_017() As Char

        ''' <summary>
        ''' Declaration order alone sets the offset: err_no_018 is at offset 18 because it is the
        ''' 19th field declared, counting err_no_000. Renaming a field never moves it, and the
        ''' digits in a name do not place it.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_018() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_019() As Char

        ''' <summary>
        ''' A flag can be cleared by writing ChrW(0) into element 0 or by setting the field back to
        ''' Nothing. These leave different states: after the first, element 0 can still be read;
        ''' after the second, reading it throws.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_020() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_021() As Char

        ''' <summary>
        ''' Dim x As se_errors_format gives an instance with every field already Nothing, because a
        ''' Visual Basic structure cannot declare its own parameterless Sub New. No code runs on
        ''' declaration, so Initialize has to be called explicitly before the String array fields
        ''' are used.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_022() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_023() As Char

        ''' <summary>
        ''' In ReDim err_no_024(0) the number is the highest index, not the length. Bound 0 gives
        ''' exactly one element, the size this flag expects, in the same way that bound 12 in
        ''' Initialize gives 13 elements.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_024() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_025() As Char

        ''' <summary>
        ''' Equals on two instances uses ValueType.Equals, which compares each array field with
        ''' Object.Equals, that is, by reference. Two instances that hold the same characters in
        ''' separate arrays therefore compare as not equal.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_026() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_027() As Char

        ''' <summary>
        ''' Flags 000 through 123 form an unbroken run of 124 Char array fields. Code that handles
        ''' only this range can treat every flag as a one-element Char array without checking its
        ''' declared type.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_028() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_029() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_030() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_031() As Char

        ''' <summary>
        ''' When instances are held in a List(Of se_errors_format), the indexer returns a copy.
        ''' list(i).err_no_032(0) = c still reaches the shared array. list(i).err_no_032 = New
        ''' Char() {c} does not compile, because the copy is a value and cannot be the target of an
        ''' assignment.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_032() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_033() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_034() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_035() As Char

        ''' <summary>
        ''' In a For Each loop over a collection of these structures, the loop variable is a copy.
        ''' An array assigned to err_no_036 on it is lost after the iteration, but a write to
        ''' element 0 of an existing array is kept.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_036() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_037() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_038() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_039() As Char

        ''' <summary>
        ''' Storing an instance in an Object variable boxes a copy. If a new array is later assigned
        ''' to err_no_040 on the original, the boxed copy does not see it, but element writes to the
        ''' array they still share are visible in both.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_040() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_041() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_042() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_043() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_044() As Char

        ''' <summary>
        ''' In hs_errors_format, err_no_045 to err_no_048 are Strings marshalled with ByValTStr and
        ''' SizeConst:=2. Here they are one-element Char arrays with SizeConst:=1. Moving a value
        ''' between the two needs a conversion, such as New Char() {s(0)} from a String s, or
        ''' CStr(err_no_045(0)) in the other direction.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_045() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_046() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_047() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_048() As Char

        ''' <summary>
        ''' hs_errors_format also has a field named err_no_049, but there it holds 56 characters and
        ''' its own Initialize sizes it with bound 55. Here err_no_049 holds one character and no
        ''' Initialize allocates it, so the two fields share a name but not a size.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_049() As Char

        ''' <summary>
        ''' Calling Initialize again to reset the flags replaces only the String array fields. Char
        ''' flags such as err_no_050 keep whatever array and character they held, so resetting every
        ''' flag also means setting each Char field again.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_050() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_051() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_052() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_053() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_054() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_055() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_056() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_057() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_058() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_059() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_060() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_061() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_062() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_063() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_064() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_065() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_066() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_067() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_068() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_069() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_070() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_071() As Char

        ''' <summary>
        ''' Reflection can reach a flag by name, as in
        ''' GetType(se_errors_format).GetField("err_no_072"). The FieldType it reports is Char() for
        ''' this field but String() for fields such as err_no_136, so code that reads flags this way
        ''' must branch on that type.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_072() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_073() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_074() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_075() As Char

        ''' <summary>
        ''' FieldInfo.SetValue called with a structure variable works on a boxed copy, so the
        ''' original's field is not replaced. To set a field this way, box the instance into an
        ''' Object, call SetValue on it, and unbox the result, or write element 0 of the existing
        ''' array instead.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_076() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_077() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_078() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_079() As Char

        ''' <summary>
        ''' The name for flag n can be built with String.Format("err_no_{0:000}", n). For example, n
        ''' = 80 gives err_no_080 and n = 5 gives err_no_005, matching the zero padding of the
        ''' declarations.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_080() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_081() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_082() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_083() As Char

        ''' <summary>
        ''' ReDim err_no_084(0) is another way to allocate this flag. Without Preserve it replaces
        ''' any existing array, so the earlier character is lost and element 0 becomes ChrW(0).
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_084() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_085() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_086() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_087() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_088() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_089() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_090() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_091() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_092() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_093() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_094() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_095() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_096() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_097() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_098() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_099() As Char

        ''' <summary>
        ''' From err_no_100 the number uses all three digits. The names below 100 are zero-padded,
        ''' so the digits in every name still equal the field's offset: err_no_099 is the 100th
        ''' character and err_no_100 is the 101st.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_100() As Char

        ''' <summary>
        ''' err_no_101 is at offset 101, the 102nd character. The 23 Char array flags from 101 to
        ''' 123 separate it from the first String array field, err_no_124.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_101() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_102() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_103() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_104() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_105() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_106() As Char

        ''' <summary>
        ''' A With block on a structure variable works on that variable itself. Inside it,
        ''' .err_no_107(0) = c writes the shared array, and .err_no_107 = New Char() {c} replaces
        ''' the field on that same instance.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_107() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_108() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_109() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_110() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_111() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_112() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_113() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_114() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_115() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_116() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_117() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_118() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_119() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_120() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_121() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_122() As Char

        ''' <summary>
        ''' err_no_123 is the last field of the leading Char array run. The next field, err_no_124,
        ''' is declared As String() and Initialize sizes it to 13 elements, so from here on each
        ''' field's type has to be checked before use.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_123() As Char

        ''' <summary>
        ''' err_no_124 is the first flag declared as a String rather than a Char array. It takes a
        ''' one-character string value, where its neighbours take a one-element Char array.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=1), VBFixedString(1)> _
        Public err_no_124() As String

        ''' <summary>
        ''' err_no_125 is a Char array again, so the type changes from one field to the next. Check
        ''' each declaration before assigning, because a String cannot be assigned to a Char array
        ''' field.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_125() As Char

        ''' <summary>
        ''' err_no_126 is a String, set on its own between the Char array fields 125 and 127.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=1), VBFixedString(1)> _
        Public err_no_126() As String

        ''' <summary>
        ''' err_no_127 to err_no_129 are Char arrays, so Initialize skips them. After Initialize,
        ''' their neighbours err_no_126 and err_no_130 hold String arrays of 13 and 14 elements,
        ''' while these three stay Nothing.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_127() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_128() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_129() As Char

        ''' <summary>
        ''' err_no_130 and err_no_131 are Strings, err_no_132 is a Char array, and err_no_133 is a
        ''' String again. In this range, check the type one field at a time.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=1), VBFixedString(1)> _
        Public err_no_130() As String

        ''' <summary>
        ''' Declared As String(), err_no_131 is an array of Strings, not a single String. Initialize
        ''' gives it bound 13, so indices 0 to 13 are valid. A value is written to one element, as
        ''' in err_no_131(0), and each element starts as Nothing.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=1), VBFixedString(1)> _
        Public err_no_131() As String

        ''' <summary>
        ''' err_no_132 sits between two String array fields but is a Char array, and Initialize does
        ''' not size it. Reading err_no_132(0) straight after Initialize still throws
        ''' NullReferenceException.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_132() As Char

        ''' <summary>
        ''' Initialize gives err_no_133 bound 13, which means fourteen elements. A loop written as
        ''' For i = 0 To UBound(err_no_133) follows that bound, whereas a literal 12 copied from a
        ''' loop over err_no_124 would skip index 13.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=1), VBFixedString(1)> _
        Public err_no_133() As String

        ''' <summary>
        ''' err_no_134 is a Char array flag between the String arrays 133 and 135. It follows the
        ''' one-element rule of the Char flags, while its neighbours store strings in indexed
        ''' elements.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_134() As Char

        ''' <summary>
        ''' From err_no_135 through err_no_149 every flag is a String. This is the longest unbroken
        ''' run of String flags in the structure.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=1), VBFixedString(1)> _
        Public err_no_135() As String

        ''' <summary>
        ''' Before Initialize has run, err_no_136 is Nothing. UBound(err_no_136) then throws
        ''' ArgumentNullException, and err_no_136.Length throws NullReferenceException. Initialize
        ''' must therefore run before any loop over these String arrays.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=1), VBFixedString(1)> _
        Public err_no_136() As String

        ''' <summary>
        ''' Each element of this String array can hold a String of any length. The one-character
        ''' size in the attributes does not limit what the managed array holds, so keeping each
        ''' element to one character is up to the code that writes it.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=1), VBFixedString(1)> _
        Public err_no_137() As String

        ''' <summary>
        ''' Assigning a String directly to err_no_138, without an index, does not compile, because
        ''' the field is a String array. Write one element instead, as in err_no_138(0) = s.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=1), VBFixedString(1)> _
        Public err_no_138() As String

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=1), VBFixedString(1)> _
        Public err_no_139() As String

        ''' <summary>
        ''' After Initialize, err_no_140 has 14 elements, like every String array from 130 to 152.
        ''' Among the String arrays, only 124, 126, 192 to 195, 225, 251 and 252 get 13.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=1), VBFixedString(1)> _
        Public err_no_140() As String

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=1), VBFixedString(1)> _
        Public err_no_141() As String

        ''' <summary>
        ''' Arrays of the same size are still separate. ReDim creates a new array for each field, so
        ''' writing err_no_142(3) leaves element 3 of err_no_141 and err_no_143 unchanged.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=1), VBFixedString(1)> _
        Public err_no_142() As String

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=1), VBFixedString(1)> _
        Public err_no_143() As String

        ''' <summary>
        ''' Index 13 is the last valid index here. err_no_144(14) throws IndexOutOfRangeException,
        ''' and so does err_no_124(13), because those two fields get different bounds.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=1), VBFixedString(1)> _
        Public err_no_144() As String

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=1), VBFixedString(1)> _
        Public err_no_145() As String

        ''' <summary>
        ''' Array.Clear(err_no_146, 0, err_no_146.Length) sets every element back to Nothing without
        ''' replacing the array, so copies that share it see the cleared state. Calling Initialize
        ''' instead replaces the array, so earlier copies keep the old values.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=1), VBFixedString(1)> _
        Public err_no_146() As String

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=1), VBFixedString(1)> _
        Public err_no_147() As String

        ''' <summary>
        ''' err_no_148 and err_no_149 close the 15-field String array run that starts at err_no_135
        ''' (135 to 149 inclusive). The next field, err_no_150, is a Char array that Initialize
        ''' leaves as Nothing.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=1), VBFixedString(1)> _
        Public err_no_148() As String

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=1), VBFixedString(1)> _
        Public err_no_149() As String

        ''' <summary>
        ''' err_no_150 is a Char array between two groups of Strings: 135 to 149 before it, and 151
        ''' to 152 after it.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_150() As Char

        ''' <summary>
        ''' err_no_151 and err_no_152 are Strings. They are the last String flags before err_no_192.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=1), VBFixedString(1)> _
        Public err_no_151() As String

        ''' <summary>
        ''' err_no_152 is the last field that Initialize sizes with bound 13. After it, Initialize
        ''' moves on to err_no_192, so it leaves every field from 153 to 191 as Nothing.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=1), VBFixedString(1)> _
        Public err_no_152() As String

        ''' <summary>
        ''' From err_no_153 through err_no_191 every flag is a one-element Char array.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_153() As Char

        ''' <summary>
        ''' err_no_154 belongs to a 39-field Char array run, 153 through 191, the longest after 000
        ''' to 123. Each of these flags needs a one-element Char array assigned by the caller.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_154() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_155() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_156() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_157() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_158() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_159() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_160() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_161() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_162() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_163() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_164() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_165() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_166() As Char

        ''' <summary>
        ''' A structure read from a ReadOnly field or returned by a property is a copy. An element
        ''' write through that copy still reaches the shared array, so err_no_167(0) = c changes the
        ''' original's flag as well.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_167() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_168() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_169() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_170() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_171() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_172() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_173() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_174() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_175() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_176() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_177() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_178() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_179() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_180() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_181() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_182() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_183() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_184() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_185() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_186() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_187() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_188() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_189() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_190() As Char

        ''' <summary>
        ''' err_no_191 ends the 39-field Char array run. The next field, err_no_192, is a String
        ''' array that Initialize sizes with bound 12, one lower than the bound used for the 130 to
        ''' 152 group.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_191() As Char

        ''' <summary>
        ''' From err_no_192 through err_no_195 the flags are Strings. They take one-character string
        ''' values rather than Char arrays.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=1), VBFixedString(1)> _
        Public err_no_192() As String

        ''' <summary>
        ''' After Initialize, err_no_193 is a String array with bound 12: 13 elements, indices 0 to
        ''' 12. A loop copied from code written for err_no_140 would reach index 13 here and throw
        ''' IndexOutOfRangeException.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=1), VBFixedString(1)> _
        Public err_no_193() As String

        ''' <summary>
        ''' Before Initialize, err_no_194 is Nothing like any array field, so err_no_194(0) throws
        ''' NullReferenceException. After Initialize, err_no_194(0) returns Nothing until an element
        ''' is written.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=1), VBFixedString(1)> _
        Public err_no_194() As String

        ''' <summary>
        ''' err_no_195 closes the group 192 to 195. All four get bound 12 from Initialize, so one
        ''' loop bound of 12 fits every field in this group, but it does not fit the 130 to 152
        ''' group.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=1), VBFixedString(1)> _
        Public err_no_195() As String

        ''' <summary>
        ''' From err_no_196 through err_no_224 the flags are one-element Char arrays again.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_196() As Char

        ''' <summary>
        ''' err_no_197 is inside the 29-field Char array run from 196 to 224 (224 − 196 + 1 = 29).
        ''' Initialize lists none of them, so each needs its own one-element array.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_197() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_198() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_199() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_200() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_201() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_202() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_203() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_204() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_205() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_206() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_207() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_208() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_209() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_210() As Char

        ''' <summary>
        ''' A Char flag can be copied between two instances with a.err_no_211 =
        ''' CType(b.err_no_211.Clone(), Char()). Plain assignment would make both instances share
        ''' one array, so a later write to either would show in both.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_211() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_212() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_213() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_214() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_215() As Char

        ''' <summary>
        ''' When many Char flags are set to the same character, each field should still get its own
        ''' array. Assigning one shared array to both err_no_216 and err_no_217 links them, so
        ''' writing element 0 of one changes the other.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_216() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_217() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_218() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_219() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_220() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_221() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_222() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_223() As Char

        ''' <summary>
        ''' err_no_224 ends the Char array run that starts at 196. The next field, err_no_225, gets
        ''' a 13-element String array from Initialize, so code moving on from this flag must switch
        ''' from a Char element to a String element.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_224() As Char

        ''' <summary>
        ''' err_no_225 is the only String flag between err_no_196 and err_no_250.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=1), VBFixedString(1)> _
        Public err_no_225() As String

        ''' <summary>
        ''' From err_no_226 through err_no_250 every flag is a one-element Char array.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_226() As Char

        ''' <summary>
        ''' err_no_227 sits in the 25-field Char array run from 226 to 250 (250 − 226 + 1 = 25).
        ''' Like the other Char flags, it gets no array from Initialize.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_227() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_228() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_229() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_230() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_231() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_232() As Char

        ''' <summary>
        ''' New String(err_no_233) returns the flag as a one-character String when the array has
        ''' exactly one element. If the array is longer, every element becomes part of the result.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_233() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_234() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_235() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_236() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_237() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_238() As Char

        ''' <summary>
        ''' Code that turns a whole instance into one 258-character string must take element 0 of
        ''' each Char array field and one chosen element, such as index 0, of each String array
        ''' field. It must also handle Nothing in both kinds of field.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_239() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_240() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_241() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_242() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_243() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_244() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_245() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_246() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_247() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_248() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_249() As Char

        ''' <summary>
        ''' err_no_250 ends the last long Char array run. The String arrays err_no_251 and
        ''' err_no_252 sit between it and the final five Char flags, 253 to 257.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_250() As Char

        ''' <summary>
        ''' err_no_251 and err_no_252 are Strings. They are the last two String flags in the
        ''' structure.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=1), VBFixedString(1)> _
        Public err_no_251() As String

        ''' <summary>
        ''' err_no_252 is the last field listed in Initialize, with bound 12, so its valid indices
        ''' are 0 to 12. Every field after it is a Char array, and Initialize never touches any of
        ''' them.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=1), VBFixedString(1)> _
        Public err_no_252() As String

        ''' <summary>
        ''' err_no_253 through err_no_257 are declared as Char arrays. A value is stored in them as
        ''' a one-element array, not as a String.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_253() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_254() As Char

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_255() As Char

        ''' <summary>
        ''' err_no_256 is at offset 256, one before the last slot. Initialize sizes every String
        ''' array field declared so far, so a String array flag added later would stay Nothing, like
        ''' the Char flags, unless Initialize also ReDims it.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_256() As Char

        ''' <summary>
        ''' err_no_257 is the last slot, at offset 257, so the structure holds 258 characters. A new
        ''' error number goes after this field, named err_no_258. Placing it anywhere else would
        ''' move the offsets of the flags that follow.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)> _
        Public err_no_257() As Char

    End Structure

#End Region

End Module
