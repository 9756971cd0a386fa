Public Class PlanimetrieGestione

    Private Sub PlanimetrieGestione_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' In ordine di PNG: RuotaAnti usa l'indice della lista come indice del raster.
        ListBox1.Items.Clear()
        For I = 0 To RasterTot - 1
            ListBox1.Items.Add(IO.Path.GetFileNameWithoutExtension(PNG(I).PNGNome))
        Next
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged
        RasterSelezionato = ListBox1.SelectedIndex
        Ridisegna2()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        RuotaAnti()
    End Sub

End Class
