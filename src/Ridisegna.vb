''' <summary>
''' Draws the view. From world to screen: screen X = (X - CentroX) * Scala, screen Y =
''' (CentroY - Y) * Scala, because CentroX/CentroY is the world point at the top left, world Y
''' grows upward and Scala is in pixels per unit.
''' </summary>
Module Ridisegna

    Private Centrato As New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center}

    ''' <summary>
    ''' Redraws everything into a new bitmap the size of Form1.PictureBox1 and frees the
    ''' previous one: extent, rasters, extract, measured, proposal, points, unfrozen entities,
    ''' outline in progress and Info Area, each by its own S/N switch.
    ''' </summary>
    Public Sub Ridisegna2()
        Dim Larga As Integer = Form1.PictureBox1.Width
        Dim Alta As Integer = Form1.PictureBox1.Height
        ' With the window minimized there is nothing to draw.
        If Larga < 1 Or Alta < 1 Then Exit Sub
        Dim Vista As New Bitmap(Larga, Alta)
        Dim G As Graphics = Graphics.FromImage(Vista)
        Dim I As Long
        If AntiAliasing = 1 Then G.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        DimensioneSchermo()

        ' The extent goes under all: it often matches the raster's outline, which stays visible.
        If IngombroDisegno = 1 Then
            G.DrawRectangle(myPenRossa, SX(Limitex1), SY(LimiteY2), CSng((Limitex2 - Limitex1) * Scala), CSng((LimiteY2 - LimiteY1) * Scala))
        End If
        ' Rasters hang from their top left corner.
        If MancaImmagine = 1 Then
            If MappaSino = 1 Then Raster(G, BitMap, PosBitmapX, PosBitmapY, ScalaImmagine)
            If ContornoMappa = 1 Then Riquadro(G, PennaMosaico, BitMap, PosBitmapX, PosBitmapY, ScalaImmagine)
        End If
        For I = 0 To RasterTot - 1
            Raster(G, PNG(I).PNGImmagine, PNG(I).XPNG, PNG(I).YPNG, PNG(I).ScalaPNG)
            If ContornoMappa = 1 Then Riquadro(G, PennaMosaico, PNG(I).PNGImmagine, PNG(I).XPNG, PNG(I).YPNG, PNG(I).ScalaPNG)
            If I = RasterSelezionato Then Riquadro(G, PennaRasterSelezionato, PNG(I).PNGImmagine, PNG(I).XPNG, PNG(I).YPNG, PNG(I).ScalaPNG)
        Next

        If EstrattoSiNo = 1 Then
            For I = 0 To NumeroLinee - 1
                Segmento(G, PennaParticelle, Linea1(I), Linea2(I))
            Next
            For I = 0 To NumeroFabb - 1
                Segmento(G, PennaFabbricati, LineaFabb1(I), LineaFabb2(I))
            Next
            PennaTratteggi.DashStyle = Drawing2D.DashStyle.Dash
            For I = 0 To NumeroLineeTrat - 1
                Segmento(G, PennaTratteggi, LineaTrat1(I), LineaTrat2(I))
            Next
            For I = 0 To NumeroParticelle - 1
                G.DrawString(NParticella(I), drawFont1, drawBrush, SX(XParticella(I)), SY(YParticella(I)), Centrato)
            Next
        End If

        If MisurateSiNo = 1 Then
            For I = 0 To NumeroMisurate - 1
                Segmento(G, PennaMisurate, Misurate1(I), Misurate2(I))
            Next
            For I = 0 To NumeroSchema - 1
                Segmento(G, PennaSchema, Schema1(I), Schema2(I))
            Next
        End If

        If PropostaSiNo = 1 Then
            For I = 0 To NumeroLineeP - 1
                Segmento(G, PennaProposta, LineaP1(I), LineaP2(I))
            Next
            If MostraNomeProposta = 1 Then
                For I = 0 To NumeroParticelleP - 1
                    G.DrawString(NParticellaP(I), drawFont2, drawBrush2, SX(XParticellaP(I)), SY(YParticellaP(I)), Centrato)
                Next
            End If
        End If

        If Configura.PuntiSiNo = 1 Then
            For I = 0 To PuntoNumero - 1
                Croce(G, PuntoNome(I), PuntoX(I), PuntoY(I))
            Next
        End If

        ' Entities with Congela = -1 are frozen and not shown.
        For I = 0 To PuntoTot - 1
            If Punto(I).Congela <> -1 Then Croce(G, Punto(I).Nome, Punto(I).X1, Punto(I).Y1)
        Next
        For I = 0 To LineaTot - 1
            If Linea(I).Congela <> -1 Then G.DrawLine(PennaLinea, SX(Linea(I).X1), SY(Linea(I).Y1), SX(Linea(I).X2), SY(Linea(I).Y2))
        Next

        For I = 1 To NumeroAnteprimaContorno - 1
            Segmento(G, ContorniProvvisori, AnteprimaContorno(I - 1), AnteprimaContorno(I))
        Next

        If Pregeo.ListaGaussx.Count > 1 Then
            Dim Vertici(Pregeo.ListaGaussx.Count - 1) As PointF
            For I = 0 To Pregeo.ListaGaussx.Count - 1
                Vertici(I) = New PointF(SX(Pregeo.ListaGaussx(I)), SY(Pregeo.ListaGaussy(I)))
            Next
            G.DrawPolygon(PennaInfoArea, Vertici)
        End If

        G.Dispose()
        Dim Vecchia As Image = Form1.PictureBox1.Image
        Form1.PictureBox1.Image = Vista
        If Vecchia IsNot Nothing Then Vecchia.Dispose()
    End Sub

    Private Function SX(X As Double) As Single
        Return (X - CentroX) * Scala
    End Function

    Private Function SY(Y As Double) As Single
        Return (CentroY - Y) * Scala
    End Function

    Private Sub Segmento(G As Graphics, Penna As Pen, P1 As Integer, P2 As Integer)
        G.DrawLine(Penna, SX(PuntoX(P1)), SY(PuntoY(P1)), SX(PuntoX(P2)), SY(PuntoY(P2)))
    End Sub

    Private Sub Croce(G As Graphics, Nome As String, X As Double, Y As Double)
        G.DrawLine(PennaPunti, SX(X) - 3, SY(Y), SX(X) + 3, SY(Y))
        G.DrawLine(PennaPunti, SX(X), SY(Y) - 3, SX(X), SY(Y) + 3)
        G.DrawString(Nome, drawPunti, drawBrushPunti, SX(X) + 3, SY(Y))
    End Sub

    ''' <summary>
    ''' Draws only the part of the image that falls in the view (SchermoX1..SchermoY2 from
    ''' DimensioneSchermo), so a high zoom does not enlarge the whole image. ScalaImg is in
    ''' units per image pixel.
    ''' </summary>
    Private Sub Raster(G As Graphics, Immagine As Image, X As Double, Y As Double, ScalaImg As Double)
        Dim PX1 As Double = Math.Max(0, (SchermoX1 - X) / ScalaImg)
        Dim PY1 As Double = Math.Max(0, (Y - SchermoY2) / ScalaImg)
        Dim PX2 As Double = Math.Min(Immagine.Width, (SchermoX2 - X) / ScalaImg)
        Dim PY2 As Double = Math.Min(Immagine.Height, (Y - SchermoY1) / ScalaImg)
        If PX2 <= PX1 Or PY2 <= PY1 Then Exit Sub
        Dim Origine As New RectangleF(PX1, PY1, PX2 - PX1, PY2 - PY1)
        Dim Destinazione As New RectangleF(SX(X + PX1 * ScalaImg), SY(Y - PY1 * ScalaImg), (PX2 - PX1) * ScalaImg * Scala, (PY2 - PY1) * ScalaImg * Scala)
        G.DrawImage(Immagine, Destinazione, Origine, GraphicsUnit.Pixel)
    End Sub

    Private Sub Riquadro(G As Graphics, Penna As Pen, Immagine As Image, X As Double, Y As Double, ScalaImg As Double)
        G.DrawRectangle(Penna, SX(X), SY(Y), CSng(Immagine.Width * ScalaImg * Scala), CSng(Immagine.Height * ScalaImg * Scala))
    End Sub

End Module
