''' <summary>
''' Turns text taken from a PDF into a survey booklet file and lays out the raster images of map
''' extracts, all through module-level globals such as PNG, RasterTot, NomeDelFile and the PDF_
''' strings. EsplodiPDFPubblico writes the .DAT file, finds the .EMP extract whose first line holds
''' PDF_CodiceEstratto, splits the proposal text at the updated-extract marker and loads the
''' extract's PNG into BitMap. SalvaRaster writes each raster's placement to a sidecar .EMP and to a
''' shared mappe.txt. The Affianca procedures chain raster origins from image size times scale, then
''' call Zoom_Tutto. RuotaAnti rotates the selected raster, writes it to a temp file and redraws.
''' </summary>
Module Module2

    '-------------------------------------------------------------------------------------------
    ' Carica Libretto da PDF
    '-------------------------------------------------------------------------------------------
    Public Sub EsplodiPDFPubblico()
        Dim Parti As Object, NomeFile As String, Indice As Long

        ' This runs first because the PDF_TempLibretto and PDF_Proposta globals are read right
        ' after it.
        EsplodiPDFPubblicoPregeo()
        ' Only the last dot-separated part is replaced, e.g. "C:\lav\rilievo.pdf" becomes
        ' "C:\lav\rilievo.DAT". A name without a dot becomes just "DAT".
        Dim NomeParti As Object = Split(NomeDelFile, ".")
        NomeParti(UBound(NomeParti)) = "DAT"
        Dim NomeLibretto As String = Join(NomeParti, ".")
        Libretto = PDF_TempLibretto & PDF_Proposta

        ' The existing file is overwritten, not appended to. Characters outside ASCII are written
        ' as "?".
        My.Computer.FileSystem.WriteAllText(NomeLibretto, Libretto, False, System.Text.Encoding.ASCII)

        MsgBox("Creato Libretto " & vbCrLf & NomeLibretto, MsgBoxStyle.Exclamation)
        NomeDelFile = NomeLibretto
        Form1.Text = NomeDelFile
        Form1.ListBox2.Items.Clear()

        For Each foundFile As String In My.Computer.FileSystem.GetFiles(DrivePregeoProg & "\pregeo\estratti")
            ' The match is on ".EMP" anywhere in the upper-cased path, not only on the extension.
            If InStr(UCase(foundFile), ".EMP") > 0 Then Form1.ListBox2.Items.Add(foundFile)
        Next

        NomeEstratto = ""
        ' Only the first line of each extract is read. The first file whose line contains
        ' PDF_CodiceEstratto wins.
        For Indice = 0 To Form1.ListBox2.Items.Count - 1
            NomeFile = Form1.ListBox2.Items(Indice)
            Dim Lettore As New System.IO.StreamReader(NomeFile)
            Dim P$ = ""
            P = Lettore.ReadLine
            Lettore.Close()
            If InStr(P, PDF_CodiceEstratto) > 0 Then
                NomeEstratto = NomeFile
                Exit For
            End If
        Next

        ' Proposta keeps the whole text and EMP keeps the part before the marker. PDF_Proposta and
        ' SplitProposta change only if the marker is present, and then hold the text between the
        ' first and second marker.
        Proposta = PDF_Proposta
        EMP = PDF_Proposta
        Parti = Split(EMP, "6|ESTRATTO DI MAPPA AGGIORNATO|")
        EMP = Parti(0)
        If UBound(Parti) > 0 Then
            PDF_Proposta = Parti(1)
            SplitProposta = Split(PDF_Proposta, vbCrLf)
        End If

        ' When no extract matches, the image in PictureBox5 is saved as Dioptra.PNG and used in
        ' its place.
        If NomeEstratto = "" Then
            NomeFile = IO.Path.GetFullPath(CartellaOK_Geo & "\Dioptra.PNG")
            Form1.PictureBox5.Image.Save(NomeFile)
            NomeEstratto = NomeFile
        End If


        Parti = Split(NomeEstratto, ".")
        Parti(UBound(Parti)) = "PNG"

        NomeFile = Join(Parti, ".")
        ' MancaImmagine is 1 when the PNG already existed and -1 when it was just created from
        ' PictureBox5. Either way BitMap is loaded from the file.
        MancaImmagine = -1
        If My.Computer.FileSystem.FileExists(NomeFile) Then
            MancaImmagine = 1
            BitMap = New Bitmap(NomeFile)
        Else
            Form1.PictureBox5.Image.Save(NomeFile)
            BitMap = New Bitmap(NomeFile)
        End If

    End Sub

    '-------------------------------------------------------------------------------------------
    ' Salva Raster
    '-------------------------------------------------------------------------------------------
    Public Sub SalvaRaster()
        Dim iRas As Long, EMP$, Testo$

        Testo = ""
        For iRas = 0 To RasterTot - 1
            ' TIF rasters are saved again as PNG and renamed, so both outputs below refer to the
            ' PNG file.
            If UCase(IO.Path.GetExtension(PNG(iRas).PNGNome)) = ".TIF" Then
                PNG(iRas).PNGImmagine.Save(IO.Path.ChangeExtension(PNG(iRas).PNGNome, "PNG"), Imaging.ImageFormat.Png)
                PNG(iRas).PNGNome = IO.Path.ChangeExtension(PNG(iRas).PNGNome, "PNG")
            End If

            ' Commas are replaced so the decimal separator is a point whatever the culture. Fields
            ' are written in the order Y, X, scale, name.
            Testo = Testo & "6|INQUADRAMENTO|" & Replace(PNG(iRas).YPNG.ToString, ",", ".") & "|" & Replace(PNG(iRas).XPNG.ToString, ",", ".") & "|" & Replace(PNG(iRas).ScalaPNG.ToString, ",", ".") & "|" & PNG(iRas).PNGNome & "|" & vbCrLf

            EMP = "0|AUTOALLESTITO|0|0|0|0|0|0|0|0|" & vbCrLf & "6|INQUADRAMENTO|" & Replace(PNG(iRas).YPNG.ToString, ",", ".") & "|" & Replace(PNG(iRas).XPNG.ToString, ",", ".") & "|" & Replace(PNG(iRas).ScalaPNG.ToString, ",", ".") & "|0|0|0|" & vbCrLf
            My.Computer.FileSystem.WriteAllText(IO.Path.ChangeExtension(PNG(iRas).PNGNome, "EMP"), EMP, False, System.Text.Encoding.ASCII)

        Next iRas
        ' mappe.txt is rebuilt from scratch with one line per raster.
        My.Computer.FileSystem.WriteAllText(CartellaOK_Geo & "\risorse\mappe.txt", Testo, False, System.Text.Encoding.ASCII)

    End Sub

    '-------------------------------------------------------------------------------------------
    ' Affianca orizzontale
    '-------------------------------------------------------------------------------------------
    Public Sub AffiancaOrizzontale()
        Dim iRas As Integer
        ' Each raster starts where the previous one ends, anchored on raster 0. For example,
        ' X=1000 with width 2000 px and scale 0.5 gives X=2000.
        For iRas = 1 To RasterTot - 1
            PNG(iRas).XPNG = PNG(iRas - 1).XPNG + PNG(iRas - 1).PNGImmagine.Width * PNG(iRas - 1).ScalaPNG
            PNG(iRas).YPNG = PNG(iRas - 1).YPNG
        Next iRas
        Zoom_Tutto()
    End Sub

    '-------------------------------------------------------------------------------------------
    ' Affianca verticale
    '-------------------------------------------------------------------------------------------
    Public Sub AffiancaVerticale()
        Dim iRas As Integer
        For iRas = 1 To RasterTot - 1
            PNG(iRas).XPNG = PNG(iRas - 1).XPNG
            ' Y decreases, so each raster goes below the previous one. For example, Y=5000 with
            ' height 1000 px and scale 2 gives Y=3000.
            PNG(iRas).YPNG = PNG(iRas - 1).YPNG - PNG(iRas - 1).PNGImmagine.Height * PNG(iRas - 1).ScalaPNG
        Next iRas
        Zoom_Tutto()
    End Sub


    '-------------------------------------------------------------------------------------------
    ' Affianca Step 2
    '-------------------------------------------------------------------------------------------
    Public Sub AffiancaStep2()
        Dim iRas As Integer
        ' With RasterTot=5, iRas is 1 then 3. Raster 1 goes right of 0 and raster 2 below 0, then
        ' rasters 3 and 4 are placed from raster 2.
        For iRas = 1 To RasterTot - 1 Step 2
            PNG(iRas).XPNG = PNG(iRas - 1).XPNG + PNG(iRas - 1).PNGImmagine.Width * PNG(iRas - 1).ScalaPNG
            PNG(iRas).YPNG = PNG(iRas - 1).YPNG
            PNG(iRas + 1).XPNG = PNG(iRas - 1).XPNG
            PNG(iRas + 1).YPNG = PNG(iRas - 1).YPNG - PNG(iRas - 1).PNGImmagine.Height * PNG(iRas - 1).ScalaPNG
        Next iRas
        Zoom_Tutto()
    End Sub

    '-------------------------------------------------------------------------------------------
    ' Affianca Step 3
    '-------------------------------------------------------------------------------------------
    Public Sub AffiancaStep3()
        Dim iRas As Integer
        ' With RasterTot=7, rasters 1 and 2 go to the right of 0 and raster 3 below 0. Rasters 4,
        ' 5 and 6 then repeat the pattern from raster 3.
        For iRas = 1 To RasterTot - 1 Step 3
            PNG(iRas).XPNG = PNG(iRas - 1).XPNG + PNG(iRas - 1).PNGImmagine.Width * PNG(iRas - 1).ScalaPNG
            PNG(iRas).YPNG = PNG(iRas - 1).YPNG
            PNG(iRas + 1).XPNG = PNG(iRas).XPNG + PNG(iRas).PNGImmagine.Width * PNG(iRas).ScalaPNG
            PNG(iRas + 1).YPNG = PNG(iRas).YPNG
            PNG(iRas + 2).XPNG = PNG(iRas - 1).XPNG
            PNG(iRas + 2).YPNG = PNG(iRas - 1).YPNG - PNG(iRas - 1).PNGImmagine.Height * PNG(iRas - 1).ScalaPNG
        Next iRas
        Zoom_Tutto()
    End Sub

    '-------------------------------------------------------------------------------------------
    ' Ruota Immagine Anti Oraria
    '-------------------------------------------------------------------------------------------
    Public Sub RuotaAnti()
        Dim Selezionato As Long

        ' The list index is used directly as the PNG index, so ListBox1 must list rasters in array
        ' order.
        Selezionato = PlanimetrieGestione.ListBox1.SelectedIndex
        If Selezionato < 0 Then
            MsgBox("Seleziona un Raster!")
            Exit Sub
        End If
        ' Rotate270FlipNone turns the image 90 degrees counter-clockwise, in place.
        PNG(Selezionato).PNGImmagine.RotateFlip(RotateFlipType.Rotate270FlipNone)
        Clipboard.SetImage(PNG(Selezionato).PNGImmagine)
        ' FileRemoto and FileLocale are set just before MakeTrasparent, which takes no arguments.
        FileRemoto = IO.Path.GetFullPath(CartellaOK_Geo & "\TEMP\PlaTemp.png")
        Clipboard.GetImage.Save(FileRemoto)
        Clipboard.Clear()
        FileLocale = PNG(Selezionato).PNGNome
        MakeTrasparent()
        ' The selection is cleared before Ridisegna2 redraws.
        RasterSelezionato = -1
        Ridisegna2()
    End Sub


End Module
