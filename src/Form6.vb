Public Class Form6

    Private Sub Form6_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TopMost = True
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' The point picked on the PNG (ClickRaster) goes to the typed East/North; the PNG follows.
        PosBitmapX = PosBitmapX + Val(TextBox1.Text) - PrimoPuntoX
        PosBitmapY = PosBitmapY + Val(TextBox2.Text) - PrimoPuntoY
        RigaInquadramento()
        Ridisegna2()
    End Sub

    Private Sub Form6_Closed(sender As Object, e As EventArgs) Handles MyBase.Closed
        InterrompiComando()
    End Sub

End Class
