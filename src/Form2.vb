Public Class Form2

    Private Sub Form2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TopMost = True
        ' Two clicks on the extract's PNG (ClickRaster) give Distanza Misurata.
        Form1.ComandoTAG = "SCALA_GRAFICA2"
        Form1.EseguiComandoTAG()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' The PNG stays hung from its top left corner; the new scale goes to Salva Modifiche EMP.
        DistanzaReale = Val(TextBox1.Text)
        ScalaImmagine = ScalaImmagine * DistanzaReale / DistanzaMisurata
        TempEstrattoScala = Replace(ScalaImmagine.ToString, ",", ".")
        Ridisegna2()
    End Sub

    Private Sub Form2_Closed(sender As Object, e As EventArgs) Handles MyBase.Closed
        InterrompiComando()
    End Sub

End Class
