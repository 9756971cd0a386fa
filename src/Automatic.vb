''' <summary>
''' Lets the user pick a loaded raster, read its scale and north/east coordinates through
''' ScalaAutomatica, and store them on that raster. On load both list boxes are filled from the same
''' first RasterTot entries of PNG, so a list index is also a PNG index. Selecting an entry sends
''' its image through the clipboard, shows the DecoMappa results and redraws. The third button
''' repeats the reading and saves scale and origin before zooming to all.
''' </summary>
Public Class Automatic

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        ScattaUnaFoto()

    End Sub

    Private Sub Automatic_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        TopMost = True

        ListBox1.Items.Clear()
        ListBox2.Items.Clear()

        For K = 0 To RasterTot - 1
            ListBox2.Items.Add(PNG(K).PNGNome)
            ListBox1.Items.Add(IO.Path.GetFileNameWithoutExtension(PNG(K).PNGNome))
        Next

        ' Selecting the only entry raises SelectedIndexChanged, which reads that raster at once.
        If ListBox1.Items.Count = 1 Then ListBox1.SelectedIndex = 0

        ContinuaSiNo = -1

    End Sub

    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged
        Dim indice As Integer = ListBox1.SelectedIndex

        If indice < 0 Then
            MsgBox("Seleziona una Mappa!")
            Exit Sub
        End If

        TopMost = False
        PictureBox1.Image = PNG(indice).PNGImmagine
        Clipboard.SetImage(PNG(indice).PNGImmagine)
        ScalaAutomatica(Clipboard.GetImage())

        ' Shows the scale with a dot as decimal separator, so "0,5" appears as "0.5".
        Label2.Text = Replace(DecoMappa.ScalaMappa, ",", ".")
        TextBox2.Text = DecoMappa.ParolaNord
        TextBox1.Text = DecoMappa.ParolaEst

        RasterSelezionato = indice

        Ridisegna2()


    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Me.Dispose()
    End Sub

    Private Sub ToolStripButton10_Click(sender As Object, e As EventArgs) Handles ToolStripButton10.Click

        ' Any value other than -1, including 0, becomes -1.
        If AntiAliasing = -1 Then
            AntiAliasing = 1
        Else
            AntiAliasing = -1
        End If
        Ridisegna2()
    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        Dim indice As Integer

        indice = ListBox1.SelectedIndex

        If indice < 0 Then
            MsgBox("Seleziona un Raster!")
            Exit Sub
        End If

        PictureBox1.Image = PNG(indice).PNGImmagine
        Clipboard.SetImage(PNG(indice).PNGImmagine)
        ScalaAutomatica(Clipboard.GetImage())

        PNG(indice).ScalaPNG = DecoMappa.ScalaMappa
        ' With east 1000, ParametroEst 200 and scale 0.5, X becomes 900; Y instead adds its
        ' offset.
        PNG(indice).XPNG = Val(TextBox1.Text) - DecoMappa.ParametroEst * DecoMappa.ScalaMappa
        PNG(indice).YPNG = Val(TextBox2.Text) + DecoMappa.ParametroNord * DecoMappa.ScalaMappa

        Zoom_Tutto()

    End Sub

    Private Sub ListBox1_Click(sender As Object, e As EventArgs) Handles ListBox1.Click


    End Sub
End Class
