' Lets the user strip the frame from loaded map rasters, one at a time or all at once. Choosing a
' map shows it, redraws and runs ScalaAutomatica; the code then reads the shared margins
' CorniceX1..CorniceY2 as that map's frame and treats any value over 400 as no frame. Cropping
' puts the image on the clipboard, runs EliminaCornice, reads the clipboard back and saves with
' SalvaImmagine_SC. Closing the form interrupts the running graphic command.
Imports System.ComponentModel
Imports System.IO
Public Class Cartiglio
    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        Call RoutineComuni.ScattaUnaFoto()
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Me.Close()
    End Sub
    Private Sub Cartiglio_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.TopMost = True 'Così la Voce Comando resta DOPO

        ListBox1.Items.Clear()
        ListBox2.Items.Clear()

        For I = 0 To RasterTot - 1
            ListBox2.Items.Add(PNG(I).PNGNome)
            ' ListBox1 shows names without extension and ListBox2 the full names, both in PNG
            ' order, so a selected index is used directly as the PNG index.
            ListBox1.Items.Add(Path.GetFileNameWithoutExtension(PNG(I).PNGNome))
        Next
        ' With a single raster, selecting it here raises SelectedIndexChanged, so its frame is
        ' shown at once.
        If ListBox1.Items.Count = 1 Then
            ListBox1.SelectedIndex = 0
        End If

        ContinuaSiNo = -1
    End Sub

    Private Sub Cartiglio_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        ' Runs on every close, from the toolbar button or the window's own close box.
        Call ConfiguraGrafica.InterrompiComando()
    End Sub


    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged
        Dim I As Long = ListBox1.SelectedIndex

        If I < 0 Then MsgBox("Selezionare una Mappa!") : Exit Sub

        PictureBox1.Image = PNG(I).PNGImmagine
        RasterSelezionato = I
        Ridisegna2()
        ScalaAutomatica(PNG(I).PNGImmagine)

        ' Margins over 400 mean no frame was found. The text boxes are then emptied, so the previous
        ' map's margins are not applied to this one.
        If CorniceX1 > 400 Or CorniceY1 > 400 Or CorniceX2 > 400 Or CorniceY2 > 400 Then
            TextBox1.Text = "" : TextBox2.Text = "" : TextBox3.Text = "" : TextBox4.Text = ""
            MsgBox("Mappa senza Cartiglio!" & vbCrLf & "Usare Selezione Finestra per Cartiglio!") : Exit Sub
        End If

        ' Margins are shown one higher than stored: a CorniceX1 of 12 appears as 13.
        TextBox1.Text = (CorniceX1 + 1).ToString
        TextBox2.Text = (CorniceY1 + 1).ToString

        TextBox3.Text = (CorniceX2 + 1).ToString
        TextBox4.Text = (CorniceY2 + 1).ToString
    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        Dim I As Long = ListBox1.SelectedIndex
        If I < 0 Then MsgBox("Seleziona un Raster!") : Exit Sub

        ' Val reads the leading number of each box, so an empty or non-numeric box gives 0. The
        ' same values go into the raster's record and the shared margins that EliminaCornice works
        ' from.
        PNG(I).CorniceW = Val(TextBox1.Text)
        PNG(I).CorniceN = Val(TextBox2.Text)
        PNG(I).CorniceE = Val(TextBox3.Text)
        PNG(I).CorniceS = Val(TextBox4.Text)

        'Non devo disegnare un bel nulla, solo salvare! Lo fa il BUTTONE!
        CorniceX1 = Val(TextBox1.Text)
        CorniceY1 = Val(TextBox2.Text)
        CorniceX2 = Val(TextBox3.Text)
        CorniceY2 = Val(TextBox4.Text)

        ' The image goes through the clipboard: it is put there, EliminaCornice runs, and
        ' whatever image the clipboard then holds is read back as the cropped map. Any prior
        ' clipboard content is lost.
        Clipboard.SetImage(PNG(I).PNGImmagine)

        Call EliminaCornice.EliminaCornice()

        PNG(I).PNGImmagine = Clipboard.GetImage

        SalvaImmagine_SC(I)

        Call Ridisegna2()

        ' Clearing the selection raises SelectedIndexChanged with -1, which takes the I < 0 branch
        ' there.
        ListBox1.SelectedIndex = -1

    End Sub
    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles ToolStripButton5.Click

        Dim I As Integer = ListBox1.SelectedIndex

        If I < 0 Then
            MsgBox("Seleziona un Raster!")
            Exit Sub
        End If


        ' The selected index is only checked here; the frame window is picked through Form1's
        ' CORNICE command.
        Form1.ComandoTAG = "CORNICE"
        Form1.EseguiComandoTAG()
    End Sub


    Private Sub Cartiglio_HelpButtonClicked(sender As Object, e As CancelEventArgs) Handles Me.HelpButtonClicked
        Me.TopMost = False   'Così l'Help è visibile
        ' The form leaves TopMost while the help runs, waiting for the process to exit if one is
        ' returned.
        Dim myProcess As System.Diagnostics.Process = System.Diagnostics.Process.Start("https://www.videoguide.example/galleria/raster/04_Elimina_Cartiglio.mp4")
        If myProcess IsNot Nothing Then myProcess.WaitForExit()
        Me.TopMost = True
    End Sub


    Private Sub ToolStripButton10_Click(sender As Object, e As EventArgs) Handles ToolStripButton10.Click
        ' Toggles between -1 and 1; any other value becomes -1.
        If AntiAliasing = -1 Then AntiAliasing = 1 Else AntiAliasing = -1
        Ridisegna2()
    End Sub

    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
        For I As Long = 0 To RasterTot - 1
            PictureBox1.Image = PNG(I).PNGImmagine
            RasterSelezionato = I
            Ridisegna2()
            ScalaAutomatica(PNG(I).PNGImmagine)

            ' Maps without a frame are skipped without a message.
            If CorniceX1 > 400 Or CorniceY1 > 400 Or CorniceX2 > 400 Or CorniceY2 > 400 Then Continue For

            ' Adds the same +1 the text boxes show, so a batch crop uses the values a manual Apply
            ' would: 12 becomes 13.
            CorniceX1 = CorniceX1 + 1
            CorniceY1 = CorniceY1 + 1

            CorniceX2 = CorniceX2 + 1
            CorniceY2 = CorniceY2 + 1

            'Non devo disegnare un bel nulla, solo salvare! Lo fa il BUTTONE!
            Clipboard.SetImage(PNG(I).PNGImmagine)

            Call EliminaCornice.EliminaCornice()

            PNG(I).PNGImmagine = Clipboard.GetImage
            SalvaImmagine_SC(I)
        Next

        Call Ridisegna2()

    End Sub
End Class
