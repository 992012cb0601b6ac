'---------------------------------------------------------------------------
' Stand-in for the one member of the VB6 compatibility library
' (Microsoft.VisualBasic.Compatibility.VB6) that the checks call, which can't be
' had here. Format hands on to Microsoft.VisualBasic's Format; numeric text is
' formatted as a number, so Format("6", "00") gives "06".
'---------------------------------------------------------------------------
Namespace Microsoft.VisualBasic.Compatibility.VB6

    Public Module FormatSupport

        Public Function Format(ByVal Expression As Object, Optional ByVal Style As String = "") As String
            If TypeOf Expression Is String AndAlso IsNumeric(Expression) Then
                Return Strings.Format(CDec(Expression), Style)
            End If
            Return Strings.Format(Expression, Style)
        End Function

    End Module

End Namespace
