''' <summary>
''' Pastes a clipboard image as a placed raster: the image is saved to a temporary PNG and passed to
''' MakeTrasparent, ScalaAutomatica sets placement in Pregeo.DecoMappa, then a record is appended to
''' Mappe_TXT and the next PNG slot filled. Closing deletes the temporary file.
''' </summary>
Public Class IncollaPNG

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        'relativa chiusura modale controllo
        On Error Resume Next
        ' With On Error Resume Next, a failed delete still lets the form close.
        If Dir(CartellaOK_Geo & "\temp\pippo.png") <> "" Then
            Kill(CartellaOK_Geo & "\temp\pippo.png")
        End If
        Me.Dispose()
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        'Richiama la simulazione di foto 
        ScattaUnaFoto()
    End Sub

    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
        If Not Clipboard.ContainsImage() Then Exit Sub
        'incollo immagine entro cartella temp

        FileRemoto = IO.Path.GetFullPath(CartellaOK_Geo & "\TEMP\pippo.PNG")
        ' Named after the current RasterTot, so slot 3 gives "3.PNG".
        FileLocale = IO.Path.GetFullPath(CartellaOK_Geo & "\TEMP\" & ArchivioEntita.RasterTot.ToString & ".PNG")
        Dim Incollata As Image = Clipboard.GetImage
        Incollata.Save(FileRemoto)
        Incollata.Dispose()
        'rendo trasparente
        MakeTrasparent()   'uso File Remoto
        ' ScalaAutomatica gets a fresh clipboard image, not the saved file.
        ScalaAutomatica(Clipboard.GetImage)
        Mappe_TXT = Mappe_TXT & "6|" & "INQUADRAMENTO" & "|" & Pregeo.DecoMappa.INORD.ToString & "|" & Pregeo.DecoMappa.IEST.ToString & "|" & Pregeo.DecoMappa.ScalaMappa.ToString & "|" & FileLocale & "|" & vbCrLf
        PNG(ArchivioEntita.RasterTot).PNGNome = FileLocale
        PNG(ArchivioEntita.RasterTot).YPNG = Pregeo.DecoMappa.INORD
        PNG(ArchivioEntita.RasterTot).XPNG = Pregeo.DecoMappa.IEST
        PNG(ArchivioEntita.RasterTot).PNGImmagine = Pregeo.DecoMappa.Immagine
        PNG(ArchivioEntita.RasterTot).ScalaPNG = Pregeo.DecoMappa.ScalaMappa
        ' Incremented only after filling, so RasterTot stays the next free slot.
        ArchivioEntita.RasterTot = ArchivioEntita.RasterTot + 1
        ContornoMappa = 1
        Zoom_Tutto()    'dicendo che ha una sua scala perchè appare sovrapposta al reticolo
    End Sub

    Private Sub IncollaPNG_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.TopMost = False
    End Sub

End Class
