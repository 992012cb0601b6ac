'---------------------------------------------------------------------------
' Stand-in for the maker's common library gl_SLCommon32, which can't be had.
' It holds only the master tables that the data checks read: the code master
' (TBL_MAS_CODE_TBL) and the calendar's eras (TBL_MAS_CALENDER_INFO). They are
' plain data: the caller fills them. Text fields end at their first Chr(0),
' where the callers cut them.
'---------------------------------------------------------------------------
Namespace gl_SLCommon32

    Public Class ClsVariable

        ' One row of the code master: the column the code belongs to and the code.
        Public Structure CODE_INFO
            Public col_name As String
            Public Code As String
        End Structure

        ' The code master: code_num rows in Code(0) to Code(code_num - 1).
        Public Class TBL_MAS_CODE_TBL
            Public code_num As Integer
            Public Code() As CODE_INFO
        End Class

        ' One era of the calendar: its era code as the checks read it.
        Public Structure ERA_INFO
            Public output_cd As String
        End Structure

        ' The calendar: era_num eras in era(0) to era(era_num - 1).
        Public Class TBL_MAS_CALENDER_INFO
            Public era_num As Integer
            Public era() As ERA_INFO
        End Class

    End Class

End Namespace
