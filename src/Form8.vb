Public Class Form8

    Private Sub Form8_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TopMost = True
        TextBox1.Text = Replace(ScalaImmagine.ToString, ",", ".")
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' The extract's PNG scale (units per pixel), typed in by hand.
        ScalaImmagine = Val(TextBox1.Text)
        TempEstrattoScala = Replace(ScalaImmagine.ToString, ",", ".")
        Ridisegna2()
    End Sub

End Class
