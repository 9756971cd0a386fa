Public Class Form7

    Private Sub Form7_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TopMost = True
        TextBox1.Text = Replace(PosBitmapX.ToString, ",", ".")
        TextBox2.Text = Replace(PosBitmapY.ToString, ",", ".")
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' L'angolo in alto a sinistra del PNG dell'estratto, battuto a mano.
        PosBitmapX = Val(TextBox1.Text)
        PosBitmapY = Val(TextBox2.Text)
        RigaInquadramento()
        Ridisegna2()
    End Sub

End Class
