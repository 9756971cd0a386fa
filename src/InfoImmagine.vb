''' <summary>
''' A tool window that lists the loaded raster images, shows the selected one with its map
''' calibration values, and builds a frame and grid of lines over it in map coordinates. Load fills
''' the lists from DecodificaMappa.PNG, and selecting an item sets the shared RasterSelezionato,
''' redraws, and runs ScalaAutomatica on the image before its Pregeo.DecoMappa values are listed.
''' The frame and grid button appends lines with the "MAPPA_CORNICE" and "MAPPA_GRIGLIA" codes to
''' the shared Linea array, and the last two buttons find lines by those codes to set or clear
''' Congela. Closing the window calls InterrompiComando.
''' </summary>
Public Class InfoImmagine
    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        RoutineComuni.ScattaUnaFoto()
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Me.Close()
    End Sub

    Private Sub InfoImmagine_Load(sender As Object, e As EventArgs) Handles Me.Load
        TopMost = True

        ' ListBox2 holds full paths and ListBox1 holds file names at the same indexes, so a
        ' ListBox1 index also works as an index into DecodificaMappa.PNG.
        ListBox1.Items.Clear()
        ListBox2.Items.Clear()
        For i = 0 To ArchivioEntita.RasterTot - 1
            ListBox2.Items.Add(DecodificaMappa.PNG(i).PNGNome)
            ListBox1.Items.Add(IO.Path.GetFileName(DecodificaMappa.PNG(i).PNGNome))
        Next
        ' Only a single raster is picked automatically; with zero or several, loading stops here
        ' and the user must choose. Setting SelectedIndex raises SelectedIndexChanged, so the
        ' lines below repeat work that handler has already done.
        If ListBox1.Items.Count = 1 Then ListBox1.SelectedIndex = 0 Else Return
        PictureBox1.Image = DecodificaMappa.PNG(0).PNGImmagine
        RasterSelezionato = 0
        AntiAliasing = 1
        Ridisegna.Ridisegna2()
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged

        Dim i As Integer = ListBox1.SelectedIndex
        ' SelectedIndex is -1 when the selection is cleared, for example while the list is
        ' refilled.
        If i < 0 Then Return
        RasterSelezionato = i
        Ridisegna.Ridisegna2()

        ListBox3.Items.Clear()

        PictureBox1.Image = DecodificaMappa.PNG(i).PNGImmagine
        ' The image goes through the system clipboard before ScalaAutomatica reads it, so whatever
        ' the user had copied is replaced.
        Clipboard.SetImage(DecodificaMappa.PNG(i).PNGImmagine)
        ScalaAutomatica(Clipboard.GetImage)

        ListBox3.Items.Clear()
        ' The Pregeo.DecoMappa values are read after ScalaAutomatica runs, so they show what that
        ' call left. Commas become dots so decimals print the same way in any locale.
        ListBox3.Items.Add("Scala = " & Replace((Pregeo.DecoMappa.ScalaMappa).ToString, ",", "."))
        ListBox3.Items.Add("INord=" & Replace((Pregeo.DecoMappa.INORD).ToString, ",", "."))
        ListBox3.Items.Add("IEst =" & Replace((Pregeo.DecoMappa.IEST).ToString, ",", "."))
        ListBox3.Items.Add("-")

        ListBox3.Items.Add("Nord = " & Replace(DecodificaMappa.PNG(i).YPNG.ToString(), ",", "."))
        ListBox3.Items.Add("Est = " & Replace(DecodificaMappa.PNG(i).XPNG.ToString, ",", "."))
        ListBox3.Items.Add("-")

        ListBox3.Items.Add("X1= " & Pregeo.DecoMappa.X1)
        ListBox3.Items.Add("X2= " & Pregeo.DecoMappa.X2)
        ListBox3.Items.Add("X3= " & Pregeo.DecoMappa.X3)
        ListBox3.Items.Add("X4= " & Pregeo.DecoMappa.X4)
        ListBox3.Items.Add("X5= " & Pregeo.DecoMappa.X5)
        ListBox3.Items.Add("X6= " & Pregeo.DecoMappa.X6)

        ListBox3.Items.Add("CorX1= " & Pregeo.DecoMappa.CorX1)
        ListBox3.Items.Add("CorX2= " & Pregeo.DecoMappa.CorX2)
        ListBox3.Items.Add("NParX= " & Pregeo.DecoMappa.NuparX)
        ListBox3.Items.Add("XXX= " & Pregeo.DecoMappa.XXX)

        ListBox3.Items.Add("Y1= " & Pregeo.DecoMappa.Y1)
        ListBox3.Items.Add("Y2= " & Pregeo.DecoMappa.Y2)
        ListBox3.Items.Add("Y3= " & Pregeo.DecoMappa.Y3)
        ListBox3.Items.Add("Y4= " & Pregeo.DecoMappa.Y4)
        ListBox3.Items.Add("Y5= " & Pregeo.DecoMappa.Y5)
        ListBox3.Items.Add("Y6= " & Pregeo.DecoMappa.Y6)

        ListBox3.Items.Add("CorY1= " & Pregeo.DecoMappa.CorY1)
        ListBox3.Items.Add("CorY2= " & Pregeo.DecoMappa.CorY2)
        ListBox3.Items.Add("NParY= " & Pregeo.DecoMappa.NuparY)
        ListBox3.Items.Add("YYY= " & Pregeo.DecoMappa.YYY)


        ListBox3.Items.Add(PNG(i).PNGImmagine.PixelFormat.ToString)

    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        Dim i As Integer = ListBox1.SelectedIndex
        ' This needs a selected raster because its XPNG/YPNG origin anchors every line added
        ' below.
        If i < 0 Then Return

        ' Map X is XPNG plus an offset scaled by ScalaMappa, and map Y is YPNG minus one. For
        ' example, XPNG=1000, X1=10 and ScalaMappa=2 give X=1020. The four lines form a rectangle:
        ' horizontal lines at Y1 and Y4 and vertical lines at X1 and X4.
        Linea(LineaTot).X1 = DecodificaMappa.PNG(i).XPNG + Pregeo.DecoMappa.X1 * Pregeo.DecoMappa.ScalaMappa
        Linea(LineaTot).X2 = DecodificaMappa.PNG(i).XPNG + Pregeo.DecoMappa.X4 * Pregeo.DecoMappa.ScalaMappa
        Linea(LineaTot).Y1 = DecodificaMappa.PNG(i).YPNG - Pregeo.DecoMappa.Y1 * Pregeo.DecoMappa.ScalaMappa
        Linea(LineaTot).Y2 = Linea(LineaTot).Y1
        Linea(LineaTot).Codice = "MAPPA_CORNICE"
        ' Each line is written at index LineaTot, and LineaTot then moves on to the next free
        ' slot. Every click appends a new set, so repeated clicks add duplicate lines.
        LineaTot += 1

        Linea(LineaTot).X1 = DecodificaMappa.PNG(i).XPNG + Pregeo.DecoMappa.X1 * Pregeo.DecoMappa.ScalaMappa
        Linea(LineaTot).X2 = DecodificaMappa.PNG(i).XPNG + Pregeo.DecoMappa.X4 * Pregeo.DecoMappa.ScalaMappa
        Linea(LineaTot).Y1 = DecodificaMappa.PNG(i).YPNG - Pregeo.DecoMappa.Y4 * Pregeo.DecoMappa.ScalaMappa
        Linea(LineaTot).Y2 = Linea(LineaTot).Y1
        Linea(LineaTot).Codice = "MAPPA_CORNICE"
        LineaTot += 1

        Linea(LineaTot).X1 = DecodificaMappa.PNG(i).XPNG + Pregeo.DecoMappa.X1 * Pregeo.DecoMappa.ScalaMappa
        Linea(LineaTot).X2 = Linea(LineaTot).X1
        Linea(LineaTot).Y1 = DecodificaMappa.PNG(i).YPNG - Pregeo.DecoMappa.Y1 * Pregeo.DecoMappa.ScalaMappa
        Linea(LineaTot).Y2 = DecodificaMappa.PNG(i).YPNG - Pregeo.DecoMappa.Y4 * Pregeo.DecoMappa.ScalaMappa
        Linea(LineaTot).Codice = "MAPPA_CORNICE"
        LineaTot += 1

        Linea(LineaTot).X1 = DecodificaMappa.PNG(i).XPNG + Pregeo.DecoMappa.X4 * Pregeo.DecoMappa.ScalaMappa
        Linea(LineaTot).X2 = Linea(LineaTot).X1
        Linea(LineaTot).Y1 = DecodificaMappa.PNG(i).YPNG - Pregeo.DecoMappa.Y1 * Pregeo.DecoMappa.ScalaMappa
        Linea(LineaTot).Y2 = DecodificaMappa.PNG(i).YPNG - Pregeo.DecoMappa.Y4 * Pregeo.DecoMappa.ScalaMappa
        Linea(LineaTot).Codice = "MAPPA_CORNICE"
        LineaTot += 1


        ' There are NuparY horizontal grid lines, starting Y2*ScalaMappa below YPNG and spaced 100
        ' map units apart. For example, YPNG=5000, Y2=20, ScalaMappa=2 and I4=1 give
        ' Y=5000-(40+100)=4860.
        For I4 = 0 To Pregeo.DecoMappa.NuparY - 1
            Linea(LineaTot).X1 = DecodificaMappa.PNG(i).XPNG + Pregeo.DecoMappa.X1 * Pregeo.DecoMappa.ScalaMappa
            Linea(LineaTot).X2 = DecodificaMappa.PNG(i).XPNG + Pregeo.DecoMappa.X4 * Pregeo.DecoMappa.ScalaMappa
            Linea(LineaTot).Y1 = DecodificaMappa.PNG(i).YPNG - (Pregeo.DecoMappa.Y2 * Pregeo.DecoMappa.ScalaMappa + 100 * I4)
            Linea(LineaTot).Y2 = Linea(LineaTot).Y1
            Linea(LineaTot).Codice = "MAPPA_GRIGLIA"
            LineaTot += 1
        Next

        ' There are NuparX vertical grid lines, starting X2*ScalaMappa east of XPNG, also spaced
        ' 100 map units apart, and each spans the frame from Y1 to Y4.
        For I4 = 0 To Pregeo.DecoMappa.NuparX - 1
            Linea(LineaTot).Y1 = DecodificaMappa.PNG(i).YPNG - Pregeo.DecoMappa.Y1 * Pregeo.DecoMappa.ScalaMappa
            Linea(LineaTot).Y2 = DecodificaMappa.PNG(i).YPNG - Pregeo.DecoMappa.Y4 * Pregeo.DecoMappa.ScalaMappa
            Linea(LineaTot).X1 = DecodificaMappa.PNG(i).XPNG + (Pregeo.DecoMappa.X2 * Pregeo.DecoMappa.ScalaMappa + 100 * I4)
            Linea(LineaTot).X2 = Linea(LineaTot).X1
            Linea(LineaTot).Codice = "MAPPA_GRIGLIA"
            LineaTot += 1
        Next

        Ridisegna.Ridisegna2()

    End Sub

    Private Sub InfoImmagine_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        InterrompiComando()

    End Sub

    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
        ' Lines are matched only by their Codice text, so any line with these codes is affected,
        ' including ones added by earlier clicks.
        For i = 0 To LineaTot - 1
            If Linea(i).Codice = "MAPPA_GRIGLIA" Then Linea(i).Congela = -1
        Next
        For i = 0 To LineaTot - 1
            If Linea(i).Codice = "MAPPA_CORNICE" Then Linea(i).Congela = -1
        Next
        Ridisegna.Ridisegna2()

    End Sub

    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles ToolStripButton5.Click
        ' This undoes ToolStripButton4 by setting Congela back to 0 on the same coded lines, then
        ' redraws.
        For i = 0 To LineaTot - 1
            If Linea(i).Codice = "MAPPA_GRIGLIA" Then Linea(i).Congela = 0
        Next
        For i = 0 To LineaTot - 1
            If Linea(i).Codice = "MAPPA_CORNICE" Then Linea(i).Congela = 0
        Next
        Ridisegna.Ridisegna2()

    End Sub
End Class
