''' <summary>
''' Lists the loaded rasters by file name. Selecting one stores its index in RasterSelezionato and
''' redraws, so that raster gets outlined. The button calls RuotaAnti.
''' </summary>
Public Class PlanimetrieGestione

    Private Sub PlanimetrieGestione_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' In PNG order: RuotaAnti uses the list index as the raster index.
        ListBox1.Items.Clear()
        For I = 0 To RasterTot - 1
            ListBox1.Items.Add(IO.Path.GetFileNameWithoutExtension(PNG(I).PNGNome))
        Next
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged
        ' With nothing selected this is -1, which matches no raster index, so no raster is
        ' outlined.
        RasterSelezionato = ListBox1.SelectedIndex
        Ridisegna2()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        RuotaAnti()
    End Sub

End Class
