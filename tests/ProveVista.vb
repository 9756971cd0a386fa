
''' <summary>
''' The view (Ridisegna2) and the viewing commands. The box is fixed at 400 x 300 px: Zoom Tutto brings the
''' test extract (PNG from X 1990..2050, Y 990..1040, plus the unit CalcolaLimitiDisegno adds at
''' the top) to Scala 100/17 with CentroX 1986 and CentroY 1041, i.e. screen X =
''' (X - 1986) * 100 / 17 and screen Y = (1041 - Y) * 100 / 17.
''' </summary>
Public Class ProveVista

    ''' <summary>
    ''' Header row, two points and one two-vertex line for parcel 126. Appended to EMP_PROVA, this
    ''' gives a proposal with one line (NumeroLineeP = 1) at Y 1015, which is screen y (1041 - 1015)
    ''' * 100 / 17 ≈ 153.
    ''' </summary>
    Private Const PROPOSTA As String = "6|ESTRATTO DI MAPPA AGGIORNATO|" & vbCrLf &
        "8|N1|1015.000|2000.000|1|" & vbCrLf & "8|N2|1015.000|2040.000|1|" & vbCrLf & "7|2|N1|N2|NC|126|126|600|" & vbCrLf

    Private Function Apri(Optional Testo As String = EMP_PROVA) As String
        ' These globals are shared across tests, so every test resets them before loading;
        ' otherwise a previous test's view, points or raster would carry over.
        PuntoTot = 0 : LineaTot = 0 : RasterTot = 0 : RasterSelezionato = -1 : NumeroAnteprimaContorno = 0 : Scala = 1 : CentroX = 0 : CentroY = 0
        Pregeo.ListaGaussx.Clear() : Pregeo.ListaGaussy.Clear()
        ' -1 turns a layer off and 1 turns it on: the proposal, antialiasing and point crosses
        ' start hidden, and the tests below expect that starting state.
        AntiAliasing = -1 : MappaSino = 1 : EstrattoSiNo = 1 : MisurateSiNo = 1 : PropostaSiNo = -1
        MostraNomeProposta = 0 : ContornoMappa = 1 : IngombroDisegno = 1 : Configura.PuntiSiNo = 0
        ' Under Mono the right panel leaves the box 0 wide: here it has a fixed size.
        Principale.PictureBox1.Dock = DockStyle.None
        ' Every pixel coordinate in this class assumes this 400 x 300 box.
        Principale.PictureBox1.Size = New Size(400, 300)
        Dim Nome = ScriviEstratto(Testo)
        Module1.Commando = Nome
        ' Commando names the file, so the open item loads it without a dialog; the name is
        ' returned so callers can compare the title or reach the PNG beside it.
        Principale.ToolStripMenuItem2.PerformClick()
        Return Nome
    End Function

    ''' <summary>True if the square of side 2 R + 1 around (X, Y) holds a pixel of exactly colour C.</summary>
    Private Function Vicino(X As Integer, Y As Integer, C As Color, Optional R As Integer = 2) As Boolean
        ' GetPixel throws outside the bitmap, so callers keep X ± R within 0..399 and Y ± R within
        ' 0..299.
        Dim B = CType(Principale.PictureBox1.Image, Bitmap)
        For I = X - R To X + R
            For J = Y - R To Y + R
                ' ToArgb compares alpha too, so blended edge pixels don't match; R widens the
                ' search instead. R = 2 checks 25 pixels, R = 8 checks 289.
                If B.GetPixel(I, J).ToArgb = C.ToArgb Then Return True
            Next
        Next
        Return False
    End Function

    Private Function Impronta() As String
        Using M As New MemoryStream
            ' The image is encoded as PNG and then as Base64, giving a string that compares by
            ' value, so two renderings can be tested for equality.
            Principale.PictureBox1.Image.Save(M, Imaging.ImageFormat.Png)
            Return Convert.ToBase64String(M.ToArray)
        End Using
    End Function

    <Fact>
    Sub ApriEstrattoMostraRasterParticelleFabbricatiMisurateENomi()
        Esegui(Sub()
                   Apri()
                   Dim Nome = ScriviEstratto()
                   ' Rispondi supplies Nome as the answer to the file dialog this click opens.
                   Rispondi(Nome)
                   Principale.ToolStripMenuItem2.PerformClick()
                   Assert.Equal(Nome, Principale.Text)
                   Assert.Equal(New Size(400, 300), Principale.PictureBox1.Image.Size)
                   ' By the summary's formula, x 200 is X = 1986 + 200 * 17 / 100 = 2020 and y 241
                   ' is Y ≈ 1041 - 41 = 1000.
                   Assert.True(Vicino(200, 241, Color.Green))          ' side PF01-P2
                   Assert.True(Vicino(170, 182, Color.Magenta))        ' building side F1-F2
                   Assert.True(Vicino(120, 213, Color.DarkBlue))       ' measured line PF01-P3
                   ' A radius of 8 is used because the glyphs are thin and their exact pixels
                   ' depend on the font.
                   Assert.True(Vicino(200, 150, Color.Red, 8))         ' name "125"
                   ' Only "dark" (R < 64) is tested, not an exact colour, since the pixel comes
                   ' from the raster image.
                   Assert.True(CType(Principale.PictureBox1.Image, Bitmap).GetPixel(54, 100).R < 64)  ' PNG's black box
                   ' The cancelled dialog leaves the extract and view as they were.
                   Dim Prima = Impronta()
                   ' No answer is queued, so the dialog is cancelled. Title, line count and
                   ' fingerprint must all stay as they were.
                   Principale.ToolStripMenuItem2.PerformClick()
                   Assert.Equal(Nome, Principale.Text)
                   Assert.Equal(4, NumeroLinee)
                   Assert.Equal(Prima, Impronta())
               End Sub)
    End Sub

    <Fact>
    Sub ApriImpiantoJPGEPNGDaSoloMostranoLImmagine()
        Esegui(Sub()
                   Apri()
                   Dim Cartella = Path.GetDirectoryName(ScriviEstratto())
                   Dim Jpg = Path.Combine(Cartella, "IMPIANTO.JPG")
                   Using B As New Bitmap(Path.Combine(Cartella, "ESTRATTO.PNG"))
                       B.Save(Jpg, Imaging.ImageFormat.Jpeg)
                   End Using
                   ' The EMP is deleted so that both the JPG and the PNG open as images with no
                   ' extract, which gives NumeroLinee 0.
                   File.Delete(Path.Combine(Cartella, "ESTRATTO.EMP"))
                   For Each Nome In {Jpg, Path.Combine(Cartella, "ESTRATTO.PNG")}
                       Module1.Commando = Nome
                       Principale.ToolStripMenuItem2.PerformClick()
                       Assert.Equal(1, MancaImmagine)
                       Assert.Equal(0, NumeroLinee)
                       ' The PNG's black box (10 px inside the edge) is in the fitted view.
                       Dim Scuri = 0
                       Dim B = CType(Principale.PictureBox1.Image, Bitmap)
                       For X = 0 To 399
                           ' Transparent pixels also have R = 0 (see the alpha-0 check later), so
                           ' A = 255 is required. The range 2..40 fails both when the box is
                           ' missing and when the image is not fitted to the view.
                           If B.GetPixel(X, 150).R < 64 And B.GetPixel(X, 150).A = 255 Then Scuri += 1
                       Next
                       Assert.InRange(Scuri, 2, 40)
                   Next
                   ' The title shows the last file opened in the loop, the PNG.
                   Assert.Equal(Path.Combine(Cartella, "ESTRATTO.PNG"), Principale.Text)
               End Sub)
    End Sub

    <Fact>
    Sub TrascinareUnFileSullaFinestraLoApre()
        Esegui(Sub()
                   Apri()
                   Dim Nome = ScriviEstratto(EMP_PROVA & PROPOSTA)
                   Dim Dati As New DataObject(DataFormats.FileDrop, New String() {Nome})
                   ' Evento calls the protected OnDragDrop with a FileDrop holding one path, as a
                   ' real drop would.
                   Evento(Principale, "OnDragDrop", New DragEventArgs(Dati, 0, 10, 10, DragDropEffects.Copy, DragDropEffects.Copy))
                   Assert.Equal(Nome, Principale.Text)
                   Assert.Equal(1, NumeroLineeP)
                   ' The dropped file brings the extract as well as its one proposal line.
                   Assert.True(Vicino(200, 241, Color.Green))
               End Sub)
    End Sub

    <Fact>
    Sub ApriLavoroTeamGeoDisegnaPuntiELineeNonCongelati()
        Esegui(Sub()
                   Apri()
                   Dim Nome = Path.Combine(Path.GetDirectoryName(ScriviEstratto()), "LAVORO.TEAMGEO.TMG")
                   ' Each P row holds a name, two coordinates, a height and a code. The L row
                   ' holds the two endpoints with their heights and a layer.
                   File.WriteAllText(Nome, "P|T1|1000.000|2000.000|0|Vertice|" & vbCrLf & "P|T2|1030.000|2040.000|0|Vertice|" & vbCrLf &
                                     "P|T3|1020.000|2010.000|0|Picchetto|" & vbCrLf & "L|1000.000|2000.000|0|1030.000|2040.000|0|MURO|" & vbCrLf)
                   ' A cancelled dialog keeps the extract.
                   Principale.ToolStripMenuItem22.PerformClick()
                   Assert.Equal(4, NumeroLinee)
                   Rispondi(Nome)
                   Principale.ToolStripMenuItem22.PerformClick()
                   ' Three P rows give three points and one L row gives one line.
                   Assert.Equal(3, PuntoTot)
                   Assert.Equal(1, LineaTot)
                   ' Zoom Tutto on the two vertices: Scala 10, (2000, 1030) at top left.
                   Assert.True(Vicino(200, 150, Color.Black))          ' the line
                   ' T3 at (1020, 2010) lands at ((2010 - 2000) * 10, (1030 - 1020) * 10) = (100,
                   ' 100); the T1-T2 diagonal crosses the centre (200, 150).
                   Assert.True(Vicino(100, 100, Color.Black))          ' T3's cross
                   ' Setting Congela to -1 on the line and on T3 removes both from the next
                   ' redraw.
                   Linea(0).Congela = -1
                   Punto(2).Congela = -1
                   Ridisegna2()
                   Assert.False(Vicino(200, 150, Color.Black))
                   Assert.False(Vicino(100, 100, Color.Black))
                   ' A work of a single point still gets a finite view.
                   File.WriteAllText(Nome, "P|T1|1000.000|2000.000|0|Vertice|" & vbCrLf)
                   ' The counters are emptied so the reload holds only T1. One point has zero
                   ' extent, and the assertion checks that fitting it doesn't divide by zero.
                   PuntoTot = 0 : LineaTot = 0
                   Rispondi(Nome)
                   Principale.ToolStripMenuItem22.PerformClick()
                   Assert.False(Double.IsInfinity(Scala) Or Double.IsNaN(CentroX) Or Double.IsNaN(CentroY))
                   ' The counters are emptied again so the TMG points don't leak into later tests.
                   PuntoTot = 0 : LineaTot = 0
               End Sub)
    End Sub

    <Fact>
    Sub ZoomSpostamentiETuttoDaMenuEPulsanti()
        Esegui(Sub()
                   Apri()
                   ' Zoom holds the centre point still; each step is 1/FattoreDiZoom.
                   Dim S = Scala, MX = CentroX + 200 / Scala, MY = CentroY - 150 / Scala
                   Principale.ToolStripButton1.PerformClick()
                   Principale.ZoomToolStripMenuItem1.PerformClick()
                   ' A button and a menu item each zoom in once, so the factor is applied twice.
                   Assert.Equal(S * (1 + 1 / FattoreDiZoom) ^ 2, Scala, 6)
                   Principale.ToolStripButton2.PerformClick()
                   Principale.ZoomToolStripMenuItem2.PerformClick()
                   ' After two zoom-out steps the world point at the box centre is unchanged;
                   ' Scala itself is not checked here.
                   Assert.Equal(MX, CentroX + 200 / Scala, 6)
                   Assert.Equal(MY, CentroY - 150 / Scala, 6)
                   Dim X = CentroX, Y = CentroY
                   Principale.ToolStripButton4.PerformClick()
                   Principale.ToolStripButton6.PerformClick()
                   ' These two buttons shift the view by 1/FattoreDiZoom of its width in X and of
                   ' its height in Y, with Y going down.
                   Assert.Equal(X + 400 / Scala / FattoreDiZoom, CentroX, 6)
                   Assert.Equal(Y - 300 / Scala / FattoreDiZoom, CentroY, 6)
                   Principale.ToolStripButton5.PerformClick()
                   Principale.ToolStripButton7.PerformClick()
                   ' The opposite buttons undo the shift exactly.
                   Assert.Equal(X, CentroX, 6)
                   Assert.Equal(Y, CentroY, 6)
                   ' Raster makes the PNG (60 x 50) fill the box, Tutto brings back the extent.
                   Principale.RasterToolStripMenuItem.PerformClick()
                   ' The PNG is 60 x 50 units: 400 / 60 ≈ 6.67 and 300 / 50 = 6, so the smaller
                   ' value, 6, fits all of it.
                   Assert.Equal(6, Scala, 6)
                   Principale.ToolStripButton3.PerformClick()
                   ' The extent is 60 wide and 51 tall, and 300 / 51 = 100 / 17 is smaller than
                   ' 400 / 60, so the height sets the scale.
                   Assert.Equal(100 / 17, Scala, 6)
               End Sub)
    End Sub

    ''' <summary>The box X1..X2, Y1..Y2 fills the 400 x 300 view on one side and is centred on the other.</summary>
    Private Sub Centrato(X1 As Double, Y1 As Double, X2 As Double, Y2 As Double)
        ' These are the margins in pixels on each side. Equal pairs mean the box is centred, and a
        ' zero minimum means it touches the view on at least one axis.
        Dim Sinistra = (X1 - CentroX) * Scala, Destra = 400 - (X2 - CentroX) * Scala
        Dim Sopra = (CentroY - Y2) * Scala, Sotto = 300 - (CentroY - Y1) * Scala
        Assert.Equal(Sinistra, Destra, 6)
        Assert.Equal(Sopra, Sotto, 6)
        Assert.Equal(0, Math.Min(Sinistra, Sopra), 6)
    End Sub

    <Fact>
    Sub ZoomTuttoERasterCentranoUnIngombroLargoOAlto()
        Esegui(Sub()
                   ' A parcel 200 wide and 20 tall, then one 20 wide and 200 tall, with a small PNG inside.
                   For Each Angolo In {"1020.000|2200.000", "1200.000|2020.000"}
                       ' NE(0) is the first coordinate (Y) and NE(1) the second (X): the first
                       ' corner gives 200 in X by 20 in Y, the second the reverse.
                       Dim NE = Split(Angolo, "|")
                       Apri("8|A|1000.000|2000.000|1|" & vbCrLf & "8|B|1000.000|" & NE(1) & "|1|" & vbCrLf & "8|C|" & Angolo & "|1|" & vbCrLf &
                            "8|D|" & NE(0) & "|2000.000|1|" & vbCrLf & "7|5|A|B|C|D|A|NC|125|125|4000|" & vbCrLf & "6|INQUADRAMENTO|1010.000|2005.000|0.05|0|0|0|" & vbCrLf)
                       ' Zooming in first makes sure Tutto has to change the view.
                       Principale.ToolStripButton1.PerformClick()
                       Principale.TuttoToolStripMenuItem.PerformClick()
                       ' The sum is 200 + 20 plus the margin CalcolaLimitiDisegno adds, so
                       ' 220..222 accepts that margin.
                       Assert.InRange(Math.Abs(Limitex2 - Limitex1) + Math.Abs(LimiteY2 - LimiteY1), 220, 222)
                       Centrato(Limitex1, LimiteY1, Limitex2, LimiteY2)
                   Next
                   ' Raster frames the PNG alone, here 300 x 50 px.
                   Dim Nome = ScriviEstratto()
                   Using B As New Bitmap(300, 50)
                       ' A blank 300 x 50 image replaces the extract's PNG.
                       B.Save(Path.ChangeExtension(Nome, "PNG"), Imaging.ImageFormat.Png)
                   End Using
                   Module1.Commando = Nome
                   Principale.ToolStripMenuItem2.PerformClick()
                   Principale.RasterToolStripMenuItem.PerformClick()
                   ' The image hangs down from PosBitmapY. At 6:1 it is wider than the 4:3 box, so
                   ' its width fills the view and the top and bottom margins are equal.
                   Centrato(PosBitmapX, PosBitmapY - 50 * ScalaImmagine, PosBitmapX + 300 * ScalaImmagine, PosBitmapY)
               End Sub)
    End Sub

    <Fact>
    Sub RotellaTrascinamentoBarraDiStatoETastiera()
        Esegui(Sub()
                   Apri()
                   ' The wheel zooms in around the cursor.
                   Dim X = CentroX + 100 / Scala, Y = CentroY - 50 / Scala, S = Scala
                   ' Delta 120 is one wheel notch at pixel (100, 50).
                   Evento(Principale.PictureBox1, "OnMouseWheel", New MouseEventArgs(MouseButtons.None, 0, 100, 50, 120))
                   Assert.True(Scala > S)
                   Assert.Equal(X, CentroX + 100 / Scala, 6)
                   Assert.Equal(Y, CentroY - 50 / Scala, 6)
                   ' Right button drags the view: the grabbed point stays under the cursor.
                   Evento(Principale.PictureBox1, "OnMouseDown", New MouseEventArgs(MouseButtons.Right, 1, 100, 50, 0))
                   Evento(Principale.PictureBox1, "OnMouseMove", New MouseEventArgs(MouseButtons.Right, 0, 130, 80, 0))
                   ' The drag moves 30 px right and 30 px down, and the centre follows so that the
                   ' grabbed world point now sits at (130, 80).
                   Assert.Equal(X, CentroX + 130 / Scala, 6)
                   Assert.Equal(Y, CentroY - 80 / Scala, 6)
                   Evento(Principale.PictureBox1, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, 130, 80, 0))
                   ' The status bar shows the cursor's world coordinates with three decimals and a
                   ' dot as separator, whatever the culture.
                   Assert.Equal("E " & Replace(Format(X, "0.000"), ",", "."), Principale.ToolStripStatusLabel1.Text)
                   Assert.Equal("N " & Replace(Format(Y, "0.000"), ",", "."), Principale.ToolStripStatusLabel2.Text)
                   ' Keypad: 8 up like the arrow, 5 Zoom Tutto, 0 on the PNG; E hides the extract.
                   Dim Cy = CentroY
                   Evento(Principale, "OnKeyDown", New KeyEventArgs(Keys.NumPad8))
                   Evento(Principale, "OnKeyDown", New KeyEventArgs(Keys.Down))
                   ' NumPad8 and Down cancel out.
                   Assert.Equal(Cy, CentroY, 6)
                   Evento(Principale, "OnKeyDown", New KeyEventArgs(Keys.NumPad5))
                   Assert.Equal(100 / 17, Scala, 6)
                   Evento(Principale, "OnKeyDown", New KeyEventArgs(Keys.NumPad0))
                   ' NumPad0 fits the PNG, giving Scala 6 as with the Raster item.
                   Assert.Equal(6, Scala, 6)
                   Evento(Principale, "OnKeyDown", New KeyEventArgs(Keys.NumPad5))
                   Evento(Principale, "OnKeyDown", New KeyEventArgs(Keys.E))
                   Assert.False(Vicino(200, 241, Color.Green))
                   ' Resizing redraws at the new size.
                   Principale.PictureBox1.Size = New Size(300, 200)
                   Assert.Equal(New Size(300, 200), Principale.PictureBox1.Image.Size)
               End Sub)
    End Sub

    ''' <summary>Button B flips pixel (X, Y) of colour C: C was there (Prima) and goes, or the reverse; a second click restores it.</summary>
    Private Sub Cambia(B As ToolStripButton, X As Integer, Y As Integer, C As Color, Prima As Boolean, Optional R As Integer = 2)
        Assert.Equal(Prima, Vicino(X, Y, C, R))
        ' Each button is clicked twice, so every Cambia call leaves the view as it found it for
        ' the next one.
        B.PerformClick()
        Assert.Equal(Not Prima, Vicino(X, Y, C, R))
        B.PerformClick()
        Assert.Equal(Prima, Vicino(X, Y, C, R))
    End Sub

    <Fact>
    Sub OgniPulsanteSNAccendeOSpegneLaSuaParte()
        Esegui(Sub()
                   Apri(EMP_PROVA & PROPOSTA)
                   ' Point crosses start off (Apri set 0), and the first check needs them on.
                   Configura.PuntiSiNo = 1
                   Ridisegna2()
                   With Principale
                       Cambia(.ToolStripButton35, 82, 244, Color.Black, True)       ' cross of point PF01
                       Cambia(.ToolStripButton37, 200, 241, Color.Green, True)      ' parcels
                       Cambia(.ToolStripButton37, 200, 150, Color.Red, True, 8)     ' parcel names
                       Cambia(.ToolStripButton38, 120, 213, Color.DarkBlue, True)   ' measured lines
                       ' These start absent because Apri hides the proposal; y 153 is the proposal
                       ' line's height from the PROPOSTA comment.
                       Cambia(.ToolStripButton39, 260, 153, Color.DarkTurquoise, False)  ' proposal
                       Cambia(.ToolStripButton40, 50, 153, Color.Magenta, False)    ' proposal areas
                       Cambia(.ToolStripButton42, 24, 100, Color.Orange, True)      ' PNG outline
                       Cambia(.ToolStripButton22, 23, 100, Color.Red, True)         ' extent
                       Dim Prima = CType(.PictureBox1.Image, Bitmap).GetPixel(54, 100)
                       .ToolStripButton36.PerformClick()                             ' PNG vanishes
                       ' With the PNG off, the pixel is fully transparent, so the background has
                       ' alpha 0.
                       Assert.Equal(0, CType(.PictureBox1.Image, Bitmap).GetPixel(54, 100).A)
                       .ToolStripButton36.PerformClick()
                       ' Turned back on, the pixel must equal the earlier one exactly.
                       Assert.Equal(Prima, CType(.PictureBox1.Image, Bitmap).GetPixel(54, 100))
                       Dim Impronta1 = Impronta()
                       .ToolStripButton41.PerformClick()                             ' antialiasing
                       ' Antialiasing starts off, so turning it on must change the rendering.
                       Assert.NotEqual(Impronta1, Impronta())
                       ' Intorno +, Intorno -, x1.1 and x0.9 go through the text box.
                       .ToolStripTextBox1.Text = "20"
                       Assert.Equal(20, Intorno)
                       ' Typing in the box sets Intorno; these two buttons together bring 20 to
                       ' 19.2, a net factor of 0.96.
                       .ToolStripButton43.PerformClick()
                       .ToolStripButton20.PerformClick()
                       Assert.Equal(19.2, Intorno, 6)
                       .ToolStripButton9.PerformClick()
                       .ToolStripButton10.PerformClick()
                       ' 19.2 * 1.1 * 0.9 = 19.008.
                       Assert.Equal(19.2 * 1.1 * 0.9, Intorno, 6)
                   End With
               End Sub)
    End Sub

    <Fact>
    Sub ContornoInCorsoInfoAreaERasterSelezionato()
        Esegui(Sub()
                   Apri()
                   ' The contour being drawn is painted over building side F1-F2 in Tomato, where
                   ' test one saw Magenta.
                   AnteprimaContorno(0) = 4 : AnteprimaContorno(1) = 5 : NumeroAnteprimaContorno = 2   ' F1-F2
                   ' Y 1035 is screen y (1041 - 1035) * 100 / 17 ≈ 35, and X 2000..2040 spans x ≈
                   ' 82..318, so (200, 35) is on this line.
                   Pregeo.ListaGaussx.AddRange({2000, 2040}) : Pregeo.ListaGaussy.AddRange({1035, 1035})
                   Ridisegna2()
                   Assert.True(Vicino(170, 182, Color.Tomato))
                   Assert.True(Vicino(200, 35, Color.Crimson))
                   ' A loaded raster: the orange outline always, the red box when selected.
                   PNG(0).PNGImmagine = New Bitmap(50, 50)
                   ' The left edge X 2010 is screen x (2010 - 1986) * 100 / 17 ≈ 141. At scale
                   ' 0.2, the 50 px image covers 10 units.
                   PNG(0).XPNG = 2010 : PNG(0).YPNG = 1030 : PNG(0).ScalaPNG = 0.2
                   RasterTot = 1
                   Ridisegna2()
                   Assert.True(Vicino(141, 100, Color.Orange))
                   RasterSelezionato = 0
                   Ridisegna2()
                   Assert.True(Vicino(141, 100, Color.Red))
                   ' RasterTot is reset so this raster is not drawn in later tests.
                   RasterTot = 0
               End Sub)
    End Sub

    <Fact>
    Sub SalvaUnaCopiaScriveEMPEPNGColNuovoNome()
        Esegui(Sub()
                   Dim Nome = Apri()
                   Dim Copia = Path.Combine(Path.GetDirectoryName(ScriviEstratto()), "COPIA.EMP")
                   Rispondi(Copia)
                   Principale.SalvaUnaCopiaToolStripMenuItem.PerformClick()
                   Dim Testo = File.ReadAllText(Copia), Immagine = File.ReadAllBytes(Path.ChangeExtension(Copia, "PNG"))
                   Assert.Equal(File.ReadAllText(Nome), Testo)
                   ' The EMP and the PNG must both be copied byte for byte under the new name.
                   Assert.Equal(File.ReadAllBytes(Path.ChangeExtension(Nome, "PNG")), Immagine)
                   ' An extract without PNG is copied alone.
                   File.Delete(Path.ChangeExtension(Nome, "PNG"))
                   Module1.Commando = Nome
                   Principale.ToolStripMenuItem2.PerformClick()
                   Copia = Path.Combine(Path.GetDirectoryName(Copia), "COPIA2.EMP")
                   Rispondi(Copia)
                   Principale.SalvaUnaCopiaToolStripMenuItem.PerformClick()
                   Assert.Equal(File.ReadAllText(Nome), File.ReadAllText(Copia))
                   ' With no PNG beside the extract, no PNG copy appears.
                   Assert.False(File.Exists(Path.ChangeExtension(Copia, "PNG")))
               End Sub)
    End Sub

    <Fact>
    Sub UnNuovoEstrattoNonTieneNullaDelPrecedente()
        Dim Testo As String = Nothing
        Esegui(Sub()
                   ' The PNG of the first extract moved with Sposta Manuale; a second one, without PNG, saved as it is.
                   Apri()
                   Principale.InquadramentoRasterEstrattoManualeToolStripMenuItem.PerformClick()
                   With OK_GeoVisualizzaAnteprima.My.MyProject.Forms.Form7
                       .TextBox1.Text = "1234.5" : .TextBox2.Text = "6789.25"
                       ' Form7 takes the typed values and Button1 applies them to the current
                       ' extract's PNG.
                       .Button1.PerformClick()
                       .Close()
                   End With
                   Dim Nome = ScriviEstratto()
                   File.Delete(Path.ChangeExtension(Nome, "PNG"))
                   Module1.Commando = Nome
                   Principale.ToolStripMenuItem2.PerformClick()
                   Principale.SalvaModificheToolStripMenuItem.PerformClick()
                   ' The second extract is saved with its own INQUADRAMENTO row, none of the
                   ' values typed above.
                   Assert.Contains("6|INQUADRAMENTO|1040.000|1990.000|0.5|0|0|0|", File.ReadAllText(Nome))
                   ' LeggiMessaggio captures the message text, since this extract has no PNG.
                   Rispondi(LeggiMessaggio(Sub(t) Testo = t))
                   Principale.ImmaginePNGToolStripMenuItem.PerformClick()
                   Assert.Equal("Estratto PNG non presente!", Testo)
                   ' An impianto opened next: its copy holds none of the extract's rows.
                   Dim Jpg = Path.ChangeExtension(ScriviEstratto(), "JPG")
                   Using B As New Bitmap(Path.ChangeExtension(Jpg, "PNG"))
                       B.Save(Jpg, Imaging.ImageFormat.Jpeg)
                   End Using
                   Module1.Commando = Jpg
                   Principale.ToolStripMenuItem2.PerformClick()
                   ' The result is the JPG's name with ".COPIA.EMP" in place of ".JPG".
                   Dim Copia = Path.ChangeExtension(Jpg, "COPIA.EMP")
                   Rispondi(Copia)
                   Principale.SalvaUnaCopiaToolStripMenuItem.PerformClick()
                   ' PF01 belongs to the previous extract, so its absence shows that no extract
                   ' rows came along.
                   Assert.DoesNotContain("8|PF01", File.ReadAllText(Copia))
               End Sub)
    End Sub

    <Fact>
    Sub StampaRasterPassaIlPNGAlVerboPrint()
        Esegui(Sub()
                   Dim Nome = Apri()
                   ' No Print verb here: the call arrives and fails; with no PNG it is not made.
                   Dim Errore = Record.Exception(Sub() Principale.StampaRasterEStrattoToolStripMenuItem.PerformClick())
                   ' Record.Exception catches the failure instead of letting it fail the test.
                   Assert.IsType(Of ComponentModel.Win32Exception)(Errore)
                   File.Delete(Path.ChangeExtension(Nome, "PNG"))
                   ' Without a PNG no call is made, so this click must not throw.
                   Principale.StampaRasterEStrattoToolStripMenuItem.PerformClick()
               End Sub)
    End Sub

    <Fact>
    Sub ChiudiChiedePrimaDiSalvareLeModifiche()
        Esegui(Sub()
                   Dim Nome = Apri()
                   LibrettoSplit.Estratto = EMP_PROVA & "8|NUOVO|1.000|2.000|" & vbCrLf
                   SalvaModificheEstrattoSiNo = 1
                   Dim Finestra As New Form1
                   ' Reading Handle creates the window, so it exists when closed.
                   Dim Maniglia = Finestra.Handle
                   ' Yes answers the save question and Ok the confirmation that follows.
                   Rispondi(MsgBoxResult.Yes, MsgBoxResult.Ok)
                   Finestra.ChiudiToolStripMenuItem.PerformClick()
                   Assert.True(Finestra.IsDisposed)
                   Assert.Equal(LibrettoSplit.Estratto, File.ReadAllText(Nome))
                   ' After saving, the changed flag goes back to 0.
                   Assert.Equal(0, SalvaModificheEstrattoSiNo)
                   ' Opened as its PNG: the changes go to the EMP beside it, the PNG stays an image.
                   Dim Immagine = File.ReadAllBytes(Path.ChangeExtension(Nome, "PNG"))
                   Module1.Commando = Path.ChangeExtension(Nome, "PNG")
                   Principale.ToolStripMenuItem2.PerformClick()
                   LibrettoSplit.Estratto = EMP_PROVA & "8|ALTRO|3.000|4.000|" & vbCrLf
                   SalvaModificheEstrattoSiNo = 1
                   Finestra = New Form1
                   Maniglia = Finestra.Handle
                   Rispondi(MsgBoxResult.Yes, MsgBoxResult.Ok)
                   Finestra.ChiudiToolStripMenuItem.PerformClick()
                   Assert.Equal(LibrettoSplit.Estratto, File.ReadAllText(Nome))
                   ' The EMP gets the changes and the PNG's bytes stay as they were.
                   Assert.Equal(Immagine, File.ReadAllBytes(Path.ChangeExtension(Nome, "PNG")))
               End Sub)
    End Sub

End Class
