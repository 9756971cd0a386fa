Public Class Form3

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Il nome del contorno chiuso fa la riga 7| (un "+" lo rende fabbricato), che si salva
        ' con i punti nuovi; il disegno si ricarica dall'estratto salvato, così i lati nuovi hanno il
        ' nome della particella come gli altri.
        StringaPubblica = TextBox1.Text
        CalcolaPosizioneNomeParticella()
        SalvaModifiche()
        AzzeraVariabili2()
        Salvaundo()
        Ridisegna2()
        Me.Close()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Senza nome il contorno disegnato si scarta e il clic seguente ne comincia un altro.
        NumeroAnteprimaContorno = 0
        Ridisegna2()
        Me.Close()
    End Sub

End Class
