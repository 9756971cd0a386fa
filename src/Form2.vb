Public Class Form2

    Private Sub Form2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TopMost = True
        ' Due clic sul PNG dell'estratto (ClickRaster) danno la Distanza Misurata.
        Form1.ComandoTAG = "SCALA_GRAFICA2"
        Form1.EseguiComandoTAG()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Il PNG resta appeso al suo angolo in alto a sinistra; la scala nuova va a Salva Modifiche EMP.
        DistanzaReale = Val(TextBox1.Text)
        ScalaImmagine = ScalaImmagine * DistanzaReale / DistanzaMisurata
        TempEstrattoScala = Replace(ScalaImmagine.ToString, ",", ".")
        Ridisegna2()
    End Sub

    Private Sub Form2_Closed(sender As Object, e As EventArgs) Handles MyBase.Closed
        InterrompiComando()
    End Sub

End Class
