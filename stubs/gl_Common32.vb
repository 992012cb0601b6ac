'---------------------------------------------------------------------------
' Stand-in for the maker's common library gl_Common32, which can't be had.
' It holds only VbErrorVB6, which the survey-data reader calls on a runtime
' error: it appends one line with the time and what it was given to the log
' file (code page 932 text).
'---------------------------------------------------------------------------
Namespace gl_Common32

    Public Class gl_Common32

        Public Sub VbErrorVB6(ByVal pgName As String, ByVal logFile As String, ByVal procName As String,
                              ByVal title As String, ByVal message As String,
                              ByVal errNumber As Integer, ByVal errDescription As String)
            Dim line As String = String.Join(vbTab, {Now.ToString("yyyy/MM/dd HH:mm:ss"), pgName, procName,
                                                      title, message, CStr(errNumber), errDescription})
            System.IO.File.AppendAllText(logFile, line & vbCrLf, System.Text.Encoding.GetEncoding(932))
        End Sub

    End Class

End Namespace
