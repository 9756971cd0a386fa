Public Class Form7

    Private Sub Form7_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TopMost = True
        TextBox1.Text = Replace(PosBitmapX.ToString, ",", ".")
        TextBox2.Text = Replace(PosBitmapY.ToString, ",", ".")
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' The top left corner of the extract's PNG, typed in by hand.
        PosBitmapX = Val(TextBox1.Text)
        PosBitmapY = Val(TextBox2.Text)
        RigaInquadramento()
        Ridisegna2()
    End Sub

End Class
