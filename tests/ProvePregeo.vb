
''' <summary>
''' Pregeo's files opened from their menus, and the rules beneath: extract split and
''' rejoined, CSV columns and separators, the INQUADRAMENTO row.
''' </summary>
Public Class ProvePregeo

    ' The extract's section as it stands in the libretto: the EMP's 0| row, points, outline,
    ' framing, then the proposal that splits parcel 125 with N1-N2.
    Private Const SEZIONE As String =
        "6|ESTRATTO DI MAPPA|" & vbCrLf &
        "0|{0}|PROVA|" & vbCrLf &
        "8|PF01|1000.000|2000.000|101|" & vbCrLf &
        "8|P2|1000.000|2040.000|1|" & vbCrLf &
        "8|P3|1030.000|2040.000|1|" & vbCrLf &
        "8|P4|1030.000|2000.000|1|" & vbCrLf &
        "7|5|PF01|P2|P3|P4|PF01|NC|125|125|1200|" & vbCrLf &
        "6|INQUADRAMENTO|1040.000|1990.000|0.5|0|0|0|" & vbCrLf &
        "6|ESTRATTO DI MAPPA AGGIORNATO|" & vbCrLf &
        "8|N1|1000.000|2020.000|1|" & vbCrLf &
        "8|N2|1030.000|2020.000|1|" & vbCrLf &
        "7|5|N1|P2|P3|N2|N1|NC|126|126|600|" & vbCrLf

    Private Const LIBRETTO As String =
        "0|07/05/2024|TECNICO|" & vbCrLf &
        "1|100|1.500|" & vbCrLf &
        "2|PF01|1.600|100.000|50.000|" & vbCrLf

    ''' <summary>
    ''' Each call makes its own folder under the temp path, named with a GUID in "N" format (32 hex
    ''' digits, no hyphens). Tests can then reuse fixed names such as MAPPA.PNG or LIBRETTO.DAT
    ''' without colliding.
    ''' </summary>
    Private Function NuovaCartella() As String
        Dim C = Path.Combine(Path.GetTempPath(), "okgeo" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(C)
        Return C
    End Function

    ''' <summary>
    ''' The height is always 100 and only the width varies. Tests use the width as a marker:
    ''' checking BitMap.Width for 120 or 160 tells which of the written images was loaded.
    ''' </summary>
    Private Sub ScriviPNG(Nome As String, Larghezza As Integer)
        Using B As New Bitmap(Larghezza, 100)
            B.Save(Nome, Imaging.ImageFormat.Png)
        End Using
    End Sub

    ''' <summary>The file as it really is on disk, in the working folder $HOME/OK_Geo.</summary>
    Private Function Lavoro(Nome As String) As String
        ' The path is built from the HOME variable, so every check on the working folder reads
        ' wherever HOME points at run time.
        Return Path.Combine(Environment.GetEnvironmentVariable("HOME"), "OK_Geo", Nome)
    End Function

    ''' <summary>A georeferenced PNG map (160 px) with its EMP, which ends with the framing.</summary>
    Private Function MappaGeoreferenziata() As String
        ' The EMP gets the PNG's name through ChangeExtension, so MAPPA.PNG is paired with
        ' MAPPA.EMP in the same fresh folder.
        Dim Nome = Path.Combine(NuovaCartella(), "MAPPA.PNG")
        ScriviPNG(Nome, 160)
        ' In the framing row the first value goes to North and the second to East.
        ' VerificaMappaPosata expects 1100.000 in PosBitmapY, 1900.000 in PosBitmapX and 0.25 in
        ' ScalaImmagine.
        File.WriteAllText(Path.ChangeExtension(Nome, "EMP"), "0|AUTOALLESTITO|0|0|0|0|0|0|0|0|" & vbCrLf & "6|INQUADRAMENTO|1100.000|1900.000|0.25|0|0|0|" & vbCrLf)
        Return Nome
    End Function

    ''' <summary>
    ''' These checks are shared by the XYZ and CSV tests. The map from MappaGeoreferenziata must be
    ''' loaded (width 160), placed by its own framing row, and copied into the working folder.
    ''' </summary>
    Private Sub VerificaMappaPosata()
        Assert.Equal(1, Module1.MancaImmagine)
        Assert.Equal(160, Module1.BitMap.Width)
        Assert.Equal(1900.0, Module1.PosBitmapX)
        Assert.Equal(1100.0, Module1.PosBitmapY)
        Assert.Equal(0.25, Module1.ScalaImmagine)
        ' The map's framing row must reach the working Estratto.EMP verbatim, as its last row.
        Assert.EndsWith("6|INQUADRAMENTO|1100.000|1900.000|0.25|0|0|0|" & vbCrLf, File.ReadAllText(Lavoro("Estratto.EMP")))
        Assert.True(File.Exists(Lavoro("Estratto.PNG")))
    End Sub

    <Fact>
    Sub ModulisticaScriveIlLibrettoETrovaLEstrattoPerCodice()
        ' The code is made unique because the EMP goes into Pregeo's shared extracts folder, so it
        ' can never match a file already there. The Finally block removes it again.
        Dim Codice = "T" & Guid.NewGuid.ToString("N")
        ' The menu finds the extract by code in pregeo\estratti under DrivePregeoProg, so that
        ' folder is created if absent.
        Dim Estratti = Path.Combine(Pregeo.DrivePregeoProg, "pregeo", "estratti")
        Directory.CreateDirectory(Estratti)
        Dim Emp = Path.Combine(Estratti, Codice & ".EMP")
        ' Substring(22) drops "6|ESTRATTO DI MAPPA|" plus its CRLF (20 + 2 characters). The EMP
        ' therefore starts at the 0| row that carries the code.
        File.WriteAllText(Emp, String.Format(SEZIONE, Codice).Substring(22))
        ' The 120-pixel-wide PNG beside the EMP is what the later width check of 120 expects to
        ' find.
        ScriviPNG(Path.ChangeExtension(Emp, "PNG"), 120)
        ' The PDF's text: page headers around the libretto's rows.
        Dim Pdf = Path.Combine(NuovaCartella(), "MODULISTICA.PDF")
        ' The "PDF" is plain text. Its page headers surround the libretto and the section, and the
        ' DAT must equal LIBRETTO followed by the section, so every header line has to be dropped.
        File.WriteAllText(Pdf, "MODULISTICA PREGEO" & vbCrLf & "Libretto delle misure" & vbCrLf & LIBRETTO &
                          "Proposta di aggiornamento" & vbCrLf & String.Format(SEZIONE, Codice) & "Pagina 1 di 1" & vbCrLf)
        ' Cleanup runs even when an assertion fails, so no test extract is left in Pregeo's
        ' folder.
        Try
            Esegui(Sub()
                       ' The file to open is handed to the menu command through Module1.Commando,
                       ' set before each click.
                       Module1.Commando = Pdf
                       ' Ok is supplied ahead of the click as the reply to the message box the
                       ' command shows.
                       Rispondi(MsgBoxResult.Ok)
                       Principale.ToolStripMenuItem4.PerformClick()
                       Dim Dat = Path.ChangeExtension(Pdf, "DAT")
                       ' The DAT is written beside the PDF under the same name, here
                       ' MODULISTICA.DAT.
                       Assert.Equal(LIBRETTO & String.Format(SEZIONE, Codice), File.ReadAllText(Dat))
                       Assert.Equal(Dat, Principale.Text)
                       Assert.Equal(Codice, Pregeo.PDF_CodiceEstratto)
                       Assert.Equal(Emp, Module1.NomeEstratto)
                       Assert.Equal(1, Module1.MancaImmagine)
                       Assert.Equal(120, Module1.BitMap.Width)
                       ' 1990 is the East value of the section's framing row
                       ' (6|INQUADRAMENTO|1040.000|1990.000).
                       Assert.Equal(1990.0, Module1.PosBitmapX)
                       ' The outline 7|5|PF01|P2|P3|P4|PF01 has 5 vertices, which gives 4 lines.
                       ' The proposal's N1|P2|P3|N2|N1 likewise gives 4 lines, checked in
                       ' NumeroLineeP. The points are the four of the extract plus N1 and N2, six
                       ' in all.
                       Assert.Equal(4, Module1.NumeroLinee)
                       Assert.Equal(6, Module1.PuntoNumero)
                       Assert.Equal(4, Module1.NumeroLineeP)
                       ' The same PDF opened by Apri Estratto, as when it is dragged onto the window.
                       Dim Trascinato = Path.ChangeExtension(Pdf, "2.PDF")
                       File.Copy(Pdf, Trascinato)
                       Module1.Commando = Trascinato
                       Rispondi(MsgBoxResult.Ok)
                       Principale.ToolStripMenuItem2.PerformClick()
                       Assert.Equal(LIBRETTO & String.Format(SEZIONE, Codice), File.ReadAllText(Path.ChangeExtension(Trascinato, "DAT")))
                       Assert.Equal(Emp, Module1.NomeEstratto)
                       Assert.Equal(6, Module1.PuntoNumero)
                       ' An extract not in Pregeo's folder: the placeholder is saved and shown as Dioptra.PNG.
                       File.WriteAllText(Pdf, File.ReadAllText(Pdf).Replace(Codice, "ALTRO"))
                       Module1.Commando = Pdf
                       Rispondi(MsgBoxResult.Ok)
                       Principale.ToolStripMenuItem4.PerformClick()
                       Assert.True(File.Exists(Lavoro("Dioptra.PNG")))
                       Assert.Equal(1, Module1.MancaImmagine)
                   End Sub)
        Finally
            ' Both the EMP and its PNG sit in Pregeo's shared folder, so both are deleted.
            File.Delete(Emp)
            File.Delete(Path.ChangeExtension(Emp, "PNG"))
        End Try
    End Sub

    <Fact>
    Sub LibrettoDatDisegnaEstrattoEProposta()
        Dim Dat = Path.Combine(NuovaCartella(), "LIBRETTO.DAT")
        ' The DAT holds only the libretto. The extract comes from the EMP of the same name beside
        ' it.
        File.WriteAllText(Dat, LIBRETTO)
        File.WriteAllText(Path.ChangeExtension(Dat, "EMP"), String.Format(SEZIONE, "T1"))
        Esegui(Sub()
                   Module1.Commando = Dat
                   Principale.ToolStripMenuItem5.PerformClick()
                   Assert.Equal(Dat, Principale.Text)
                   Assert.Equal(4, Module1.NumeroLinee)
                   Assert.Equal(6, Module1.PuntoNumero)
                   ' The proposal's points follow the extract's in file order: PF01, P2, P3, P4,
                   ' N1, N2 at indices 0 to 5, so N2 is index 5.
                   Assert.Equal("N2", Module1.PuntoNome(5))
                   Assert.Equal(4, Module1.NumeroLineeP)
                   ' PropostaSiNo starts at -1, so the check proves that ToolStripButton39 itself
                   ' sets it to 1.
                   Module1.PropostaSiNo = -1
                   Principale.ToolStripButton39.PerformClick()
                   Assert.Equal(1, Module1.PropostaSiNo)
               End Sub)
    End Sub

    <Fact>
    Sub XYZConMappaPNGPosataDalSuoInquadramento()
        Dim Xyz = Path.Combine(NuovaCartella(), "PUNTI.XYZ")
        ' In each XYZ row the first number is North and the second East. P2's 2040.000 ends up in
        ' PuntoX(1) and P3's 1030.000 in PuntoY(2).
        File.WriteAllText(Xyz, "PF01,1000.000,2000.000,0" & vbCrLf & "P2,1000.000,2040.000,0" & vbCrLf & "P3,1030.000,2040.000,0" & vbCrLf)
        Dim Mappa = MappaGeoreferenziata()
        Esegui(Sub()
                   Module1.Commando = Xyz
                   ' Yes with the map's path answers the prompt, so MappaGeoreferenziata's PNG is
                   ' attached.
                   Rispondi(MsgBoxResult.Yes, Mappa)
                   Principale.ToolStripMenuItem7.PerformClick()
                   ' The XYZ header is replaced by the AUTOALLESTITO row. Each point becomes an 8|
                   ' row, the first carrying code 101.
                   Assert.StartsWith("0|AUTOALLESTITO|0|0|0|0|0|0|0|0|" & vbCrLf & "8|PF01|1000.000|2000.000|101|", File.ReadAllText(Lavoro("Estratto.EMP")))
                   Assert.Equal(3, Module1.PuntoNumero)
                   Assert.Equal(2040.0, Module1.PuntoX(1))
                   Assert.Equal(1030.0, Module1.PuntoY(2))
                   VerificaMappaPosata()
               End Sub)
    End Sub

    ''' <summary>Both column orders (PNEQ, PENQ) with each separator: the point lands where it
    ''' should and the framing takes the first row's North and East.</summary>
    <Fact>
    Sub CSVNeiDueOrdiniConOgniSeparatore()
        Dim Cartella = NuovaCartella()
        For Each Separatore In {",", ";", vbTab, "_", " "}
            For Each Ordine In {"PNEQ", "PENQ"}
                ' Asc keeps the file names distinct and printable even for tab and space:
                ' "PNEQ44.CSV" for the comma, "PENQ9.CSV" for the tab, 32 for space, 59 for
                ' semicolon and 95 for underscore.
                Dim Csv = Path.Combine(Cartella, Ordine & Asc(Separatore) & ".CSV")
                ' For PENQ the East value is written before North. Riga("A2", "1030.000",
                ' "2040.000") then gives A2,2040.000,1030.000,12.5,SPIGOLO, with the separator in
                ' place of the commas.
                Dim Riga = Function(Nome As String, N As String, E As String) _
                    Join({Nome, If(Ordine = "PNEQ", N, E), If(Ordine = "PNEQ", E, N), "12.5", "SPIGOLO"}, Separatore) & vbCrLf
                File.WriteAllText(Csv, Riga("A1", "1000.000", "2000.000") & Riga("A2", "1030.000", "2040.000"))
                Esegui(Sub()
                           Module1.Commando = Csv
                           ' No declines attaching a map, so the framing must come from the points
                           ' alone.
                           Rispondi(MsgBoxResult.No)
                           If Ordine = "PNEQ" Then Principale.PNEQDToolStripMenuItem.PerformClick() Else Principale.PENQDToolStripMenuItem.PerformClick()
                           ' There are ten order/separator cases, so each assertion carries this
                           ' tag to show which one failed.
                           Dim Messaggio = Ordine & " " & Asc(Separatore)
                           Assert.True(2 = Module1.PuntoNumero, Messaggio)
                           Assert.True("A2" = Module1.PuntoNome(1), Messaggio)
                           ' In both orders A2 must end with East 2040 in X and North 1030 in Y.
                           ' The column order, not the position, decides which value is which.
                           Assert.True(2040.0 = Module1.PuntoX(1) AndAlso 1030.0 = Module1.PuntoY(1), Messaggio)
                           Assert.True(2040.0 = Punto(1).X1 AndAlso 1030.0 = Punto(1).Y1 AndAlso 12.5 = Punto(1).Z1, Messaggio)
                           Assert.True("SPIGOLO" = Punto(1).Descrizione, Messaggio)
                           ' The framing takes A1's East 2000 as PosBitmapX and its North 1000 as
                           ' PosBitmapY.
                           Assert.True(2000.0 = Module1.PosBitmapX AndAlso 1000.0 = Module1.PosBitmapY, Messaggio)
                       End Sub)
            Next
        Next
    End Sub

    ''' <summary>A CSV with its georeferenced map: the map is placed and Zoom Tutto takes in map
    ''' and points.</summary>
    <Fact>
    Sub CSVConMappaGeoreferenziata()
        Dim Cartella = NuovaCartella()
        Dim Csv = Path.Combine(Cartella, "MAPPA.CSV")
        File.WriteAllText(Csv, "A1,1000.000,2000.000,0,SPIGOLO" & vbCrLf & "A2,1030.000,2040.000,0,SPIGOLO" & vbCrLf)
        Dim Mappa = MappaGeoreferenziata()
        Esegui(Sub()
                   ' Rasters left by earlier tests are cleared, because they would widen the Zoom
                   ' Tutto limits.
                   RasterTot = 0
                   Module1.Commando = Csv
                   Rispondi(MsgBoxResult.Yes, Mappa)
                   Principale.PNEQDToolStripMenuItem.PerformClick()
                   VerificaMappaPosata()
                   ' The map is 160 px at 0.25, so 40 m wide from East 1900 to 1940. The points'
                   ' 2040 therefore sets the right limit, and their North 1000 sets the lower one.
                   Assert.Equal({1900.0, 1000.0, 2040.0}, {Limitex1, LimiteY1, Limitex2})
                   ' The upper limit sits at the map's framing North of 1100, with up to 1 m
                   ' allowed.
                   Assert.InRange(LimiteY2, 1100.0, 1101.0)
               End Sub)
    End Sub

    <Fact>
    Sub IncollaDaFoglioDiCalcolo()
        Esegui(Sub()
                   ' Rows as spreadsheets copy them (CRLF) and as Linux programs do (LF).
                   For Each FineRiga In {vbCrLf, vbLf}
                       ' The rows are tab-separated with no Z, and both lines carry the same line
                       ' ending.
                       Clipboard.SetText("PF01" & vbTab & "1000.000" & vbTab & "2000.000" & FineRiga & "P2" & vbTab & "1030.000" & vbTab & "2040.000" & FineRiga)
                       Rispondi(MsgBoxResult.No)
                       Principale.ToolStripMenuItem10.PerformClick()
                       ' Pasted points become 8| rows holding only name, North and East. The
                       ' framing is built from the first row at scale 1.
                       Assert.Equal("0|AUTOALLESTITO|0|0|0|0|0|0|0|0|" & vbCrLf & "8|PF01|1000.000|2000.000" & vbCrLf & "8|P2|1030.000|2040.000" & vbCrLf &
                                    "6|INQUADRAMENTO|1000.000|2000.000|1|0|0|0|" & vbCrLf, File.ReadAllText(Lavoro("Estratto.EMP")))
                       Assert.Equal(2, Module1.PuntoNumero)
                       Assert.Equal(2040.0, Module1.PuntoX(1))
                       Assert.Equal(1030.0, Module1.PuntoY(1))
                       ' A width of 1 is what the test expects when no map is attached.
                       Assert.Equal(1, Module1.BitMap.Width)
                   Next
               End Sub)
    End Sub

    <Fact>
    Sub AppuntiSenzaTestoLoDiceENonScriveNulla()
        Dim Testo As String = Nothing
        Esegui(Sub()
                   Clipboard.Clear()
                   ' The EMP is deleted first, so its absence afterwards shows that the command
                   ' wrote nothing.
                   File.Delete(Lavoro("Estratto.EMP"))
                   Rispondi(LeggiMessaggio(Sub(t) Testo = t))
                   Principale.ToolStripMenuItem10.PerformClick()
               End Sub)
        Assert.Equal("Gli Appunti non contengono testo!", Testo)
        Assert.False(File.Exists(Lavoro("Estratto.EMP")))
    End Sub

    ''' <summary>The AGG: the first row becomes the header, the second gives the framing.</summary>
    <Fact>
    Sub AGGSenzaMappaLasciaSoloIPunti()
        Dim Agg = Path.Combine(NuovaCartella(), "PROVA.AGG")
        File.WriteAllText(Agg, "0|INTESTAZIONE AGG|" & vbCrLf & "8|PF01|1000.000|2000.000|1|" & vbCrLf & "8|P2|1030.000|2040.000|1|" & vbCrLf)
        Esegui(Sub()
                   Module1.Commando = Agg
                   Rispondi(MsgBoxResult.No)
                   Principale.ToolStripMenuItem8.PerformClick()
                   ' The AGG's own 0| row is not kept; the AUTOALLESTITO header replaces it. The
                   ' point rows keep their trailing code and separator.
                   Assert.Equal("0|AUTOALLESTITO|0|0|0|0|0|0|0|0|" & vbCrLf & "8|PF01|1000.000|2000.000|1|" & vbCrLf & "8|P2|1030.000|2040.000|1|" & vbCrLf &
                                "6|INQUADRAMENTO|1000.000|2000.000|1|1|0|0|0|" & vbCrLf, File.ReadAllText(Lavoro("Estratto.EMP")))
                   Assert.Equal(2, Module1.PuntoNumero)
                   Assert.Equal(2040.0, Module1.PuntoX(1))
                   Assert.Equal(1, Module1.BitMap.Width)
                   ' PosBitmapX takes PF01's East of 2000.
                   Assert.Equal(2000.0, Module1.PosBitmapX)
               End Sub)
    End Sub

    ''' <summary>SMP and XMP: file and same-named PNG go to the working folder; the extract is drawn.</summary>
    Private Sub ApriSMPoXMP(Estensione As String)
        ' The SMP or XMP is a byte copy of the EMP written by ScriviEstratto, so the copy in the
        ' working folder must match it exactly.
        Dim Nome = Path.ChangeExtension(ScriviEstratto(), Estensione)
        File.Copy(Path.ChangeExtension(Nome, "EMP"), Nome)
        Esegui(Sub()
                   Module1.Commando = Nome
                   ' SMP opens through ToolStripMenuItem11, and any other extension through
                   ' ToolStripMenuItem12.
                   If Estensione = "SMP" Then Principale.ToolStripMenuItem11.PerformClick() Else Principale.ToolStripMenuItem12.PerformClick()
                   Assert.Equal(File.ReadAllText(Nome), File.ReadAllText(Lavoro("Estratto." & Estensione)))
                   Assert.True(File.Exists(Lavoro("Estratto.PNG")))
                   Assert.Equal(8, Module1.PuntoNumero)
                   Assert.Equal(4, Module1.NumeroLinee)
                   Assert.Equal(1, Module1.MancaImmagine)
                   Assert.Equal(120, Module1.BitMap.Width)
               End Sub)
    End Sub

    <Fact>
    Sub EstrattoSMP()
        ApriSMPoXMP("SMP")
    End Sub

    <Fact>
    Sub EstrattoXMP()
        ApriSMPoXMP("XMP")
    End Sub

    ''' <summary>Splitting and rejoining keeps every row; new points and outlines (as SalvaModifiche
    ''' adds them) go before the proposal, which stays whole after its placeholder.</summary>
    <Fact>
    Sub EsplodiEComponiTengonoOgniRiga()
        ' The header is added in front, which leaves two 0| rows in the text. A DISTANZA row is
        ' placed before INQUADRAMENTO, so rows that are neither points, outlines nor framing must
        ' also survive the split and rejoin.
        Dim Testo = "0|T1|PROVA|" & vbCrLf & String.Format(SEZIONE, "T1").Replace("6|INQUADRAMENTO|", "6|DISTANZA|PF01|P3|50.000|" & vbCrLf & "6|INQUADRAMENTO|")
        Esegui(Sub()
                   LibrettoSplit.Estratto = Testo
                   EsplodiEstratto()
                   ComponiEstratto()
                   ' A split followed by a rejoin with no changes must give back the text
                   ' character for character.
                   Assert.Equal(Testo, LibrettoSplit.Estratto)
                   EsplodiEstratto()
                   ' Split on CRLF leaves one trailing empty item, hence the minus 1. The 4 rows
                   ' are PF01, P2, P3 and P4; N1 and N2 stay inside the proposal.
                   Assert.Equal(4, Split(LibrettoSplit.Estratto8, vbCrLf).Length - 1)
                   Assert.Equal("7|5|PF01|P2|P3|P4|PF01|NC|125|125|1200|" & vbCrLf, LibrettoSplit.Estratto7)
                   Assert.Equal("6|INQUADRAMENTO|1040.000|1990.000|0.5|0|0|0|" & vbCrLf, LibrettoSplit.EstrattoINQUADRAMENTO)
                   ' These two rows imitate what SalvaModifiche adds.
                   LibrettoSplit.Estratto8 &= "8|N9|1010.000|2010.000|" & vbCrLf
                   LibrettoSplit.Estratto7 &= "7|0|N9|P2|NC|" & vbCrLf
                   ComponiEstratto()
                   Dim Parti = Split(LibrettoSplit.Estratto, "6|ESTRATTO DI MAPPA AGGIORNATO|")
                   ' Exactly two parts means the proposal marker appears once after rejoining.
                   Assert.Equal(2, Parti.Length)
                   Assert.Contains("8|N9|1010.000|2010.000|" & vbCrLf, Parti(0))
                   Assert.Contains("7|0|N9|P2|NC|" & vbCrLf, Parti(0))
                   Assert.EndsWith("6|INQUADRAMENTO|1040.000|1990.000|0.5|0|0|0|" & vbCrLf, Parti(0))
                   Assert.Equal(Split(Testo, "6|ESTRATTO DI MAPPA AGGIORNATO|")(1), Parti(1))
                   ' The rejoined text must have exactly the two added rows more than the
                   ' original.
                   Assert.Equal(Split(Testo, vbCrLf).Length + 2, Split(LibrettoSplit.Estratto, vbCrLf).Length)
               End Sub)
    End Sub

End Class
