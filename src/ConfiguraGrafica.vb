''' <summary>
''' Holds the shared pens, fonts and view state of the map display, and the routines that move the
''' view, snap the cursor to points and turn drawn outlines into extract records. The view is the
''' top-left world corner CentroX/CentroY plus Scala in pixels per unit. The zoom, pan and fit
''' routines change these values and end with Ridisegna2, and Zoom_Tutto fits the view to the box
''' computed by CalcolaLimitiDisegno. The cursor position in IncrocioXX/IncrocioYY drives
''' IlPiuVicinoPunto and NuovoPunto, which add indices to AnteprimaContorno and 8| point rows to
''' TempNuoviPunti. CalcolaPosizioneNomeParticella turns a finished outline into a 7| row in
''' TempNuoviContorni, and SalvaModifiche merges the pending rows into the LibrettoSplit extract and
''' writes the EMP file.
''' </summary>
Module ConfiguraGrafica

    ''' <summary>
    ''' These pens, fonts and brushes are created once and shared by every routine that draws with
    ''' them, so changing a width or colour on one of them changes it for all later drawing.
    ''' </summary>
    Public PennaLinea As New Pen(Color.Black, 1)
    Public PennaDemolizioni As New Pen(Color.MediumBlue)
    Public PennaProposta As New Pen(Color.DarkTurquoise, 3)
    Public PennaParticelle As New Pen(Color.Green, 2)
    Public PennaFabbricati As New Pen(Color.Magenta, 4)
    Public PennaMisurate As New Pen(Color.DarkBlue, 1)
    Public PennaSchema As New Pen(Color.Red, 1)
    Public PennaInfoArea As New Pen(Color.Crimson, 2)
    Public PennaMosaico As New Pen(Color.Orange, 1)
    Public PennaRasterSelezionato As New Pen(Color.Red, 3)
    Public ContorniProvvisori As New Pen(Color.Tomato, 2)
    Public ContornoVirtuale As New Pen(Color.Tomato, 1)
    ''' <summary>
    ''' Snap distance in world units: a stored point counts as hit when it lies within Intorno / 2
    ''' of the cursor, so the default of 1 gives a radius of 0.5. IlPiuVicinoPunto and NuovoPunto
    ''' treat zero or a negative value as always hit, while TrovaPunto then falls back to the cursor
    ''' for any distance above zero.
    ''' </summary>
    Public Intorno As Double = 1
    Public PennaCursori As New Pen(Color.Red)
    Public PennaElastica As New Pen(Color.Orange, 1)
    Public PennaSimboli As New Pen(Color.Red, 1)
    Public PennaTratteggi As New Pen(Color.DarkTurquoise, 3)
    Public drawFont As New Font("Calibri", 12, FontStyle.Regular)
    Public drawFont1 As New Font("Calibri", 14, FontStyle.Regular)
    Public drawFont2 As New Font("Calibri", 13, FontStyle.Regular)
    Public PennaPunti As New Pen(Color.Black, 1)
    Public drawPunti As New Font("Calibri", 12, FontStyle.Regular)
    Public drawBrushPunti As New SolidBrush(Color.Black)
    Public drawBrush As New SolidBrush(Color.Red)
    Public drawBrush1 As New SolidBrush(Color.Green)
    Public drawBrush2 As New SolidBrush(Color.Magenta)
    Public drawdemolizioni As New SolidBrush(Color.MediumBlue)
    Public myPenRossa As New Pen(Color.Red, 2)
    Public myPen As New Pen(Color.DarkTurquoise, 2)
    Public AltezzaFont As Single
    Public TempScalaDXF As String
    Public NomeDelFileEstratto As String
    Public PlanimetriaSiNo As Integer
    Public ScalaInTesto As String
    ''' <summary>
    ''' The visible world rectangle that DimensioneSchermo fills from CentroX, CentroY and Scala,
    ''' with X1/Y1 the lower-left corner and X2/Y2 the upper-right corner.
    ''' </summary>
    Public SchermoX1 As Double
    Public SchermoY1 As Double
    Public SchermoX2 As Double
    Public SchermoY2 As Double
    Public Mappe_TXT As String
    ''' <summary>
    ''' Rows waiting for SalvaModifiche to merge them: 7| contour rows from
    ''' CalcolaPosizioneNomeParticella and 8| point rows from IlPiuVicinoPunto and NuovoPunto. Both
    ''' are emptied only after a file is written, so a cancelled save keeps them.
    ''' </summary>
    Public TempNuoviContorni As String
    Public TempNuoviPunti As String
    ''' <summary>
    ''' Set by RigaInquadramento. SalvaModifiche never clears it, so once set it replaces the
    ''' INQUADRAMENTO row at every later save.
    ''' </summary>
    Public TempNuovoInquadramento As String
    Public InquadramentoX As Double
    Public InquadramentoY As Double
    Public InquadramentoScala As Double
    ''' <summary>
    ''' Every distance in this module is measured from IncrocioXX and IncrocioYY only; the height
    ''' plays no part in any search.
    ''' </summary>
    Public IncrocioXX As Double
    Public IncrocioYY As Double
    Public IncrocioZZ As Double
    ''' <summary>
    ''' The bounding box built by CalcolaLimitiDisegno or LimitiImmagine, with x1/Y1 the minimum
    ''' corner and x2/Y2 the maximum corner. CalcolaLimitiDisegno only widens it from a seed, so
    ''' when no seed condition holds, the box left by the previous call is the starting point.
    ''' </summary>
    Public Limitex1 As Double
    Public LimiteY1 As Double
    Public Limitex2 As Double
    Public LimiteY2 As Double
    Public Scala_Raster_Estratto_Manuale As Integer
    Public Inquadramento_Raster_Estratto_Manuale As Integer
    ''' <summary>
    ''' Result of TrovaPunto: the name, coordinates, height and description of the nearest point, or
    ''' the cursor position named "*" when no point is within reach.
    ''' </summary>
    Public PuntoMouseNome As String
    Public PuntoMouseX As Double
    Public PuntoMouseY As Double
    Public PuntoMouseZ As Double
    Public PuntoMouseD As String
    Public PrimoPuntoNome As String
    Public SecondoPuntoNome As String
    Public TerzoPuntoNome As String
    Public NomeNuovaParticella As String
    Public NumeroAnteprimaContorno As Integer
    ''' <summary>
    ''' The outline being drawn, stored as indices into PuntoX, PuntoY and PuntoNome, with
    ''' NumeroAnteprimaContorno entries in use. Slots 0 to 10000 exist, and
    ''' CalcolaPosizioneNomeParticella also writes the slot just past the last entry, so an outline
    ''' fits only while it has at most 10000 entries.
    ''' </summary>
    Public AnteprimaContorno(10000) As Integer


    ''' <summary>
    ''' Starts the raster framing command. It shows the extract points (PuntiSiNo = 1) and sets
    ''' AntiAliasing to -1 while the command runs; InterrompiComando later sets AntiAliasing back to
    ''' 1 and hides the prompt put in Label1.
    ''' </summary>
    Public Sub InquadraImmagine()
        Configura.PuntiSiNo = 1
        AntiAliasing = -1
        Ridisegna2()
        Comando_Disegno = Inquadra_Immagine
        Form1.Label1.Text = "Inquadra Raster Punto Noto" + vbCrLf + "Indica un Punto Noto"
        Form1.Label1.Visible = True
        Form6.Show()
    End Sub
    ''' <summary>
    ''' Cancels any drawing command and drops the half-built outline. Points that IlPiuVicinoPunto
    ''' already created stay in PuntoX/PuntoY, and their rows stay in TempNuoviPunti until the next
    ''' save. It also clears the raster selection and the Gauss lists and resets AumentaPrecisione
    ''' before the final redraw.
    ''' </summary>
    Public Sub InterrompiComando()
        Comando_Disegno = 0
        Form1.Label1.Visible = False
        NumeroAnteprimaContorno = 0
        PrimoPunto = 0
        RasterSelezionato = -1
        Cartiglio.Dispose()
        Form2.Dispose()
        Form6.Dispose()
        Form7.Dispose()
        SpostaRaster.Dispose()
        IncollaPNG.Dispose()
        AntiAliasing = 1
        AumentaPrecisione = -1
        Pregeo.ListaGaussx.Clear()
        Pregeo.ListaGaussy.Clear()
        Ridisegna2()
    End Sub
    ''' <summary>
    ''' The 6|INQUADRAMENTO| row of the extract's PNG as it is now (corner and scale), which Salva
    ''' Modifiche EMP writes over the old one.
    ''' </summary>
    Public Sub RigaInquadramento()
        ' Y comes before X, in the same order as the 8| point rows. The pattern gives at least
        ' three and at most eleven decimals, and the replace turns a locale decimal comma into a
        ' dot: PosBitmapY = 5012345.5 formats as 5012345,500 under a comma locale and is written
        ' as 5012345.500.
        TempNuovoInquadramento = "6|INQUADRAMENTO|" & Replace(Trim(Format(PosBitmapY, "#########0.000########")), ",", ".") & "|" & Replace(Trim(Format(PosBitmapX, "#########0.000########")), ",", ".") & "|" & Replace(ScalaImmagine.ToString, ",", ".") & "|0|0|0|" & vbCrLf
    End Sub
    Public Sub SalvaModifiche()
        ' With no extract loaded, a minimal one is made up from an AUTOALLESTITO header and a 6|
        ' row built from the bitmap position and TempEstrattoScala, so EsplodiEstratto has an
        ' INQUADRAMENTO row to split.
        If LibrettoSplit.Estratto = "" Then
            LibrettoSplit.Estratto = "0|AUTOALLESTITO|0|0|0|0|0|0|0|0|" & vbCrLf & "6|INQUADRAMENTO|" & Replace(Trim(Format(PosBitmapY, "#########0.000########")), ",", ".") & "|" & Replace(Trim(Format(PosBitmapX, "#########0.000########")), ",", ".") & "|" & TempEstrattoScala & "|0|0|0|" & vbCrLf
        End If
        ' Must run before the edits below, because they work on the section strings it fills and
        ' not on .Estratto itself.
        EsplodiEstratto()
        With LibrettoSplit
            If TempNuoviContorni <> "" Then
                .Estratto7 = .Estratto7 & TempNuoviContorni
            End If
            If TempNuoviPunti <> "" Then
                .Estratto8 = .Estratto8 & TempNuoviPunti
            End If
            ' The pending 6| row replaces the old one whole; the scale step that follows may then
            ' change its fifth field.
            If TempNuovoInquadramento <> "" Then
                .EstrattoINQUADRAMENTO = TempNuovoInquadramento
            End If
            ' Field 4 of the split row is the scale: "6|INQUADRAMENTO|Y|X|S|0|0|0|" splits into 6,
            ' INQUADRAMENTO, Y, X, S and so on. Because this step runs after the replacement
            ' above, TempEstrattoScala wins over the ScalaImmagine written by RigaInquadramento.
            ' The row needs at least five fields, or Campi(4) throws.
            If TempEstrattoScala <> "" Then
                Dim Campi
                Campi = Split(LibrettoSplit.EstrattoINQUADRAMENTO, "|")
                Campi(4) = TempEstrattoScala
                .EstrattoINQUADRAMENTO = Join(Campi, "|")
            End If
            ' The rows just added are joined back into .Estratto before it is written.
            ComponiEstratto()
            ' The form title holds the path of the opened file and decides where the EMP is
            ' written.
            Dim NomeFile As String = Form1.Text

            ' A title containing EX_JPG or EX_TIF leads to a save dialog; any other title writes
            ' the EMP next to the opened file without asking.
            If InStr(NomeFile, "EX_JPG") > 0 Or InStr(NomeFile, "EX_TIF") > 0 Then
                Dim saveFileDialog3 As New SaveFileDialog()
                saveFileDialog3.Filter = "Estratto EMP (*.EMP)|*.EMP"
                saveFileDialog3.FilterIndex = 1
                saveFileDialog3.RestoreDirectory = False
                ' On cancel no file is written, and the pending rows and outline count are left as
                ' they were.
                If saveFileDialog3.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                    NomeFile = saveFileDialog3.FileName()

                    My.Computer.FileSystem.WriteAllText(NomeFile, .Estratto, False, System.Text.Encoding.ASCII)
                    Dim NomeRaster As String
                    NomeRaster = Form1.Text
                    ' The names keep their case (file names are case sensitive here): only the
                    ' extension becomes PNG.
                    NomeRaster = IO.Path.ChangeExtension(NomeRaster, "PNG")
                    NomeFile = IO.Path.ChangeExtension(NomeFile, "PNG")
                    ' The PNG beside the opened file is copied beside the new EMP under the same
                    ' base name, so choosing F12.EMP also produces F12.PNG in that folder.
                    FileCopy(NomeRaster, NomeFile)
                    ' The pending rows are cleared only after the write, so later saves do not
                    ' append them again.
                    TempNuoviPunti = ""
                    TempNuoviContorni = ""
                    NumeroAnteprimaContorno = 0
                End If

            Else
                ' Writes the EMP of the file named in the form title, in ASCII: a PNG or DAT opened
                ' there keeps its own content.
                My.Computer.FileSystem.WriteAllText(IO.Path.ChangeExtension(NomeFile, "EMP"), .Estratto, False, System.Text.Encoding.ASCII)
                TempNuoviPunti = ""
                TempNuoviContorni = ""
                NumeroAnteprimaContorno = 0
            End If
        End With

    End Sub
    ''' <summary>
    ''' Snapping step of outline drawing: the cursor either picks the nearest extract point or
    ''' becomes a new point, and the chosen index is appended to AnteprimaContorno. A new point is
    ''' named by its 1-based position plus "%" and gets an 8| row; with PuntoNumero = 41 it is
    ''' stored at index 41 as "42%". Clicking the first vertex again closes the outline and opens
    ''' Form3.
    ''' </summary>
    Public Sub IlPiuVicinoPunto()
        Dim Conta As Integer
        Dim DistanzaMinima As Double
        Dim Distanza As Double
        Dim IndiceVicino As Integer = 0
        Conta = 0
        ' The search is seeded with point 0 and IndiceVicino = 0, so point 0 is read even when
        ' PuntoNumero is 0.
        DistanzaMinima = Math.Sqrt(Math.Pow((PuntoX(Conta) - IncrocioXX), 2) + Math.Pow((PuntoY(Conta) - IncrocioYY), 2))
        ' Ties keep the lower index, because only a strictly smaller distance replaces the current
        ' best.
        For Conta = 0 To PuntoNumero - 1
            Distanza = Math.Sqrt(Math.Pow((PuntoX(Conta) - IncrocioXX), 2) + Math.Pow((PuntoY(Conta) - IncrocioYY), 2))
            If Distanza < DistanzaMinima Then
                DistanzaMinima = Distanza
                IndiceVicino = Conta
            End If
        Next
        ' With Intorno = 1, a cursor 0.3 units from point 12 snaps to that point, while at 0.5
        ' units or more a new point is made. A zero or negative Intorno always snaps.
        If DistanzaMinima < Intorno / 2 Or Intorno <= 0 Then
            AnteprimaContorno(NumeroAnteprimaContorno) = IndiceVicino
            NumeroAnteprimaContorno = NumeroAnteprimaContorno + 1
            ' The outline closes when the entry just added repeats entry 0. The repeat is kept, so
            ' a triangle A, B, C clicked back to A ends with four entries.
            If AnteprimaContorno(NumeroAnteprimaContorno - 1) = AnteprimaContorno(0) And NumeroAnteprimaContorno > 1 Then
                Form3.Show()
            End If
        Else
            PuntoX(PuntoNumero) = IncrocioXX
            PuntoY(PuntoNumero) = IncrocioYY
            PuntoNome(PuntoNumero) = Trim(Str(PuntoNumero + 1)) & "%"
            ' The coordinates are fixed to three decimals, and only the coordinate part goes
            ' through the comma-to-dot replace; the name is written as it is.
            TempNuoviPunti &= "8|" & PuntoNome(PuntoNumero) & "|" & Replace(Trim(Format(IncrocioYY, "##########0.000")) & "|" & Trim(Format(IncrocioXX, "##########0.000")), ",", ".") & "|" & vbCrLf
            ' The index is appended before PuntoNumero is advanced, so it equals the old
            ' PuntoNumero, which is the slot just filled.
            AnteprimaContorno(NumeroAnteprimaContorno) = PuntoNumero
            PuntoNumero = PuntoNumero + 1
            NumeroAnteprimaContorno = NumeroAnteprimaContorno + 1
            If AnteprimaContorno(NumeroAnteprimaContorno - 1) = AnteprimaContorno(0) And NumeroAnteprimaContorno > 1 Then
                Form3.ShowDialog()
            End If

        End If
    End Sub
    ''' <summary>
    ''' Adds a single point, with the behaviour chosen by Comando_Disegno: Disegna_Punto_Estratto
    ''' works on the extract points and saves at once, and Disegno_Punto_Top adds to Punto through
    ''' Form1.AggiungiPunto. Any other command does nothing. A point within Intorno / 2 of an
    ''' existing one is refused with a message naming that point, and a zero or negative Intorno
    ''' refuses every point.
    ''' </summary>
    Public Sub NuovoPunto()
        Dim Conta As Integer
        Dim DistanzaMinima As Double
        Dim Distanza As Double
        Dim IndiceVicino As Integer
        IndiceVicino = 0
        Conta = 0

        ' Only the extract branch uses this seed; the other branch restarts from 50000000.
        DistanzaMinima = Math.Sqrt(Math.Pow((PuntoX(Conta) - IncrocioXX), 2) + Math.Pow((PuntoY(Conta) - IncrocioYY), 2))

        Select Case Comando_Disegno
            Case Disegna_Punto_Estratto
                For Conta = 0 To PuntoNumero - 1
                    Distanza = Math.Sqrt(Math.Pow((PuntoX(Conta) - IncrocioXX), 2) + Math.Pow((PuntoY(Conta) - IncrocioYY), 2))
                    If Distanza < DistanzaMinima Then
                        DistanzaMinima = Distanza
                        IndiceVicino = Conta
                    End If
                Next
                If DistanzaMinima < Intorno / 2 Or Intorno <= 0 Then
                    MsgBox("Punto ESistente" & vbCrLf & PuntoNome(IndiceVicino), MsgBoxStyle.OkOnly)
                Else
                    PuntoX(PuntoNumero) = IncrocioXX
                    PuntoY(PuntoNumero) = IncrocioYY
                    PuntoNome(PuntoNumero) = Trim(Str(PuntoNumero + 1)) & "%"
                    TempNuoviPunti &= "8|" & PuntoNome(PuntoNumero) & "|" & Replace(Trim(Format(IncrocioYY, "##########0.000")) & "|" & Trim(Format(IncrocioXX, "##########0.000")), ",", ".") & "|" & vbCrLf
                    PuntoNumero = PuntoNumero + 1
                    ' The save runs on every accepted point, so each new point reaches the EMP at
                    ' once, with a save dialog each time when the title holds EX_JPG or EX_TIF.
                    SalvaModifiche()
                End If
            Case Disegno_Punto_Top
                ' A sentinel distance: with no Punto entries it stays at 50000000, which lies
                ' beyond Intorno / 2 for ordinary values, so the point is added.
                DistanzaMinima = 50000000
                For Conta = 0 To PuntoTot - 1
                    Distanza = Math.Sqrt(Math.Pow((Punto(Conta).X1 - IncrocioXX), 2) + Math.Pow((Punto(Conta).Y1 - IncrocioYY), 2))
                    If Distanza < DistanzaMinima Then
                        DistanzaMinima = Distanza
                        IndiceVicino = Conta
                    End If
                Next
                If DistanzaMinima < Intorno / 2 Or Intorno <= 0 Then
                    MsgBox("Punto ESistente" & vbCrLf & Punto(IndiceVicino).Nome, MsgBoxStyle.OkOnly)
                Else
                    Form1.AggiungiPunto(Configura.NuovoNomePunto, IncrocioXX, IncrocioYY, 0, Configura.NuovaDescrizione)
                    ' The next name is prepared only after a point is actually added, so a refused
                    ' click does not use up a name.
                    IncrementaNuovoNome()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Fits the whole drawing. The smaller of the two pixel-per-unit ratios is taken so that both
    ''' sides fit, and the spare space on the other axis is split evenly. For example, an 800x600
    ''' picture and a 400x100 box give FX = 2 and FY = 6, so Scala = 2; the view is then 300 units
    ''' tall and CentroY = LimiteY2 + 100.
    ''' </summary>
    Public Sub Zoom_Tutto()
        CalcolaLimitiDisegno()
        Dim FX As Double = Form1.PictureBox1.Width / Math.Abs(Limitex2 - Limitex1)
        Dim FY As Double = Form1.PictureBox1.Height / Math.Abs(LimiteY2 - LimiteY1)
        If FX < FY Then
            Scala = FX
        Else
            Scala = FY
        End If
        ' CentroX/CentroY are the world coordinates of the top-left corner of the picture, hence
        ' Limitex1 minus half the slack and LimiteY2 plus half the slack.
        CentroX = Limitex1 - (Form1.PictureBox1.Width / Scala - Math.Abs(Limitex1 - Limitex2)) / 2
        CentroY = LimiteY2 + (Form1.PictureBox1.Height / Scala - Math.Abs(LimiteY1 - LimiteY2)) / 2
        Ridisegna2()
    End Sub
    ''' <summary>
    ''' Bounding box of everything on show: it is seeded as a 1 x 1 square at one point and then
    ''' widened by each visible layer. Later seed blocks override earlier ones, so the seed is the
    ''' first extract point when those points are shown, else the bitmap, else the first raster,
    ''' else the first stored point. The one-unit size keeps a single point from giving Zoom_Tutto a
    ''' zero width to divide by.
    ''' </summary>
    Public Sub CalcolaLimitiDisegno()
        Dim pc As Long
        If PuntoTot > 2 Then
            Limitex1 = Punto(0).X1
            LimiteY1 = Punto(0).Y1
            Limitex2 = Punto(0).X1 + 1
            LimiteY2 = Punto(0).Y1 + 1
        End If

        If ArchivioEntita.PuntoTot > 0 Then
            Limitex1 = Punto(0).X1
            LimiteY1 = Punto(0).Y1
            Limitex2 = Punto(0).X1 + 1
            LimiteY2 = Punto(0).Y1 + 1
        End If
        If ArchivioEntita.RasterTot > 0 Then

            Limitex1 = PNG(0).XPNG
            LimiteY1 = PNG(0).YPNG
            Limitex2 = PNG(0).XPNG + 1
            LimiteY2 = PNG(0).YPNG + 1
        End If

        If MancaImmagine = 1 Then
            Limitex1 = PosBitmapX
            LimiteY1 = PosBitmapY
            Limitex2 = PosBitmapX + 1
            LimiteY2 = PosBitmapY + 1
        End If
        If Configura.PuntiSiNo > 0 Then
            If PuntoNumero > 0 Then
                Limitex1 = PuntoX(0)
                LimiteY1 = PuntoY(0)
                Limitex2 = PuntoX(0) + 1
                LimiteY2 = PuntoY(0) + 1
            End If
        End If

        ' Whenever MancaImmagine = 1, the minimum corner is reset to the top-left of the bitmap
        ' and the box is stretched over the bitmap, which runs right by Width * ScalaImmagine and
        ' down by Height * ScalaImmagine. A point seed then survives only in Limitex2/LimiteY2,
        ' and the point loop below adds the points back when they are shown.
        If MancaImmagine = 1 Then
            Limitex1 = PosBitmapX
            LimiteY1 = PosBitmapY
            If Limitex1 > PosBitmapX Then
                Limitex1 = PosBitmapX
            End If
            If LimiteY1 > PosBitmapY - BitMap.Height * ScalaImmagine Then
                LimiteY1 = PosBitmapY - BitMap.Height * ScalaImmagine
            End If

            If Limitex2 < Limitex1 + BitMap.Width * ScalaImmagine Then
                Limitex2 = BitMap.Width * ScalaImmagine + Limitex1
            End If
            If LimiteY2 < PosBitmapY Then
                LimiteY2 = PosBitmapY
            End If
        End If

        ' Measured lines are always included, whatever the layer switches say, using both endpoint
        ' indices from Misurate1 and Misurate2.
        For pc = 0 To NumeroMisurate - 1
            If Limitex1 > PuntoX(Misurate1(pc)) Then
                Limitex1 = PuntoX(Misurate1(pc))
            End If
            If LimiteY1 > PuntoY(Misurate1(pc)) Then
                LimiteY1 = PuntoY(Misurate1(pc))
            End If

            If Limitex2 < PuntoX(Misurate1(pc)) Then
                Limitex2 = PuntoX(Misurate1(pc))
            End If
            If LimiteY2 < PuntoY(Misurate1(pc)) Then
                LimiteY2 = PuntoY(Misurate1(pc))
            End If

            If Limitex1 > PuntoX(Misurate2(pc)) Then
                Limitex1 = PuntoX(Misurate2(pc))
            End If
            If LimiteY1 > PuntoY(Misurate2(pc)) Then
                LimiteY1 = PuntoY(Misurate2(pc))
            End If

            If Limitex2 < PuntoX(Misurate2(pc)) Then
                Limitex2 = PuntoX(Misurate2(pc))
            End If
            If LimiteY2 < PuntoY(Misurate2(pc)) Then
                LimiteY2 = PuntoY(Misurate2(pc))
            End If
        Next
        Dim dX1 As Double
        Dim dY1 As Double
        Dim dX2 As Double
        Dim dY2 As Double
        ' Extract lines count only when EstrattoSiNo = 1, and proposal lines only when
        ' PropostaSiNo = 1, so hidden layers do not widen the box.
        If EstrattoSiNo = 1 Then
            For pc = 0 To NumeroLineeTrat - 1
                If Limitex1 > PuntoX(LineaTrat1(pc)) Then
                    Limitex1 = PuntoX(LineaTrat1(pc))
                End If
                If LimiteY1 > PuntoY(LineaTrat1(pc)) Then
                    LimiteY1 = PuntoY(LineaTrat1(pc))
                End If

                If Limitex2 < PuntoX(LineaTrat1(pc)) Then
                    Limitex2 = PuntoX(LineaTrat1(pc))
                End If
                If LimiteY2 < PuntoY(LineaTrat1(pc)) Then
                    LimiteY2 = PuntoY(LineaTrat1(pc))
                End If

                If Limitex1 > PuntoX(LineaTrat2(pc)) Then
                    Limitex1 = PuntoX(LineaTrat2(pc))
                End If
                If LimiteY1 > PuntoY(LineaTrat2(pc)) Then
                    LimiteY1 = PuntoY(LineaTrat2(pc))
                End If

                If Limitex2 < PuntoX(LineaTrat2(pc)) Then
                    Limitex2 = PuntoX(LineaTrat2(pc))
                End If
                If LimiteY2 < PuntoY(LineaTrat2(pc)) Then
                    LimiteY2 = PuntoY(LineaTrat2(pc))
                End If
            Next
            For pc = 0 To NumeroFabb - 1
                If Limitex1 > PuntoX(LineaFabb1(pc)) Then
                    Limitex1 = PuntoX(LineaFabb1(pc))
                End If
                If LimiteY1 > PuntoY(LineaFabb1(pc)) Then
                    LimiteY1 = PuntoY(LineaFabb1(pc))
                End If

                If Limitex2 < PuntoX(LineaFabb1(pc)) Then
                    Limitex2 = PuntoX(LineaFabb1(pc))
                End If
                If LimiteY2 < PuntoY(LineaFabb1(pc)) Then
                    LimiteY2 = PuntoY(LineaFabb1(pc))
                End If

                If Limitex1 > PuntoX(LineaFabb2(pc)) Then
                    Limitex1 = PuntoX(LineaFabb2(pc))
                End If
                If LimiteY1 > PuntoY(LineaFabb2(pc)) Then
                    LimiteY1 = PuntoY(LineaFabb2(pc))
                End If


                If Limitex2 < PuntoX(LineaFabb2(pc)) Then
                    Limitex2 = PuntoX(LineaFabb2(pc))
                End If
                If LimiteY2 < PuntoY(LineaFabb2(pc)) Then
                    LimiteY2 = PuntoY(LineaFabb2(pc))
                End If
            Next

            For pc = 0 To NumeroLinee - 1
                If Limitex1 > PuntoX(Linea1(pc)) Then
                    Limitex1 = PuntoX(Linea1(pc))
                End If
                If LimiteY1 > PuntoY(Linea1(pc)) Then
                    LimiteY1 = PuntoY(Linea1(pc))
                End If

                If Limitex2 < PuntoX(Linea1(pc)) Then
                    Limitex2 = PuntoX(Linea1(pc))
                End If
                If LimiteY2 < PuntoY(Linea1(pc)) Then
                    LimiteY2 = PuntoY(Linea1(pc))
                End If

                If Limitex1 > PuntoX(Linea2(pc)) Then
                    Limitex1 = PuntoX(Linea2(pc))
                End If
                If LimiteY1 > PuntoY(Linea2(pc)) Then
                    LimiteY1 = PuntoY(Linea2(pc))
                End If


                If Limitex2 < PuntoX(Linea2(pc)) Then
                    Limitex2 = PuntoX(Linea2(pc))
                End If
                If LimiteY2 < PuntoY(Linea2(pc)) Then
                    LimiteY2 = PuntoY(Linea2(pc))
                End If
            Next


        End If
        If PropostaSiNo = 1 Then
            For pc = 0 To NumeroLineeP - 1
                If Limitex1 > PuntoX(LineaP1(pc)) Then
                    Limitex1 = PuntoX(LineaP1(pc))
                End If
                If LimiteY1 > PuntoY(LineaP1(pc)) Then
                    LimiteY1 = PuntoY(LineaP1(pc))
                End If

                If Limitex2 < PuntoX(LineaP1(pc)) Then
                    Limitex2 = PuntoX(LineaP1(pc))
                End If
                If LimiteY2 < PuntoY(LineaP1(pc)) Then
                    LimiteY2 = PuntoY(LineaP1(pc))
                End If

                If Limitex1 > PuntoX(LineaP2(pc)) Then
                    Limitex1 = PuntoX(LineaP2(pc))
                End If
                If LimiteY1 > PuntoY(LineaP2(pc)) Then
                    LimiteY1 = PuntoY(LineaP2(pc))
                End If

                If Limitex2 < PuntoX(LineaP2(pc)) Then
                    Limitex2 = PuntoX(LineaP2(pc))
                End If
                If LimiteY2 < PuntoY(LineaP2(pc)) Then
                    LimiteY2 = PuntoY(LineaP2(pc))
                End If
            Next
        End If
        If Configura.PuntiSiNo > 0 Then
            For pc = 0 To PuntoNumero - 1
                If Limitex1 > PuntoX(pc) Then
                    Limitex1 = PuntoX(pc)
                End If
                If LimiteY1 > PuntoY(pc) Then
                    LimiteY1 = PuntoY(pc)
                End If

                If Limitex2 < PuntoX(pc) Then
                    Limitex2 = PuntoX(pc)
                End If
                If LimiteY2 < PuntoY(pc) Then
                    LimiteY2 = PuntoY(pc)
                End If
            Next
        End If
        If ArchivioEntita.PuntoTot > 0 Then

            For pc = 0 To ArchivioEntita.PuntoTot - 1
                If Limitex1 > ArchivioEntita.Punto(pc).X1 Then
                    Limitex1 = ArchivioEntita.Punto(pc).X1
                End If
                If LimiteY1 > ArchivioEntita.Punto(pc).Y1 Then
                    LimiteY1 = ArchivioEntita.Punto(pc).Y1
                End If

                If Limitex2 < ArchivioEntita.Punto(pc).X1 Then
                    Limitex2 = ArchivioEntita.Punto(pc).X1
                End If
                If LimiteY2 < ArchivioEntita.Punto(pc).Y1 Then
                    LimiteY2 = ArchivioEntita.Punto(pc).Y1
                End If
            Next

        End If
        ' Each raster is anchored at its top-left corner and extends right and down: XPNG = 1000
        ' and YPNG = 5000 with a 2000 x 1000 image at ScalaPNG = 0.5 cover X 1000..2000 and Y
        ' 4500..5000.
        For pc = 0 To ArchivioEntita.RasterTot - 1
            dX1 = PNG(pc).XPNG
            dY1 = PNG(pc).YPNG
            dX2 = PNG(pc).XPNG + PNG(pc).PNGImmagine.Width * PNG(pc).ScalaPNG
            dY2 = PNG(pc).YPNG - PNG(pc).PNGImmagine.Height * PNG(pc).ScalaPNG
            If Limitex1 > dX1 Then
                Limitex1 = dX1
            End If
            If LimiteY1 > dY2 Then
                LimiteY1 = dY2
            End If

            If Limitex2 < dX2 Then
                Limitex2 = dX2
            End If
            If LimiteY2 < dY1 Then
                LimiteY2 = dY1
            End If
        Next
    End Sub
    ''' <summary>
    ''' When MancaImmagine = 1 this fits the view to the bitmap alone, ignoring points and rasters,
    ''' starting from a zero-size box at the top-left of the bitmap and stretching it to the full
    ''' image. Otherwise it falls back to Zoom_Tutto.
    ''' </summary>
    Public Sub LimitiImmagine()
        If MancaImmagine = 1 Then
            Limitex1 = PosBitmapX
            LimiteY1 = PosBitmapY
            Limitex2 = PosBitmapX
            LimiteY2 = PosBitmapY
            If Limitex1 > PosBitmapX Then
                Limitex1 = PosBitmapX
            End If
            If LimiteY1 > PosBitmapY - BitMap.Height * ScalaImmagine Then
                LimiteY1 = PosBitmapY - BitMap.Height * ScalaImmagine
            End If

            If LimiteY2 < PosBitmapY Then
                LimiteY2 = PosBitmapY
            End If
            If Limitex2 < Limitex1 + BitMap.Width * ScalaImmagine Then
                Limitex2 = BitMap.Width * ScalaImmagine + Limitex1
            End If
            Dim FX As Double = Form1.PictureBox1.Width / Math.Abs(Limitex2 - Limitex1)
            Dim FY As Double = Form1.PictureBox1.Height / Math.Abs(LimiteY2 - LimiteY1)
            If FX < FY Then
                Scala = FX
            Else
                Scala = FY
            End If
            CentroX = Limitex1 - (Form1.PictureBox1.Width / Scala - Math.Abs(Limitex1 - Limitex2)) / 2
            CentroY = LimiteY2 + (Form1.PictureBox1.Height / Scala - Math.Abs(LimiteY1 - LimiteY2)) / 2
        Else
            Zoom_Tutto()
        End If
        Ridisegna2()

    End Sub

    ''' <summary>
    ''' Turns CentroX/CentroY and Scala into the visible world rectangle: with CentroX = 1000,
    ''' CentroY = 5000, an 800 x 600 picture and Scala = 2, the view covers X 1000..1400 and Y
    ''' 4700..5000.
    ''' </summary>
    Public Sub DimensioneSchermo()
        SchermoX1 = CentroX
        SchermoY1 = CentroY - Form1.PictureBox1.Height / Scala
        SchermoX2 = CentroX + Form1.PictureBox1.Width / Scala
        SchermoY2 = CentroY
    End Sub
    ''' <summary>
    ''' Finishes an outline as a parcel named NomeNuovaParticella. Its label goes at the mean of the
    ''' entries, its sides become lines, and a 7| row carrying the area is appended to
    ''' TempNuoviContorni. It reads NumeroAnteprimaContorno and then resets it to 0, so it must run
    ''' once per outline, after the outline is complete.
    ''' </summary>
    Public Sub CalcolaPosizioneNomeParticella()
        Dim Conta As Long
        Dim BaryX As Double
        Dim BaryY As Double
        Dim x1, x2, y1, y2, ax As Double
        Dim AreaConSegno As Double
        Dim TestoContorno As String
        Dim AreaS As String
        Dim conta1 As Long
        Dim PiuTesto As Object
        ' Conta is still 0 here, so the sum starts from entry 0. The label point is the plain mean
        ' of the entries: (0,0), (6,0) and (0,6) give (2,2). With no entries, the division yields
        ' NaN or an infinite value instead of raising an error.
        BaryX = PuntoX(AnteprimaContorno(Conta))
        BaryY = PuntoY(AnteprimaContorno(Conta))
        For Conta = 1 To NumeroAnteprimaContorno - 1
            BaryX = BaryX + PuntoX(AnteprimaContorno(Conta))
            BaryY = BaryY + PuntoY(AnteprimaContorno(Conta))
        Next Conta
        BaryX = BaryX / NumeroAnteprimaContorno
        BaryY = BaryY / NumeroAnteprimaContorno
        XParticella(NumeroParticelle) = BaryX
        YParticella(NumeroParticelle) = BaryY
        NParticella(NumeroParticelle) = NomeNuovaParticella

        NumeroParticelle = NumeroParticelle + 1
        'Se contiene un'area di demolizione allora mettiti le linee sul layer Demolizioni
        If InStr(NomeNuovaParticella, "+") > 0 Then
            ' Consecutive entries make the sides, so N entries give N - 1 lines, and the closing
            ' side exists only when the last entry repeats the first, as IlPiuVicinoPunto leaves
            ' it.
            For Conta = 0 To NumeroAnteprimaContorno - 2
                LineaFabb1(NumeroFabb) = AnteprimaContorno(Conta)
                LineaFabb2(NumeroFabb) = AnteprimaContorno(Conta + 1)
                NumeroFabb = NumeroFabb + 1
            Next Conta
        Else
            For Conta = 0 To NumeroAnteprimaContorno - 2
                Linea1(NumeroLinee) = AnteprimaContorno(Conta)
                Linea2(NumeroLinee) = AnteprimaContorno(Conta + 1)
                NumeroLinee = NumeroLinee + 1
            Next Conta
        End If


        Dim DX, DY As Double

        ' Slot AnteprimaContorno(NumeroAnteprimaContorno), one past the last vertex, is set to the
        ' first vertex, so the loop below closes on it. An index left there by an earlier outline
        ' could name one of these vertices and move it while the sum reads it.
        AnteprimaContorno(NumeroAnteprimaContorno) = AnteprimaContorno(0)
        DX = PuntoX(AnteprimaContorno(NumeroAnteprimaContorno))
        DY = PuntoY(AnteprimaContorno(NumeroAnteprimaContorno))
        PuntoX(AnteprimaContorno(NumeroAnteprimaContorno)) = PuntoX(AnteprimaContorno(0))
        PuntoY(AnteprimaContorno(NumeroAnteprimaContorno)) = PuntoY(AnteprimaContorno(0))
        ' Trapezoid sum over the sides, each adding its mean height times its x step. Going
        ' counter-clockwise round the square (0,0), (10,0), (10,10), (0,10) adds 0, 0, -100 and 0,
        ' giving -100; the sign only shows the direction of travel.
        For Conta = 0 To NumeroAnteprimaContorno - 1
            x1 = PuntoX(AnteprimaContorno(Conta))
            y1 = PuntoY(AnteprimaContorno(Conta))
            x2 = PuntoX(AnteprimaContorno(Conta + 1))
            y2 = PuntoY(AnteprimaContorno(Conta + 1))

            ax = x2 - x1
            AreaConSegno = AreaConSegno + (y2 + y1) / 2 * ax
        Next Conta
        PuntoX(AnteprimaContorno(NumeroAnteprimaContorno)) = DX
        PuntoY(AnteprimaContorno(NumeroAnteprimaContorno)) = DY
        ' Rounds to whole units and strips the minus sign, so -100.4 is written as 100.
        AreaS = Trim(Replace(Format(AreaConSegno, "#########0"), "-", " "))

        ' The row starts with the entry count and then lists every point name, ten names to a
        ' physical line. The first line gets the NC| tail with the parcel name twice and the area,
        ' and each continuation line is prefixed with 7|0| and ends in NC|. For example, 12
        ' entries give 7|12|n1|..|n10|NC|P|P|A| followed by 7|0|n11|n12|NC|.
        TestoContorno = "7|" & NumeroAnteprimaContorno.ToString & "|"
        conta1 = 1
        For Conta = 0 To NumeroAnteprimaContorno - 1
            TestoContorno &= PuntoNome(AnteprimaContorno(Conta)) & "|"
            conta1 = conta1 + 1
            If conta1 > 10 Then
                TestoContorno &= vbCrLf
                conta1 = 1
            End If
        Next Conta
        TestoContorno &= vbCrLf
        ' When the count is a multiple of ten, the last name line already ends in a break, so the
        ' doubled break is collapsed. The split then leaves an empty last element, which the loop
        ' skips, keeping the trailing break.
        TestoContorno = Replace(TestoContorno, vbCrLf & vbCrLf, vbCrLf)
        PiuTesto = Split(TestoContorno, vbCrLf)
        PiuTesto(0) = PiuTesto(0) & "NC|" & NomeNuovaParticella & "|" & NomeNuovaParticella & "|" & AreaS & "|"
        For Conta = 1 To UBound(PiuTesto) - 1
            PiuTesto(Conta) = "7|0|" & PiuTesto(Conta) & "NC|"
        Next
        TestoContorno = Join(PiuTesto, vbCrLf)

        ' Every comma in the record becomes a dot, including any comma in a point name or in
        ' NomeNuovaParticella.
        TempNuoviContorni &= Replace(TestoContorno, ",", ".")
        NumeroAnteprimaContorno = 0
    End Sub
    ''' <summary>
    ''' Zooms in about the centre of the view: the centre is taken in world units, Scala grows by 1
    ''' / FattoreDiZoom of itself, and the corner is moved so the centre stays put. With an
    ''' 800-pixel width, Scala = 2 and FattoreDiZoom = 4, Scala becomes 2.5, the view narrows from
    ''' 400 to 320 units and CentroX moves 40 units right.
    ''' </summary>
    Public Sub ZoomPiu()
        Dim x, y As Double
        x = CentroX + Form1.PictureBox1.Width / Scala / 2
        y = CentroY - Form1.PictureBox1.Height / Scala / 2
        Scala = Scala + Scala / FattoreDiZoom
        CentroX = x - Form1.PictureBox1.Width / Scala / 2
        CentroY = y + Form1.PictureBox1.Height / Scala / 2
        Ridisegna2()
    End Sub
    ''' <summary>
    ''' Uses the same computation as ZoomPiu, zooming about the view centre without reading the
    ''' cursor position.
    ''' </summary>
    Public Sub ZoomPiuMouse()
        Dim x, y As Double
        x = CentroX + Form1.PictureBox1.Width / Scala / 2
        y = CentroY - Form1.PictureBox1.Height / Scala / 2
        Scala = Scala + Scala / FattoreDiZoom
        CentroX = x - Form1.PictureBox1.Width / Scala / 2
        CentroY = y + Form1.PictureBox1.Height / Scala / 2
        Ridisegna2()
    End Sub
    ''' <summary>
    ''' Zooms out about the view centre by taking 1 / FattoreDiZoom of Scala away. A FattoreDiZoom
    ''' of 1 would set Scala to 0, and a value below 1 would make Scala negative.
    ''' </summary>
    Public Sub ZoomMenoMouse()
        Dim x, y As Double
        x = CentroX + Form1.PictureBox1.Width / Scala / 2
        y = CentroY - Form1.PictureBox1.Height / Scala / 2
        Scala = Scala - Scala / FattoreDiZoom
        CentroX = x - Form1.PictureBox1.Width / Scala / 2
        CentroY = y + Form1.PictureBox1.Height / Scala / 2
        Ridisegna2()
    End Sub
    ''' <summary>
    ''' Uses the same computation as ZoomMenoMouse.
    ''' </summary>
    Public Sub ZoomMeno()
        Dim x, y As Double
        x = CentroX + Form1.PictureBox1.Width / Scala / 2
        y = CentroY - Form1.PictureBox1.Height / Scala / 2
        Scala = Scala - Scala / FattoreDiZoom
        CentroX = x - Form1.PictureBox1.Width / Scala / 2
        CentroY = y + Form1.PictureBox1.Height / Scala / 2
        Ridisegna2()
    End Sub
    ''' <summary>
    ''' Pans by 1 / FattoreDiZoom of the view height. Raising CentroY, the top edge, brings higher Y
    ''' values into view, so the drawing moves down on screen; 600 pixels at Scala = 2 and
    ''' FattoreDiZoom = 4 shift the view by 75 units.
    ''' </summary>
    Public Sub Sposta_Basso()
        CentroY = CentroY + Form1.PictureBox1.Height / Scala / FattoreDiZoom
        Ridisegna2()
    End Sub
    ''' <summary>
    ''' Lowering the top edge moves the drawing up on screen by the same step.
    ''' </summary>
    Public Sub Sposta_Alto()
        CentroY = CentroY - Form1.PictureBox1.Height / Scala / FattoreDiZoom
        Ridisegna2()
    End Sub
    ''' <summary>
    ''' Raising CentroX, the left edge, moves the drawing left on screen by 1 / FattoreDiZoom of the
    ''' view width.
    ''' </summary>
    Public Sub Sposta_Sinistra()
        CentroX = CentroX + Form1.PictureBox1.Width / Scala / FattoreDiZoom
        Ridisegna2()
    End Sub
    ''' <summary>
    ''' Lowering the left edge moves the drawing right on screen by the same step.
    ''' </summary>
    Public Sub Sposta_Destra()
        CentroX = CentroX - Form1.PictureBox1.Width / Scala / FattoreDiZoom
        Ridisegna2()
    End Sub
    ''' <summary>
    ''' Finds what the cursor points at, searching both the extract points and the stored points.
    ''' Extract points win ties, since only a strictly smaller distance replaces the best. Extract
    ''' points carry no height or description, so a hit on one reports Z = 0 and an empty
    ''' description.
    ''' </summary>
    Public Sub TrovaPunto()
        Dim Conta As Integer
        Dim DistanzaMinima As Double
        Dim Distanza As Double
        Conta = 0
        PuntoMouseX = IncrocioXX
        PuntoMouseY = IncrocioYY
        PuntoMouseZ = IncrocioZZ
        DistanzaMinima = 50000000
        For Conta = 0 To PuntoNumero - 1
            Distanza = Math.Sqrt(Math.Pow((PuntoX(Conta) - IncrocioXX), 2) + Math.Pow((PuntoY(Conta) - IncrocioYY), 2))
            If Distanza < DistanzaMinima Then
                DistanzaMinima = Distanza
                PuntoMouseX = PuntoX(Conta)
                PuntoMouseY = PuntoY(Conta)
                PuntoMouseZ = 0
                PuntoMouseNome = PuntoNome(Conta)
                PuntoMouseD = ""
            End If
        Next
        For Conta = 0 To ArchivioEntita.PuntoTot - 1
            Distanza = Math.Sqrt(Math.Pow((Punto(Conta).X1 - IncrocioXX), 2) + Math.Pow((Punto(Conta).Y1 - IncrocioYY), 2))
            If Distanza < DistanzaMinima Then
                DistanzaMinima = Distanza
                PuntoMouseNome = Punto(Conta).Nome
                PuntoMouseX = Punto(Conta).X1
                PuntoMouseY = Punto(Conta).Y1
                PuntoMouseZ = Punto(Conta).Z1
                PuntoMouseD = Punto(Conta).Descrizione
            End If
        Next
        ' A distance of exactly Intorno / 2 still counts as a hit here, whereas IlPiuVicinoPunto
        ' and NuovoPunto need it to be strictly below. With Intorno at or below zero, any distance
        ' above zero falls back to the cursor.
        If DistanzaMinima > Intorno / 2 Then
            PuntoMouseNome = "*"
            PuntoMouseX = IncrocioXX
            PuntoMouseY = IncrocioYY
            PuntoMouseZ = 0
            PuntoMouseD = "Punto Mappa"
        End If

    End Sub

End Module
