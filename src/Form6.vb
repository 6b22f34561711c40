''' <summary>
''' Shows the current print scale in two text boxes and, on Button1, stores their Val values into
''' zWidth and zHeight, then closes.
''' </summary>
Public Class Form6

    Private Sub Form6_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        TextBox1.Text = CStr(zWidth)
        TextBox2.Text = CStr(zHeight)
    End Sub

    ' 印刷・プレビューでは、取り込んだカレンダーを横 zWidth 倍、縦 zHeight 倍で描きます。
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        zWidth = Val(TextBox1.Text)
        zHeight = Val(TextBox2.Text)
        Me.Close()
    End Sub

End Class
