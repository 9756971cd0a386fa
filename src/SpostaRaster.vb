''' <summary>
''' Form for choosing one loaded raster image and shifting its stored position by the offset between
''' two points, then redrawing. On load it fills ListBox1 with extension-less names and ListBox2
''' with full names from PNG, in the same order. Picking an entry shows the image, sets
''' RasterSelezionato and redraws. Button 4 starts the two-point command on Form1, and button 3 adds
''' SecondoPunto minus PrimoPunto to the selected raster's coordinates. Closing the form or pressing
''' button 1 calls InterrompiComando.
''' </summary>
Public Class SpostaRaster

    Private Sub SpostaRaster_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.TopMost = True
        Me.ListBox1.Items.Clear()
        Me.ListBox2.Items.Clear()
        ' Both lists share one loop index, so a ListBox1 position equals a PNG index; a RasterTot
        ' of zero leaves them empty.
        For Cnt = 0 To RasterTot - 1
            Me.ListBox2.Items.Add(PNG(Cnt).PNGNome)
            Me.ListBox1.Items.Add(System.IO.Path.GetFileNameWithoutExtension(PNG(Cnt).PNGNome))
        Next
        If Me.ListBox1.Items.Count = 1 Then
            Me.ListBox1.SelectedIndex = 0
        End If

        ContinuaSiNo = -1

    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click

        InterrompiComando()

    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click

        Dim Ind As Long = Me.ListBox1.SelectedIndex
        ' For example, points (10,5) then (13,2) give DifX 3 and DifY -3, which are added to XPNG
        ' and YPNG.
        Dim DifX As Double = SecondoPuntoX - PrimoPuntoX
        Dim DifY As Double = SecondoPuntoY - PrimoPuntoY
        If Ind < 0 Then
            MsgBox("Seleziona un Raster!")
        Else
            PNG(Ind).XPNG = PNG(Ind).XPNG + DifX
            PNG(Ind).YPNG = PNG(Ind).YPNG + DifY
            Ridisegna2()
        End If

    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click

        ScattaUnaFoto()

    End Sub

    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged
        Dim Ind As Long = Me.ListBox1.SelectedIndex
        ' The list index is used directly as the PNG index, which relies on the order set at load.
        Me.PictureBox1.Image = PNG(Ind).PNGImmagine
        RasterSelezionato = Ind
        Ridisegna2()
    End Sub

    Private Sub SpostaRaster_Closed(sender As Object, e As EventArgs) Handles MyBase.Closed

        InterrompiComando()

    End Sub

    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click

        Dim Ind As Long = Me.ListBox1.SelectedIndex
        If Ind < 0 Then
            MsgBox("Seleziona un Raster!")
        Else
            Intorno = Val(Form1.ToolStripTextBox1.Text)
            Form1.Label1.Text = "Sposta Raster" & vbCrLf & "Dal Punto ... "
            Form1.Label1.Visible = True
            Comando_Disegno = Sposta_Raster2p
            ' The label asks for the starting point; PrimoPunto is set to 0 as the Sposta_Raster2p
            ' command becomes active.
            PrimoPunto = 0
        End If

    End Sub
    Private Sub SpostaRaster_HelpButtonClicked(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles MyBase.HelpButtonClicked

        Dim myProcess As System.Diagnostics.Process
        ' TopMost is off while the help process runs, and WaitForExit blocks this form until that
        ' process ends.
        Me.TopMost = False
        myProcess = System.Diagnostics.Process.Start("http://www.videoguida.example/galleria/raster/007_Sposta_raster_2_punti.mp4")
        If myProcess IsNot Nothing Then
            myProcess.WaitForExit()
        End If
        Me.TopMost = True
        Me.Select()

    End Sub

    Private Sub ToolStripButton10_Click(sender As Object, e As EventArgs) Handles ToolStripButton10.Click
        ' Toggles between -1 and 1; any value other than -1 becomes -1.
        If AntiAliasing = -1 Then
            AntiAliasing = 1
        Else
            AntiAliasing = -1
        End If
        Ridisegna2()
    End Sub

End Class
