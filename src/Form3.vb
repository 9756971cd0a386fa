Public Class Form3

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' The name of the closed outline makes the 7| row (a "+" makes it a building), saved with
        ' the new points; the drawing is reloaded from the saved extract, so the new sides carry the
        ' parcel's name like the others.
        NomeNuovaParticella = TextBox1.Text
        CalcolaPosizioneNomeParticella()
        SalvaModifiche()
        AzzeraVariabili2()
        Salvaundo()
        Ridisegna2()
        Me.Close()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Without a name the drawn outline is discarded and the next click starts another.
        NumeroAnteprimaContorno = 0
        Ridisegna2()
        Me.Close()
    End Sub

End Class
