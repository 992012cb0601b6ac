'---------------------------------------------------------------------------
' 設定画面：都道府県（先頭２桁が都道府県コード）、利用者種別（先頭が種別）、保険者番号
'---------------------------------------------------------------------------
Public Class frmConfig
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The three inputs sit at x 12, stacked 28 pixels apart at y 12, 40 and 68.
    ''' </summary>
    Friend WithEvents cmbTodoufuken As New System.Windows.Forms.ComboBox With {.Location = New System.Drawing.Point(12, 12)}
    Friend WithEvents cmbUser As New System.Windows.Forms.ComboBox With {.Location = New System.Drawing.Point(12, 40)}
    Friend WithEvents txtHokensyaNo As New System.Windows.Forms.TextBox With {.Location = New System.Drawing.Point(12, 68)}

    Public Sub New()
        Me.Text = "設定"
        ' Without AddRange the three controls would exist but not appear on the form.
        Me.Controls.AddRange(New System.Windows.Forms.Control() {cmbTodoufuken, cmbUser, txtHokensyaNo})
    End Sub

End Class
