''' <summary>
''' Raster: map decoding, Gestione, Georeferenzia, Info Mappa, Scala su 2 Punti, Sposta
''' con Punto Noto / Manuale / tra 2 Punti, Calibrazione Scala, Elimina Cartiglio, Affianca,
''' Planimetrie, Configura, Copia.
''' </summary>
Public Class ProveRaster

    ''' <summary>White 400 x 300 map: black frame at columns 20 and 380 and rows 15 and 285, grid
    ''' every 50 px (columns 70..320, rows 65..215). Without frame: just a square.</summary>
    Private Function Mappa(Optional ConCornice As Boolean = True) As Bitmap
        ' DrawRectangle(20, 15, 360, 270) draws the frame on columns 20 and 380 and rows 15 and
        ' 285. The loops add 6 grid columns (70 to 320) and 4 grid rows (65 to 215).
        Dim B As New Bitmap(400, 300)
        Using G = Graphics.FromImage(B)
            G.Clear(Color.White)
            If ConCornice Then
                G.DrawRectangle(Pens.Black, 20, 15, 360, 270)
                For X = 70 To 320 Step 50
                    G.DrawLine(Pens.Black, X, 15, X, 285)
                Next
                For Y = 65 To 215 Step 50
                    G.DrawLine(Pens.Black, 20, Y, 380, Y)
                Next
            Else
                ' The plain square offers no frame or grid to detect, which exercises the
                ' not-found path.
                G.FillRectangle(Brushes.Black, 100, 100, 50, 50)
            End If
        End Using
        Return B
    End Function

    ''' <summary>
    ''' The forms opened by the menus are default instances of the OK_GeoVisualizzaAnteprima
    ''' project, reached through its My.Forms.
    ''' </summary>
    Private ReadOnly Property Forme As OK_GeoVisualizzaAnteprima.My.MyProject.MyForms
        Get
            Return OK_GeoVisualizzaAnteprima.My.MyProject.Forms
        End Get
    End Property

    Private Sub Prepara()
        ' All shared counters are reset, so each test starts with no rasters, lines or points and
        ' no drawing command active.
        RasterTot = 0 : LineaTot = 0 : PuntoTot = 0 : PuntoNumero = 0
        MancaImmagine = -1 : RasterSelezionato = -1 : Comando_Disegno = 0 : PrimoPunto = 0
    End Sub

    Private Sub Raster(Immagine As Image, X As Double, Y As Double, Optional Scala As Double = 1)
        ' Each raster is written at index RasterTot, which is then incremented, so rasters are
        ' numbered in the order they are added. The GUID keeps file names in TEMP apart.
        PNG(RasterTot).PNGNome = Cartella & "\TEMP\R" & RasterTot & Guid.NewGuid.ToString("N") & ".PNG"
        PNG(RasterTot).PNGImmagine = Immagine
        PNG(RasterTot).XPNG = X
        PNG(RasterTot).YPNG = Y
        PNG(RasterTot).ScalaPNG = Scala
        RasterTot += 1
    End Sub

    Private Sub Clicca(X As Double, Y As Double)
        ' The simulated click puts East in IncrocioXX and North in IncrocioYY before ClickRaster
        ' reads them.
        IncrocioXX = X
        IncrocioYY = Y
        Principale.ClickRaster()
    End Sub

    Private Function Leggi(Nome As String) As Bitmap
        ' Loading from a MemoryStream of the bytes keeps the PNG file from being held open by the
        ' bitmap.
        Return New Bitmap(New MemoryStream(File.ReadAllBytes(Nome)))
    End Function

    Private Sub EstrattoPNG()
        BitMap = New Bitmap(120, 100)
        MancaImmagine = 1
        ' These values match the section's framing row: 120 px wide, East 1990, North 1040, scale
        ' 0.5.
        PosBitmapX = 1990 : PosBitmapY = 1040 : ScalaImmagine = 0.5
    End Sub

    <Fact>
    Sub ScalaAutomaticaTrovaCorniceEReticoloONiente()
        Esegui(Sub()
                   ScalaAutomatica(Mappa())
                   With DecoMappa
                       Assert.Equal({20, 70, 320, 380, 6, 50}, {.X1, .X2, .X3, .X4, .NuparX, .XXX})
                       Assert.Equal({15, 65, 215, 285, 4, 50}, {.Y1, .Y2, .Y3, .Y4, .NuparY, .YYY})
                       ' CorniceX2 and CorniceY2 are the pixels beyond the frame: 399 - 380 = 19
                       ' and 299 - 285 = 14.
                       Assert.Equal({20, 15, 19, 14}, {CorniceX1, CorniceY1, CorniceX2, CorniceY2})
                       ' Grid at 100 m: 50 px give 2 m/px; the frame's corner goes to 0, 0.
                       Assert.Equal(2.0, .ScalaMappa)
                       ' The frame lies 20 px right and 15 px down from the image corner. At 2
                       ' m/px the image corner falls 40 m West and 30 m North of the frame's
                       ' corner.
                       Assert.Equal(-40.0, .IEST)
                       Assert.Equal(30.0, .INORD)
                   End With

                   ' The scale is preset to 3 so the next check shows that a map with no frame or
                   ' grid leaves the scale unchanged.
                   DecoMappa.ScalaMappa = 3
                   ScalaAutomatica(Mappa(False))
                   ' Frame values above the 400-px width mean no frame was found.
                   Assert.True(CorniceX1 > 400 And CorniceY1 > 400 And CorniceX2 > 400 And CorniceY2 > 400)
                   Assert.Equal(3.0, DecoMappa.ScalaMappa)
                   Assert.Equal(0, DecoMappa.NuparX)
                   Assert.Equal(0.0, DecoMappa.IEST)
               End Sub)
    End Sub

    <Fact>
    Sub GestioneFotoEImportaImmagineFannoUnRasterTrasparente()
        Esegui(Sub()
                   Prepara()
                   Principale.ToolStripMenuItem6.PerformClick()
                   Clipboard.Clear()
                   Forme.IncollaPNG.ToolStripButton2.PerformClick()
                   ' With an empty clipboard, ToolStripButton2 is expected to fill it with an
                   ' image the size of the primary screen.
                   Assert.Equal(Screen.PrimaryScreen.Bounds.Size, Clipboard.GetImage.Size)

                   Clipboard.SetImage(Mappa())
                   Forme.IncollaPNG.ToolStripButton4.PerformClick()
                   Assert.Equal(1, RasterTot)
                   ' The pasted map is georeferenced automatically, with the same -40, 30 and
                   ' scale 2 that ScalaAutomatica gives.
                   Assert.Equal({-40.0, 30.0, 2.0}, {PNG(0).XPNG, PNG(0).YPNG, PNG(0).ScalaPNG})
                   Assert.Equal(Path.GetFullPath(Cartella & "\TEMP\0.PNG"), PNG(0).PNGNome)
                   Dim Salvata = Leggi(PNG(0).PNGNome)
                   ' Pixel (200, 100) lies between grid columns 170 and 220 and between rows 65
                   ' and 115. Its white must have become fully transparent, while the frame's
                   ' black stays opaque.
                   Assert.Equal(0, Salvata.GetPixel(200, 100).A)
                   Assert.Equal(Color.Black.ToArgb, Salvata.GetPixel(20, 100).ToArgb)
                   Assert.EndsWith("|2|" & PNG(0).PNGNome & "|" & vbCrLf, Mappe_TXT)
                   Forme.IncollaPNG.Close()
               End Sub)
    End Sub

    <Fact>
    Sub GeoreferenziaMostraLaScalaEPosaIlRasterDaiValoriBattuti()
        Esegui(Sub()
                   Prepara()
                   Raster(Mappa(), 0, 0)
                   Principale.ScalaToolStripMenuItem.PerformClick()
                   Assert.Equal("2", Forme.Automatic.Label2.Text)
                   Assert.Equal("", Forme.Automatic.TextBox1.Text)
                   Forme.Automatic.TextBox1.Text = "1000"
                   Forme.Automatic.TextBox2.Text = "5000"
                   Forme.Automatic.ToolStripButton3.PerformClick()
                   ' The frame's corner goes to the typed point. 1000 - 40 = 960 East and 5000 +
                   ' 30 = 5030 North.
                   Assert.Equal({960.0, 5030.0, 2.0}, {PNG(0).XPNG, PNG(0).YPNG, PNG(0).ScalaPNG})
                   Forme.Automatic.Close()
               End Sub)
    End Sub

    <Fact>
    Sub InfoMappaElencaMostraCongelaEScongelaLaStruttura()
        Esegui(Sub()
                   Prepara()
                   Raster(Mappa(), 1000, 5000)
                   Principale.INFOIMMAGINEToolStripMenuItem.PerformClick()
                   Assert.Contains("Scala = 2", Forme.InfoImmagine.ListBox3.Items.Cast(Of String))
                   Assert.Contains("NParX= 6", Forme.InfoImmagine.ListBox3.Items.Cast(Of String))

                   Forme.InfoImmagine.ToolStripButton3.PerformClick()
                   ' The structure has 4 frame sides, 4 grid rows and 6 grid columns, in that
                   ' order.
                   Assert.Equal(4 + 4 + 6, LineaTot)
                   ' The raster is at 1000, 5000 at 2 m/px. Column 20 gives 1000 + 40 = 1040,
                   ' column 380 gives 1760, and row 15 gives 5000 - 30 = 4970.
                   Assert.Equal({1040.0, 1760.0, 4970.0}, {Linea(0).X1, Linea(0).X2, Linea(0).Y1})
                   ' The grid lines fall on the map's: rows 65, 115; columns 70, 120.
                   Assert.Equal({4870.0, 4770.0, 1140.0, 1240.0}, {Linea(4).Y1, Linea(5).Y1, Linea(8).X1, Linea(9).X1})
                   ' Index 13 is the last grid column, so the grid lines carry the code
                   ' MAPPA_GRIGLIA.
                   Assert.Equal("MAPPA_GRIGLIA", Linea(13).Codice)

                   Forme.InfoImmagine.ToolStripButton4.PerformClick()
                   ' Freezing sets Congela to -1 on all 14 lines, and unfreezing sets it back to
                   ' 0.
                   Assert.All(Linea.Take(14), Sub(L) Assert.Equal(-1, L.Congela))
                   Forme.InfoImmagine.ToolStripButton5.PerformClick()
                   Assert.All(Linea.Take(14), Sub(L) Assert.Equal(0, L.Congela))
                   ' The toolbar's close button ends the selection as the window's X does.
                   Assert.Equal(0, RasterSelezionato)
                   Forme.InfoImmagine.ToolStripButton1.PerformClick()
                   Assert.Equal(-1, RasterSelezionato)
               End Sub)
    End Sub

    <Fact>
    Sub ScalaSu2PuntiRiscalaIlPNGDallaDistanzaReale()
        Esegui(Sub()
                   Prepara()
                   EstrattoPNG()
                   TempEstrattoScala = ""
                   Principale.ScalaGraficaToolStripMenuItem.PerformClick()
                   Assert.Equal(Scala_Grafica2, Comando_Disegno)
                   Clicca(1000, 2000)
                   ' The two clicks are 30 m apart in North and 40 m in East, so the measured
                   ' distance is 50.
                   Clicca(1030, 2040)
                   Assert.Equal("50.000", Forme.Form2.Label2.Text)
                   Forme.Form2.TextBox1.Text = "100"
                   Forme.Form2.Button1.PerformClick()
                   ' With a real distance of 100 the scale goes from 0.5 to 0.5 × 100 / 50 = 1.
                   Assert.Equal({50.0, 100.0, 1.0}, {DistanzaMisurata, DistanzaReale, ScalaImmagine})
                   Assert.Equal("1", TempEstrattoScala)
                   Forme.Form2.Close()
               End Sub)
    End Sub

    <Fact>
    Sub SpostaConPuntoNotoPortaIlPuntoIndicatoSuEstNord()
        Esegui(Sub()
                   Prepara()
                   EstrattoPNG()
                   Principale.InquadramentoToolStripMenuItem.PerformClick()
                   Assert.Equal(Inquadra_Immagine, Comando_Disegno)
                   ' The clicked point (East 2000, North 1030) is sent to 2100, 1000. That shifts
                   ' the PNG by +100 East and -30 North, from 1990, 1040 to 2090, 1010.
                   Clicca(2000, 1030)
                   Forme.Form6.TextBox1.Text = "2100"
                   Forme.Form6.TextBox2.Text = "1000"
                   Forme.Form6.Button1.PerformClick()
                   Assert.Equal({2090.0, 1010.0}, {PosBitmapX, PosBitmapY})
                   ' The new framing row gives North before East, both with three decimals, and
                   ' keeps the scale at 0.5.
                   Assert.Equal("6|INQUADRAMENTO|1010.000|2090.000|0.5|0|0|0|" & vbCrLf, TempNuovoInquadramento)
                   Forme.Form6.Close()
               End Sub)
    End Sub

    <Fact>
    Sub SpostaManualeMetteIlPNGDoveBattuto()
        Esegui(Sub()
                   Prepara()
                   EstrattoPNG()
                   Principale.InquadramentoRasterEstrattoManualeToolStripMenuItem.PerformClick()
                   ' The field opens filled with the current East, 1990.
                   Assert.Equal("1990", Forme.Form7.TextBox1.Text)
                   Forme.Form7.TextBox1.Text = "2500.5"
                   Forme.Form7.TextBox2.Text = "1500"
                   Forme.Form7.Button1.PerformClick()
                   Assert.Equal({2500.5, 1500.0}, {PosBitmapX, PosBitmapY})
                   Assert.Equal("6|INQUADRAMENTO|1500.000|2500.500|0.5|0|0|0|" & vbCrLf, TempNuovoInquadramento)
                   Forme.Form7.Close()
               End Sub)
    End Sub

    <Fact>
    Sub CalibrazioneScalaMetteLaScalaBattuta()
        Esegui(Sub()
                   Prepara()
                   EstrattoPNG()
                   ' The item is hidden and disabled: enabled to click it.
                   With Principale.ScalaRasterEstrattoManualeToolStripMenuItem
                       ' The original hidden and disabled state is restored after the click, so
                       ' later tests see the menu unchanged.
                       .Visible = True : .Enabled = True
                       .PerformClick()
                       .Visible = False : .Enabled = False
                   End With
                   ' The field opens filled with the current scale, 0.5.
                   Assert.Equal("0.5", Forme.Form8.TextBox1.Text)
                   Forme.Form8.TextBox1.Text = "0.25"
                   Forme.Form8.Button1.PerformClick()
                   Assert.Equal(0.25, ScalaImmagine)
                   Assert.Equal("0.25", TempEstrattoScala)
                   Forme.Form8.Close()
               End Sub)
    End Sub

    <Fact>
    Sub SpostaTra2PuntiSpostaIlRasterDellaDifferenza()
        Esegui(Sub()
                   Prepara()
                   Raster(Mappa(), 1000, 5000)
                   Principale.SpostaRasterToolStripMenuItem.PerformClick()
                   Forme.SpostaRaster.ToolStripButton4.PerformClick()
                   Assert.Equal(Sposta_Raster2p, Comando_Disegno)
                   Clicca(1100, 4900)
                   Clicca(1103, 4895)
                   Assert.Equal("Dal Punto Est : 1100.000", Forme.SpostaRaster.Label1.Text)
                   Assert.Equal("al Punto Nord: 4895.000", Forme.SpostaRaster.Label4.Text)
                   Forme.SpostaRaster.ToolStripButton3.PerformClick()
                   ' The two clicks differ by +3 East and -5 North, and the raster moves by the
                   ' same amounts from 1000, 5000.
                   Assert.Equal({1003.0, 4995.0}, {PNG(0).XPNG, PNG(0).YPNG})
                   Forme.SpostaRaster.Close()
               End Sub)
    End Sub

    <Fact>
    Sub EliminaCartiglioMostraIMarginiTagliaESalva()
        Esegui(Sub()
                   Prepara()
                   Raster(Mappa(), 1000, 5000, 2)
                   Principale.FinestraXCartiglioToolStripMenuItem.PerformClick()
                   ' Left and top are the frame's column or row plus 1 (21, 16). Right and bottom
                   ' are the width or height minus the frame's column or row (400 - 380 = 20, 300
                   ' - 285 = 15).
                   Assert.Equal({"21", "16", "20", "15"}, {Forme.Cartiglio.TextBox1.Text, Forme.Cartiglio.TextBox2.Text, Forme.Cartiglio.TextBox3.Text, Forme.Cartiglio.TextBox4.Text})
                   Forme.Cartiglio.ToolStripButton3.PerformClick()
                   For Each B In {CType(PNG(0).PNGImmagine, Bitmap), Leggi(PNG(0).PNGNome)}
                       ' Gone: the frame (column 20, row 15) and the 17-18 px beyond; the inner grid stays.
                       Assert.Equal(0, B.GetPixel(20, 100).A)
                       Assert.Equal(0, B.GetPixel(200, 15).A)
                       Assert.Equal(0, B.GetPixel(380, 100).A)
                       Assert.Equal(Color.Black.ToArgb, B.GetPixel(70, 100).ToArgb)
                       Assert.Equal(Color.Black.ToArgb, B.GetPixel(200, 65).ToArgb)
                   Next
                   ' CorniceW keeps the left margin of 21.
                   Assert.Equal(21, PNG(0).CorniceW)

                   ' Seleziona Finestra x Cartiglio: two clicks set margins by hand.
                   Forme.Cartiglio.ListBox1.SelectedIndex = 0
                   Forme.Cartiglio.ToolStripButton5.PerformClick()
                   Assert.Equal(Cornice, Comando_Disegno)
                   Clicca(1060, 4950)
                   ' At scale 2 from 1000, 5000 the first click is column 30 and row 25, giving
                   ' left 31 and top 26. The second is column 350 and row 260, giving right 400 -
                   ' 350 = 50 and bottom 300 - 260 = 40.
                   Clicca(1700, 4480)
                   Assert.Equal({"31", "26", "50", "40"}, {Forme.Cartiglio.TextBox1.Text, Forme.Cartiglio.TextBox2.Text, Forme.Cartiglio.TextBox3.Text, Forme.Cartiglio.TextBox4.Text})
                   ' The toolbar's close button ends the command as the window's X does.
                   Forme.Cartiglio.ToolStripButton1.PerformClick()
                   Assert.Equal(-1, RasterSelezionato)
               End Sub)
    End Sub

    <Fact>
    Sub EliminaTuttiSaltaLaMappaSenzaCornice()
        Esegui(Sub()
                   Prepara()
                   Raster(Mappa(False), 0, 0)
                   Raster(Mappa(), 500, 0)
                   Principale.FinestraXCartiglioToolStripMenuItem.PerformClick()
                   ' The map without a frame: the message, no margins in the fields.
                   Forme.Cartiglio.ListBox1.SelectedIndex = 0
                   ' Selecting the frameless map leaves the frame values above the image size.
                   Assert.True(CorniceX1 > 400)
                   Assert.Equal("", Forme.Cartiglio.TextBox1.Text)

                   Forme.Cartiglio.ToolStripButton4.PerformClick()
                   ' Elimina tutti leaves the frameless map's square black and writes no file for
                   ' it. The framed map's saved file loses its frame.
                   Assert.Equal(Color.Black.ToArgb, CType(PNG(0).PNGImmagine, Bitmap).GetPixel(120, 120).ToArgb)
                   Assert.False(File.Exists(PNG(0).PNGNome))
                   Assert.Equal(0, Leggi(PNG(1).PNGNome).GetPixel(20, 100).A)
                   Forme.Cartiglio.Close()
               End Sub)
    End Sub

    <Fact>
    Sub AffiancaOrizzontaleVerticaleStep2Step3DaiDueMenu()
        Esegui(Sub()
                   Prepara()
                   Raster(New Bitmap(100, 50), 1000, 5000)
                   Raster(New Bitmap(200, 80), 0, 0)
                   Raster(New Bitmap(60, 40), 0, 0)
                   Raster(New Bitmap(50, 50), 0, 0)
                   Dim Posti = Function() PNG.Take(4).Select(Function(P) P.XPNG & "," & P.YPNG).ToArray
                   Principale.AffiancaToolStripMenuItem.PerformClick()
                   ' Horizontally each raster starts at the previous one's right edge, all at
                   ' North 5000: 1000, then +100, +200, +60.
                   Assert.Equal({"1000,5000", "1100,5000", "1300,5000", "1360,5000"}, Posti())
                   Principale.AffiancaVerticaleToolStripMenuItem1.PerformClick()
                   ' Vertically each raster drops by the height of the one above it: 50, 80, 40.
                   Assert.Equal({"1000,5000", "1000,4950", "1000,4870", "1000,4830"}, Posti())
                   Principale.AffiancaStep2ToolStripMenuItem.PerformClick()
                   ' Step 2 places two per row. The second row starts at 4950, 50 below the first
                   ' raster's top.
                   Assert.Equal({"1000,5000", "1100,5000", "1000,4950", "1060,4950"}, Posti())
                   Principale.AffiancaStep3ToolStripMenuItem1.PerformClick()
                   ' Step 3 places three per row, and the fourth raster starts the next row at
                   ' 4950.
                   Assert.Equal({"1000,5000", "1100,5000", "1300,5000", "1000,4950"}, Posti())
                   ' With two rasters Step 3 places the second beside the first.
                   RasterTot = 2 : PNG(1).XPNG = 0 : PNG(1).YPNG = 0
                   Principale.AffiancaStep3ToolStripMenuItem.PerformClick()
                   Assert.Equal("1100,5000", Posti()(1))
               End Sub)
    End Sub

    <Fact>
    Sub PlanimetrieGestioneRuotaLaSelezionataESalva()
        Esegui(Sub()
                   Prepara()
                   Raster(Mappa(), 1000, 5000)
                   Principale.GestioneToolStripMenuItem.PerformClick()
                   ' The list shows each raster's file name without its extension.
                   Assert.Equal(IO.Path.GetFileNameWithoutExtension(PNG(0).PNGNome), Forme.PlanimetrieGestione.ListBox1.Items(0))
                   ' None selected: the message, and nothing rotates.
                   Forme.PlanimetrieGestione.Button1.PerformClick()
                   ' With nothing selected, the width stays at 400.
                   Assert.Equal(400, PNG(0).PNGImmagine.Width)

                   Forme.PlanimetrieGestione.ListBox1.SelectedIndex = 0
                   Forme.PlanimetrieGestione.Button1.PerformClick()
                   Assert.Equal(New Size(300, 400), PNG(0).PNGImmagine.Size)
                   ' Anticlockwise, the frame's column 20 becomes row 379.
                   Dim Salvata = Leggi(PNG(0).PNGNome)
                   Assert.Equal(New Size(300, 400), Salvata.Size)
                   ' Anticlockwise rotation sends column c to row 399 - c, so the frame's column
                   ' 20 lands on row 379.
                   Assert.Equal(Color.Black.ToArgb, Salvata.GetPixel(100, 379).ToArgb)
                   Assert.Equal(0, Salvata.GetPixel(100, 100).A)
                   Forme.PlanimetrieGestione.Close()
               End Sub)
    End Sub

    <Fact>
    Sub ConfiguraCongelaEScongelaUnLivello()
        Esegui(Sub()
                   Prepara()
                   Punto(0).Codice = "ESTRATTO_NP" : Punto(0).Congela = 0 : PuntoTot = 1
                   Linea(0).Codice = "MAPPA_GRIGLIA" : Linea(0).Congela = 0
                   Linea(1).Codice = "MAPPA_CORNICE" : Linea(1).Congela = 0 : LineaTot = 2
                   Principale.CongelaScongelaToolStripMenuItem.PerformClick()
                   ' The levels list point codes first, then line codes, each code once.
                   Assert.Equal({"ESTRATTO_NP", "MAPPA_GRIGLIA", "MAPPA_CORNICE"}, Forme.Form10.ListBox1.Items.Cast(Of String))
                   Forme.Form10.ListBox1.SelectedItem = "MAPPA_GRIGLIA"
                   Forme.Form10.Button1.PerformClick()
                   ' Freezing a level touches only the items with that code.
                   Assert.Equal({-1, 0, 0}, {Linea(0).Congela, Linea(1).Congela, Punto(0).Congela})
                   Forme.Form10.ListBox1.SelectedItem = "ESTRATTO_NP"
                   Forme.Form10.Button1.PerformClick()
                   Assert.Equal(-1, Punto(0).Congela)
                   ' ESTRATTO_NP is still selected here, so this unfreezes the point before
                   ' MAPPA_GRIGLIA is reselected.
                   Forme.Form10.Button2.PerformClick()
                   Forme.Form10.ListBox1.SelectedItem = "MAPPA_GRIGLIA"
                   Forme.Form10.Button2.PerformClick()
                   Assert.Equal({0, 0}, {Linea(0).Congela, Punto(0).Congela})
                   Forme.Form10.Close()
               End Sub)
    End Sub

    <Fact>
    Sub CopiaGraficaRasterEImmaginePNGNegliAppunti()
        Esegui(Sub()
                   ' The two sizes differ so the check can tell which image each item copied:
                   ' 30×20 from the picture box, 12×10 from BitMap.
                   Principale.PictureBox1.Image = New Bitmap(30, 20)
                   BitMap = New Bitmap(12, 10)
                   For Each Voce In {Principale.GraficaRasterToolStripMenuItem, Principale.ImmaginePNGToolStripMenuItem}
                       Clipboard.Clear()
                       Try
                           Voce.PerformClick()
                       Catch ex As ComponentModel.Win32Exception
                           ' OK_SalvaIstantanea.exe is not beside the test runner.
                       End Try
                       ' The check runs after the Try, so the clipboard must already hold the
                       ' image even when the launch fails.
                       Assert.Equal(If(Voce Is Principale.ImmaginePNGToolStripMenuItem, New Size(12, 10), New Size(30, 20)), Clipboard.GetImage.Size)
                   Next
               End Sub)
    End Sub

End Class
