' Opens a cadastral map extract and parses it into the fixed-size global arrays below. The extract
' comes either straight from an EMP text file with its PNG image, or from XYZ, CSV, AGG or
' clipboard input that is first converted into Estratto.EMP in CartellaOK_Geo. File names pass
' through the shared Commando field: a caller or converter stores a path there, the opener takes
' and clears it, and a dialog appears only when it is empty. Converters end with ApriEstratto,
' CaricaEstrattoOriginale and Zoom_Tutto in that order. AzzeraVariabili must run before a new
' load, because the parser appends lines and labels from the current counts. Rigenerazione copies
' the parsed geometry into the drawing arrays Punto, Linea and PNG.
Imports System.IO
Module Module1

    Public AntiAliasing As Integer = -1
    Public ContornoMappa As Integer = 1
    ''' <summary>
    ''' Save flag: SalvaModificheEstratto returns at once while this is 0 and puts it back to 0
    ''' after a save.
    ''' </summary>
    Public SalvaModificheEstrattoSiNo As Integer
    Public IngombroDisegno As Integer = 1
    Public TempEstrattoScala As String
    Public DistanzaMisurata As Double
    Public DistanzaReale As Double
    Public MouseDiffX As Single
    Public MouseDiffY As Single
    Public AumentaPrecisione As Integer
    Public AumentaPrecisioneX As Double
    Public AumentaPrecisioneY As Double
    Public RasterSelezionato As Integer = -1
    Public IncrocioX As Integer
    Public IncrocioY As Integer
    Public IncrocioX1 As Single
    Public IncrocioY1 As Single
    Public FattoreDiZoom As Double = 50
    Public Rotazione As Long = 1
    ''' <summary>
    ''' Set to 1 by ApriEstratto when a PNG with the extract's base name was loaded into BitMap, to
    ''' -1 when there is none, and to 0 by AzzeraVariabili.
    ''' </summary>
    Public MancaImmagine As Integer = -1
    Public NomeEstratto As String = ""
    Public Libretto As String = ""
    ''' <summary>
    ''' When nonzero, the next AzzeraVariabili call keeps all current data and then sets this back
    ''' to 0, so each setting skips exactly one reset.
    ''' </summary>
    Public AzzeraVariabiliSiNo As Integer = 0
    Public Scala As Double = 10
    ''' <summary>
    ''' Image scale, read from field 4 of the INQUADRAMENTO row; the converters in this module write
    ''' 1 there.
    ''' </summary>
    Public ScalaImmagine As Double = 1
    ''' <summary>
    ''' Image of the open extract. A Bitmap built from a file keeps that file open, so it is
    ''' disposed before its file is deleted or replaced.
    ''' </summary>
    Public BitMap As Image
    Public Bitmap1 As Image
    Public Bitmap2 As Image
    ''' <summary>
    ''' Points of the open extract, valid from index 0 to PuntoNumero - 1, at most 20001. X comes
    ''' from field 3 and Y from field 2 of each '8|' row, so '8|12|5000.5|3000.2|' gives X = 3000.2
    ''' and Y = 5000.5.
    ''' </summary>
    Public PuntoNome(20000) As String
    Public PuntoX(20000) As Double
    Public PuntoY(20000) As Double
    Public MappaSino As Integer = 1
    Public EstrattoSiNo As Integer = 1
    Public MisurateSiNo As Integer = 1
    Public PropostaSiNo As Integer = -1
    Public Modulistica As String
    Public Commando As String
    Public CartellaDiPartenza As String
    Public TipoFileDaCercare As Integer
    Public PregeoINI As String
    Public PosizMouX As Single
    Public PosizMouY As Single
    Public PosBitmapX As Double
    Public PosBitmapY As Double
    Public CursoreX As Double
    Public CursoreY As Double
    Public Larghezza As Double
    Public Altezza As Double
    Public OrigineX As Double
    Public OrigineY As Double
    ''' <summary>
    ''' Outline segments as pairs of point indices, segment n running from point Linea1(n) to point
    ''' Linea2(n); NumeroLinee counts them. The slot at NumeroLinee is filled in ahead with the last
    ''' end point, so a continuation row goes on from there.
    ''' </summary>
    Public Linea1(20000) As Integer
    Public Linea2(20000) As Integer
    ''' <summary>
    ''' Segment names in the form '&lt;parcel&gt; &lt;count at row start&gt; &lt;segment index&gt;',
    ''' the spaces coming from Str; CaricaEstrattoOriginale groups segments by the first two words
    ''' to place parcel labels.
    ''' </summary>
    Public NomeLinea(20000) As String
    ''' <summary>
    ''' Dashed segments from '7|' rows that contain the letter L, counted by NumeroLineeTrat.
    ''' </summary>
    Public LineaTrat1(20000) As Integer
    Public LineaTrat2(20000) As Integer
    ''' <summary>
    ''' Building outline segments from '7|' rows that contain '+', counted by NumeroFabb and named
    ''' like NomeLinea.
    ''' </summary>
    Public LineaFabb1(20000) As Integer
    Public LineaFabb2(20000) As Integer
    Public NomeLineaFabb(20000) As String
    ''' <summary>
    ''' Proposal segments from the text after the update marker, with a colour field per segment,
    ''' counted by NumeroLineeP. Their indices point into the same point arrays, where proposal
    ''' points follow the original ones.
    ''' </summary>
    Public LineaP1(20000) As Integer
    Public LineaP2(20000) As Integer
    Public NomeLineaP(20000) As String
    Public LineaPColore(20000) As String
    ''' <summary>
    ''' Measured pairs of point indices from '6|DISTANZA' rows, counted by NumeroMisurate.
    ''' </summary>
    Public Misurate1(20000) As Integer
    Public Misurate2(20000) As Integer
    ''' <summary>
    ''' Point index pairs from '6|SCHEMA' rows, counted by NumeroSchema.
    ''' </summary>
    Public Schema1(20000) As Integer
    Public Schema2(20000) As Integer
    ''' <summary>
    ''' Parcel labels: a name and the centre of the bounding box of the parcel's segment start
    ''' points. Outlines and building outlines share these arrays and NumeroParticelle.
    ''' </summary>
    Public NParticella(20000) As String
    Public XParticella(20000) As Double
    Public YParticella(20000) As Double
    Public ColoreParticella(20000) As String
    ''' <summary>
    ''' The same label arrays for the proposal lines, counted by NumeroParticelleP.
    ''' </summary>
    Public NParticellaP(20000) As String
    Public XParticellaP(20000) As Double
    Public YParticellaP(20000) As Double
    Public ColoreParticellaP(20000) As String
    ''' <summary>
    ''' Lines of the original EMP text as split by CaricaEstrattoOriginale; its last element holds
    ''' the appended marker, which every loop over it stops before.
    ''' </summary>
    Public SplitEMP
    ''' <summary>
    ''' Text after '6|ESTRATTO DI MAPPA AGGIORNATO|' in the EMP file; SplitProposta holds its lines.
    ''' </summary>
    Public Proposta As String
    Public SplitProposta
    ''' <summary>
    ''' Text of the open extract before the update marker.
    ''' </summary>
    Public EMP As String
    Public PuntoNumero As Integer
    Public MostraNomeProposta As Integer
    ''' <summary>
    ''' Base for side files: CaricaEstrattoOriginale looks for a DXC file with this name.
    ''' </summary>
    Public NomeDelFile As String
    Public NumeroLinee As Integer
    Public NumeroLineeTrat As Integer
    Public NumeroFabb As Integer
    Public NumeroLineeP As Integer
    Public NumeroMisurate As Integer
    Public NumeroSchema As Integer
    Public CentroX As Double
    Public CentroY As Double
    ''' <summary>
    ''' 1 while the outline row being parsed is a building, chosen by a '+' in the row.
    ''' </summary>
    Public FabbricatoSiNo As Integer
    Public NomeParticella As String
    Public NumeroParticelle As Integer
    Public NumeroParticelleP As Integer
    Public IndiceEstratto As Integer = 0
    ''' <summary>
    ''' -1 after ApriEstratto was cancelled, 1 once a file name was obtained.
    ''' </summary>
    Public ContinuaSiNo As Integer
    ''' <summary>
    ''' CSV column order: 0 reads the second column as Y and the third as X, 1 the other way round;
    ''' ApriEstrattoCSV handles no other value.
    ''' </summary>
    Public TipologiaCSV As Integer


''' <summary>
''' Loads an extract: takes the path from Commando or a dialog, resets state, then loads the PNG
''' image and the EMP text with the same base name and splits off the proposal. Parsing is left to
''' CaricaEstrattoOriginale.
''' </summary>
Sub ApriEstratto()

    Dim Estratto As String
    ' Commando is cleared at once, so a path stored there opens only once and the next call shows
    ' the dialog.
    Estratto = Commando
    Commando = ""

    If Estratto = "" Then
        Dim ApriFileDialog As New OpenFileDialog
        ApriFileDialog.InitialDirectory = CartellaDiPartenza
        ApriFileDialog.Title = "Indica l'Estratto da visualizzare"
        ApriFileDialog.Filter = "EMP files (*.EMP)|*.EMP|JPG Impianto (*.JPG)|*.JPG|TIF Impianto (*.TIF)|*.TIF|PNG Mappa Raster (*.PNG)|*.PNG|All files (*.*)|*.*"
        ' FilterIndex is 1-based: 1 is EMP, 2 JPG, 3 TIF, 4 PNG and 5 all files.
        ApriFileDialog.FilterIndex = TipoFileDaCercare
        If ApriFileDialog.ShowDialog() = DialogResult.OK Then
            Estratto = ApriFileDialog.FileName
        End If
    End If

    ' A cancelled dialog leaves the name empty and the open extract as it was; ContinuaSiNo = -1
    ' tells the caller.
    ContinuaSiNo = -1
    If Estratto = "" Then Exit Sub
    ContinuaSiNo = 1

    AzzeraVariabili()

    Scala = 1

    Dim NomeEstrattoTemp As String
    ' Extension without the dot, in upper case: 'D:\Map\F12.jpg' gives 'JPG'. A name with no
    ' extension matches none of the branches below.
    Dim Estensione = UCase(Mid$(System.IO.Path.GetExtension(Estratto), 2))

    ' A JPG impianto is copied byte for byte to TEMP\EX_JPG.PNG; the Bitmap constructor reads the
    ' format from the content, not the extension, so the JPEG data still loads.
    If Estensione = "JPG" Then
        NomeEstrattoTemp = Estratto
        Estratto = Path.GetFullPath(CartellaOK_Geo & "\TEMP\EX_JPG.PNG")

        If File.Exists(CartellaOK_Geo & "\TEMP\EX_JPG.PNG") Then
            ' After a normal AzzeraVariabili call BitMap is already Nothing; otherwise it may hold
            ' the earlier copy open, and disposing it lets Kill delete the file.
            If BitMap IsNot Nothing Then
                BitMap.Dispose()
            End If
            Kill(CartellaOK_Geo & "\TEMP\EX_JPG.PNG")
        End If
        FileCopy(NomeEstrattoTemp, Estratto)
    End If

    ' TIF files take the same path into TEMP\EX_TIF.PNG.
    If Estensione = "TIF" Then
        NomeEstrattoTemp = Estratto
        Estratto = Path.GetFullPath(CartellaOK_Geo & "\TEMP\EX_TIF.PNG")
        If System.IO.File.Exists(CartellaOK_Geo & "\TEMP\EX_TIF.PNG") Then
            If BitMap IsNot Nothing Then
                BitMap.Dispose()
            End If
            Kill(CartellaOK_Geo & "\TEMP\EX_TIF.PNG")
        End If
        FileCopy(NomeEstrattoTemp, Estratto)
    End If

    ' An impianto is opened as its PNG copy in TEMP: the image and the title (where SalvaModifiche
    ' looks for EX_JPG/EX_TIF) are that copy. Its name goes through GetFullPath because GDI+
    ' opens the file itself and, under Mono, reads a backslash as part of the name.
    NomeEstratto = Estratto

    Form1.Text = NomeEstratto
    ' A PDF form takes a separate path: no image or EMP is loaded for it here.
    If Estensione = "PDF" Then
        Form1.Text = "OK_GeoVisualizza - " & NomeEstratto
        ' ReadAllText reads the whole PDF as text for EsplodiPDFPubblico.
        If My.Computer.FileSystem.FileExists(NomeEstratto) Then PDF_Modulistica = My.Computer.FileSystem.ReadAllText(NomeEstratto)
        ' The libretto .DAT is written beside NomeDelFile; the caller then loads and zooms.
        NomeDelFile = NomeEstratto
        EsplodiPDFPubblico()
        Exit Sub
    End If

    MancaImmagine = -1
    ' For 'X.EMP' the image is 'X.PNG'; for an impianto copy the name already is the PNG. Without
    ' it the extract opens with no image and BitMap stays as AzzeraVariabili left it.
    If My.Computer.FileSystem.FileExists(Path.ChangeExtension(NomeEstratto, "PNG")) Then
        MancaImmagine = 1
        BitMap = New Bitmap(Path.ChangeExtension(NomeEstratto, "PNG"))
    End If

    ' Without an EMP beside the file, EMP stays empty from AzzeraVariabili, and
    ' CaricaEstrattoOriginale then finds no points.
    If System.IO.File.Exists(Path.ChangeExtension(NomeEstratto, "EMP")) Then
        EMP = My.Computer.FileSystem.ReadAllText(Path.ChangeExtension(NomeEstratto, "EMP"))
        ' The whole text, proposal included, is kept in LibrettoSplit.Estratto;
        ' SalvaModificheEstratto writes that field back.
        LibrettoSplit.Estratto = EMP
        ' Element 0 is the original extract and element 1 the proposal. With no marker there is
        ' one element, and Proposta keeps what AzzeraVariabili left.
        Dim SplitProp As Object = Split(EMP, "6|ESTRATTO DI MAPPA AGGIORNATO|")
        EMP = SplitProp(0)
        If UBound(SplitProp) > 0 Then
            Proposta = SplitProp(1)
            SplitProposta = Split(Proposta, vbCrLf)
        End If
    End If

End Sub

''' <summary>
''' Opens a libretto DAT by reading the EMP with the same base name; the DAT is used only for its
''' name. No image is loaded and parsing is left to the caller.
''' </summary>
Sub ApriEstrattoDat()

    ' Local Commando and Split hide the module field and the VB function, so the code names
    ' Module1.Commando and Microsoft.VisualBasic.Split in full.
    Dim Commando As String
    Dim Split
    Dim OFileDialog As New OpenFileDialog

    AzzeraVariabili()
    Commando = Module1.Commando
    Module1.Commando = ""

    If Commando = "" Then
        OFileDialog.Title = "Indica il Libretto delle Misure con Proposta di Aggiornamento"
        OFileDialog.Filter = "Libretto DAT (*.DAT)|*.DAT"
        OFileDialog.FilterIndex = 1
        OFileDialog.RestoreDirectory = False
        If OFileDialog.ShowDialog() = DialogResult.OK Then
            Commando = OFileDialog.FileName
        End If
    End If

    If Commando = "" Then Exit Sub

    NomeDelFile = Commando
    Form1.Text = Commando
    MancaImmagine = -1

    ' ReadAllText throws if there is no EMP beside the DAT.
    EMP = My.Computer.FileSystem.ReadAllText(Path.ChangeExtension(Commando, "EMP"))

    ' Libretto keeps the full text, proposal included.
    Libretto = EMP

    Split = Microsoft.VisualBasic.Split(EMP, "6|ESTRATTO DI MAPPA AGGIORNATO|")
    EMP = Split(0)

    If UBound(Split) > 0 Then
        Proposta = Split(1)
        SplitProposta = Microsoft.VisualBasic.Split(Proposta, vbCrLf)
    End If

End Sub

''' <summary>
''' Converts a comma-separated XYZ list into Estratto.EMP in CartellaOK_Geo. It can take the framing
''' and image from a georeferenced PNG, then opens the result like any EMP.
''' </summary>
Sub ApriEstrattoXYZ()

    Dim EstrattoXYZ, Commando, Inquadramento As String
    Dim Split, Match
    Dim OFileDialog As OpenFileDialog

    OFileDialog = New OpenFileDialog()

    EliminaEstrattoInDocumenti()
    AzzeraVariabili()
    Commando = Module1.Commando
    Module1.Commando = ""


    If Commando = "" Then

        OFileDialog.Filter = "XYZ files (*.XYZ)|*.XYZ"
        OFileDialog.FilterIndex = 1
        OFileDialog.RestoreDirectory = False

        If OFileDialog.ShowDialog() = DialogResult.OK Then
            Commando = OFileDialog.FileName
        End If
    End If

    If Commando = "" Then Exit Sub

    NomeDelFile = Commando
    Form1.Text = Commando

    EstrattoXYZ = My.Computer.FileSystem.ReadAllText(Commando)

    Split = Microsoft.VisualBasic.Split(EstrattoXYZ, vbCrLf)

    ' UBound - 1 leaves out the last element, which is empty when the file ends with a line break;
    ' that element is joined back unchanged. Each converted line needs at least three comma
    ' fields.
    For i = 0 To UBound(Split) - 1

        Match = Microsoft.VisualBasic.Split(Split(i), ",")

        ' Rows whose name contains 'PF' get a fixed tail of extra fields; other rows get code 1
        ' and their name repeated. Example: 'A1, 5000, 3000' becomes '8|A1|5000|3000|1|A1|', read
        ' back as Y = 5000 and X = 3000.
        If InStr(Match(0), "PF") > 0 Then
            Split(i) = "8|" & Trim(Match(0)) & "|" & Trim(Match(1)) & "|" & Trim(Match(2)) & "|101|SF NW|52|E515,9990,0|22-11-2013|2013424672|"

        Else
            Split(i) = "8|" & Trim(Match(0)) & "|" & Trim(Match(1)) & "|" & Trim(Match(2)) & "|1|" & Trim(Match(0) & "|")

        End If

        ' The first point also frames the view: with the row above, the framing row becomes
        ' '6|INQUADRAMENTO|5000|3000|1|0|0|0|', giving centre X 3000, Y 5000 and scale 1.
        If i = 0 Then
            Inquadramento = Trim(Match(1)) & "|" & Trim(Match(2))
        End If

    Next

    EstrattoXYZ = Join(Split, vbCrLf)
    ' The header row has no ESTRATTO DI MAPPA marker, so CaricaEstrattoOriginale keeps every row.
    EstrattoXYZ = "0|AUTOALLESTITO|0|0|0|0|0|0|0|0|" & vbCrLf & EstrattoXYZ

    ' The framing row goes last, where ImportaMappaPNG looks for it to replace it.
    EstrattoXYZ = EstrattoXYZ & "6|INQUADRAMENTO|" & Inquadramento & "|" & "1|0|0|0|" & vbCrLf

    Commando = Path.GetFullPath(CartellaOK_Geo & "\Estratto.EMP")
    My.Computer.FileSystem.WriteAllText(Commando, EstrattoXYZ, False, System.Text.Encoding.ASCII)

    ' Yes lets ImportaMappaPNG copy a PNG and its framing; that method also opens and zooms, and
    ' the three calls below then load the same file again. No saves a blank 1×1 image as
    ' Estratto.PNG, so ApriEstratto finds an image to place.
    If MsgBox("Vuoi associare una Mappa PNG Georeferenziata?", MsgBoxStyle.YesNo, "Associare Mappa PNG Georefernziata") = MsgBoxResult.Yes Then
        ImportaMappaPNG()
    Else
        Form1.PictureBox5.Image = New Bitmap(1, 1)
        Form1.PictureBox5.Image.Save(Path.GetFullPath(CartellaOK_Geo & "\Estratto.PNG"))
    End If

    ' Hands the written Estratto.EMP path to ApriEstratto, which takes it without a dialog.
    Module1.Commando = Commando

    ApriEstratto()
    CaricaEstrattoOriginale()
    Zoom_Tutto()

End Sub

''' <summary>
''' Converts a CSV or TXT point list into Estratto.EMP as ApriEstrattoXYZ does. It also fills the
''' drawing array Punto directly with the name, X, Y, Z and description of each row.
''' </summary>
Sub ApriEstrattoCSV()

    Dim EstrattoCSV, Commando, Inquadramento As String
    Dim Split, Match
    Dim OFileDialog As OpenFileDialog
    Dim Divisore As String = ","
    Dim k As Integer

    OFileDialog = New OpenFileDialog()

    AzzeraVariabili()

    Commando = Module1.Commando
    Module1.Commando = ""
    EliminaEstrattoInDocumenti()

    If Commando = "" Then

        OFileDialog.Filter = "CSV files (*.CSV)|*.CSV|TXT files (*.TXT)|*.TXT"
        OFileDialog.FilterIndex = 1
        OFileDialog.RestoreDirectory = False

        If OFileDialog.ShowDialog() = DialogResult.OK Then
            Commando = OFileDialog.FileName
        End If
    End If

    If Commando = "" Then Exit Sub

    NomeDelFile = Commando
    Form1.Text = Commando

    EstrattoCSV = My.Computer.FileSystem.ReadAllText(Commando)

    Split = Microsoft.VisualBasic.Split(EstrattoCSV, vbCrLf)
    ' PuntoTot becomes the number of lines minus one. ReDim without Preserve drops every earlier
    ' entry of Punto and leaves ten spare slots.
    PuntoTot = UBound(Split)
    ReDim Punto(PuntoTot + 10)

    For k = 0 To PuntoTot - 1

        ' The separator is the first of comma, semicolon, tab, underscore and space found in the
        ' row; a row with none keeps the previous row's separator.
        If InStr(Split(k), ",") > 0 Then
            Divisore = ","
        ElseIf InStr(Split(k), ";") > 0 Then
            Divisore = ";"
        ElseIf InStr(Split(k), vbTab) > 0 Then
            Divisore = vbTab
        ElseIf InStr(Split(k), "_") > 0 Then
            Divisore = "_"
        ElseIf InStr(Split(k), " ") > 0 Then
            Divisore = " "
        End If

        ' Three extra separators give every row at least four fields. 'P1;5000;3000' splits into
        ' P1, 5000, 3000 and empty fields, so the missing Z reads as 0 through Val.
        Match = Microsoft.VisualBasic.Split(Split(k) & Divisore & Divisore & Divisore, Divisore)

        Punto(k).Nome = Trim(Match(0))

        ' With TipologiaCSV 0 the row above gives Y = 5000 and X = 3000; with 1 it gives X = 5000
        ' and Y = 3000.
        Select Case TipologiaCSV
            Case 0
                Punto(k).X1 = Val(Match(2))
                Punto(k).Y1 = Val(Match(1))
            Case 1
                Punto(k).X1 = Val(Match(1))
                Punto(k).Y1 = Val(Match(2))
        End Select

        Punto(k).Z1 = Val(Match(3))
        Punto(k).Descrizione = Trim(Match(4))

    Next

    ' The second pass writes the EMP point rows, with field 2 always holding the same Y value as
    ' Punto above.
    For i = 0 To UBound(Split) - 1

        If InStr(Split(i), ",") > 0 Then
            Divisore = ","
        ElseIf InStr(Split(i), ";") > 0 Then
            Divisore = ";"
        ElseIf InStr(Split(i), vbTab) > 0 Then
            Divisore = vbTab
        ElseIf InStr(Split(i), "_") > 0 Then
            Divisore = "_"
        ElseIf InStr(Split(i), " ") > 0 Then
            Divisore = " "
        End If
        Match = Microsoft.VisualBasic.Split(Split(i) & Divisore & Divisore & Divisore, Divisore)

        Select Case TipologiaCSV
            Case 0
                ' Example: 'P1;5000;3000;12' gives '8|P1|5000|3000|12|' with TipologiaCSV 0 and
                ' '8|P1|3000|5000|12|' with 1.
                Split(i) = "8|" & Trim(Match(0)) & "|" & Trim(Match(1)) & "|" & Trim(Match(2)) & "|" & Trim(Match(3) & "|")
            Case 1
                Split(i) = "8|" & Trim(Match(0)) & "|" & Trim(Match(2)) & "|" & Trim(Match(1)) & "|" & Trim(Match(3) & "|")
        End Select

        If i = 0 Then
            ' North then East, in the same order as the point row above.
            Inquadramento = Trim(Match(1 + TipologiaCSV)) & "|" & Trim(Match(2 - TipologiaCSV))
        End If

    Next

    EstrattoCSV = Join(Split, vbCrLf)
    EstrattoCSV = "0|AUTOALLESTITO|0|0|0|0|0|0|0|0|" & vbCrLf & EstrattoCSV

    EstrattoCSV = EstrattoCSV & "6|INQUADRAMENTO|" & Inquadramento & "|" & "1|0|0|0|" & vbCrLf

    Commando = Path.GetFullPath(CartellaOK_Geo & "\Estratto.EMP")

    My.Computer.FileSystem.WriteAllText(Commando, EstrattoCSV, False, System.Text.Encoding.ASCII)

    If MsgBox("Vuoi associare una Mappa PNG Georeferenziata?", MsgBoxStyle.YesNo, "Associare Mappa PNG Georefernziata") = MsgBoxResult.Yes Then
        ImportaMappaPNG()
    Else
        Form1.PictureBox5.Image = New Bitmap(1, 1)
        Form1.PictureBox5.Image.Save(Path.GetFullPath(CartellaOK_Geo & "\Estratto.PNG"))
    End If

    Module1.Commando = Commando

    ApriEstratto()
    CaricaEstrattoOriginale()
    Zoom_Tutto()

End Sub

''' <summary>
''' Copies an XMP file and the PNG with its base name into CartellaOK_Geo as Estratto.XMP and
''' Estratto.PNG. It then opens the chosen file itself, whose image and EMP ApriEstratto finds
''' beside it.
''' </summary>
Sub ApriEstrattoXMP()

    Dim Commando, MapPNG As String
    Dim OFileDialog As New OpenFileDialog

    ' With PregeoSiNo = 1 the dialog starts in the extracts folder under DrivePregeoProg.
    If PregeoSiNo = 1 Then OFileDialog.InitialDirectory = DrivePregeoProg & "\pregeo\estratti\"

    AzzeraVariabili()
    Commando = Module1.Commando
    Module1.Commando = ""

    If Commando = "" Then
        OFileDialog.Filter = "XMP files (*.XMP)|*.XMP"
        OFileDialog.FilterIndex = 1
        OFileDialog.RestoreDirectory = False

        If OFileDialog.ShowDialog() = DialogResult.OK Then
            Commando = OFileDialog.FileName
        End If
    End If
    If Commando = "" Then Exit Sub
    NomeDelFile = Commando

    Form1.Text = Commando

    ' A PNG with the same base name must exist, or FileCopy throws.
    MapPNG = Path.ChangeExtension(Commando, "PNG")

    EliminaEstrattoInDocumenti()
    FileCopy(Commando, Path.GetFullPath(CartellaOK_Geo & "\Estratto.XMP"))
    FileCopy(MapPNG, Path.GetFullPath(CartellaOK_Geo & "\Estratto.PNG"))

    ' The chosen path, not the copy, is what ApriEstratto opens.
    Module1.Commando = Commando

    ApriEstratto()
    CaricaEstrattoOriginale()
    Zoom_Tutto()

End Sub

''' <summary>
''' Same steps as ApriEstrattoXMP for SMP files, including the PNG that must sit beside the chosen
''' file.
''' </summary>
Sub ApriEstrattoSMP()

    Dim Commando, MapPNG As String
    Dim OFileDialog As New OpenFileDialog

    If PregeoSiNo = 1 Then OFileDialog.InitialDirectory = DrivePregeoProg & "\pregeo\estratti\"

    AzzeraVariabili()
    Commando = Module1.Commando
    Module1.Commando = ""

    If Commando = "" Then
        OFileDialog.Filter = "SMP files (*.SMP)|*.SMP"
        OFileDialog.FilterIndex = 1
        OFileDialog.RestoreDirectory = False

        If OFileDialog.ShowDialog() = DialogResult.OK Then
            Commando = OFileDialog.FileName
        End If
    End If

    If Commando = "" Then Exit Sub
    NomeDelFile = Commando

    Form1.Text = Commando

    MapPNG = Path.ChangeExtension(Commando, "PNG")

    EliminaEstrattoInDocumenti()
    FileCopy(Commando, Path.GetFullPath(CartellaOK_Geo & "\Estratto.SMP"))
    FileCopy(MapPNG, Path.GetFullPath(CartellaOK_Geo & "\Estratto.PNG"))

    Module1.Commando = Commando

    ApriEstratto()
    CaricaEstrattoOriginale()
    Zoom_Tutto()

End Sub

''' <summary>
''' Turns an AGG file into Estratto.EMP: the first line is replaced by the AUTOALLESTITO header and
''' a framing row built from the second line is added. The result is then opened.
''' </summary>
Sub ApriEstrattoAGG()

    Dim AGG, Commando As String
    Dim Split
    Dim OFileDialog As New OpenFileDialog

    If PregeoSiNo = 1 Then OFileDialog.InitialDirectory = DrivePregeoProg & "\pregeo\estratti\"

    AzzeraVariabili()

    EliminaEstrattoInDocumenti()

    Commando = Module1.Commando
    Module1.Commando = ""

    If Commando = "" Then
        OFileDialog.Filter = "AGG files (*.AGG)|*.AGG"
        OFileDialog.FilterIndex = 1
        OFileDialog.RestoreDirectory = False

        If OFileDialog.ShowDialog() = DialogResult.OK Then

            Commando = OFileDialog.FileName

        End If
    End If

    If Commando = "" Then Exit Sub

    NomeDelFile = Commando

    Form1.Text = Commando

    AGG = My.Computer.FileSystem.ReadAllText(Commando)

    Split = Microsoft.VisualBasic.Split(AGG, vbCrLf)
    Split(0) = "0|AUTOALLESTITO|0|0|0|0|0|0|0|0|"

    Commando = Split(1)

    AGG = Join(Split, vbCrLf)

    ' The second line's first two fields become '6' and 'INQUADRAMENTO', so its fields 2 and 3
    ' become the framing Y and X. Example: '8|12|5000|3000|' gives
    ' '6|INQUADRAMENTO|5000|3000|1|0|0|0|', scale 1.
    Split = Microsoft.VisualBasic.Split(Commando, "|")
    Split(0) = "6"
    Split(1) = "INQUADRAMENTO"
    Commando = Join(Split, "|") & "1|0|0|0|"

    ' When the AGG text ends with a line break, the framing row starts a line of its own and stays
    ' last, where ImportaMappaPNG looks for it.
    AGG = AGG & Commando & vbCrLf

    Commando = Path.GetFullPath(CartellaOK_Geo & "\Estratto.EMP")
    My.Computer.FileSystem.WriteAllText(Commando, AGG, False, System.Text.Encoding.ASCII)

    If MsgBox("Vuoi associare una Mappa PNG Georeferenziata?", MsgBoxStyle.YesNo, "Associare Mappa PNG Georefernziata") = MsgBoxResult.Yes Then
        ImportaMappaPNG()
    Else

        Form1.PictureBox5.Image = New Bitmap(1, 1)
        Form1.PictureBox5.Image.Save(Path.GetFullPath(CartellaOK_Geo & "\Estratto.PNG"))

    End If

    Module1.Commando = Commando

    ApriEstratto()
    CaricaEstrattoOriginale()
    Zoom_Tutto()

End Sub

''' <summary>
''' Takes the framing row from the EMP beside a chosen PNG and puts it over the framing row of
''' Estratto.EMP. It then copies the PNG to Estratto.PNG and opens the result. A cancelled dialog,
''' or a PNG with no EMP beside it, changes nothing.
''' </summary>
Sub ImportaMappaPNG()

    Dim NomeMappaPNG, NomeFileEMP As String
    Dim TempEstratto, Dato As String
    Dim OFileDialog As New OpenFileDialog

    OFileDialog.Filter = "PNG Mappa (*.PNG)|*.PNG"
    OFileDialog.FilterIndex = 1

    OFileDialog.RestoreDirectory = False

    If OFileDialog.ShowDialog() = DialogResult.OK Then NomeMappaPNG = OFileDialog.FileName

    If NomeMappaPNG = "" Then Exit Sub

    NomeFileEMP = Path.ChangeExtension(NomeMappaPNG, "EMP")

    If Dir$(NomeFileEMP) <> "" Then
        TempEstratto = My.Computer.FileSystem.ReadAllText(NomeFileEMP)
        Dim Split As Object = Microsoft.VisualBasic.Split(TempEstratto, vbCrLf)
        ' UBound - 1 is the last line when the text ends with a line break. Both files are
        ' expected to end with their framing row, as the converters write it.
        Dato = Split(UBound(Split) - 1)

        TempEstratto = My.Computer.FileSystem.ReadAllText(Path.GetFullPath(CartellaOK_Geo & "\Estratto.EMP"))
        Split = Microsoft.VisualBasic.Split(TempEstratto, vbCrLf)
        Split(UBound(Split) - 1) = Dato

        TempEstratto = Microsoft.VisualBasic.Join(Split, vbCrLf)
        My.Computer.FileSystem.WriteAllText(Path.GetFullPath(CartellaOK_Geo & "\Estratto.EMP"), TempEstratto, False, System.Text.Encoding.ASCII)
        FileCopy(NomeMappaPNG, Path.GetFullPath(CartellaOK_Geo & "\Estratto.PNG"))
        ' Here Commando is the module field, so ApriEstratto takes this path without a dialog.
        Commando = Path.GetFullPath(CartellaOK_Geo & "\Estratto.EMP")
        ApriEstratto()
        CaricaEstrattoOriginale()
        Zoom_Tutto()
    End If

End Sub

''' <summary>
''' Opens a PDF form: the file read as text goes to PDF_Modulistica for EsplodiPDFPubblico. Unlike
''' the PDF branch of ApriEstratto, this method parses, zooms and repaints itself.
''' </summary>
Sub ApriModulistica()


    Dim Commando As String

    AzzeraVariabili()

    Commando = Module1.Commando
    Module1.Commando = ""

    If Commando = "" Then
        Dim OFileDialog As New OpenFileDialog
        OFileDialog.Filter = "Modulistica (*.PDF*)|*.PDF"
        OFileDialog.FilterIndex = 1
        OFileDialog.RestoreDirectory = False

        If OFileDialog.ShowDialog() = DialogResult.OK Then
            Commando = OFileDialog.FileName
        End If

    End If

    If Commando = "" Then Exit Sub

    NomeDelFile = Commando
    Form1.Text = NomeDelFile
    If My.Computer.FileSystem.FileExists(NomeDelFile) Then PDF_Modulistica = My.Computer.FileSystem.ReadAllText(NomeDelFile)
    EsplodiPDFPubblico()

    CaricaEstrattoOriginale()
    Zoom_Tutto()
    Form1.Refresh()

End Sub

''' <summary>
''' Parses EMP into points, outlines, building outlines, dashed lines, measured and schema pairs and
''' parcel labels. When Proposta is set, it then parses the proposal points and lines. Line arrays
''' grow from the current counts, so AzzeraVariabili must run first; ListBox1 and ListBox2 on Form1
''' serve as scratch string lists and are cleared.
''' </summary>
Sub CaricaEstrattoOriginale()

    Dim I As Long
    Dim Split As Object

    Dim NomeModifica As String
    Dim j As Long
    Dim k As Long = 0
    PuntoNumero = 0

    ' Only the text after the first '6|ESTRATTO DI MAPPA|' row is kept, and the marker is added
    ' again at the end. A '0|AUTOALLESTITO|' text without the marker stays whole; after its final
    ' line break the marker becomes the last element of SplitEMP, which the loops below stop
    ' before.
    If Trim(EMP) = "" Then EMP = "6|ESTRATTO DI MAPPA|"
    If InStr(EMP, "ESTRATTO DI MAPPA") > 0 Then
        Split = Microsoft.VisualBasic.Split(EMP, "6|ESTRATTO DI MAPPA|")
        EMP = Split(1)
    End If
    EMP = EMP & "6|ESTRATTO DI MAPPA|"
    SplitEMP = Microsoft.VisualBasic.Split(EMP, vbCrLf)

    For j = 0 To UBound(SplitEMP) - 1
        ' Val reads the leading number up to the first '|', so '8|A1|...' gives 8 while '80|...'
        ' gives 80.
        If Val(SplitEMP(j)) = 8 Then
            Split = Microsoft.VisualBasic.Split(SplitEMP(j), "|")
            PuntoNome(PuntoNumero) = Split(1)
            PuntoX(PuntoNumero) = Val(Split(3))
            PuntoY(PuntoNumero) = Val(Split(2))
            PuntoNumero = PuntoNumero + 1
        End If
    Next

    ' The DXC name is NomeDelFile with the text after its last dot replaced: 'C:\Est\F12.EMP'
    ' gives 'C:\Est\F12.DXC'.
    Dim NuovoNomeModifica As String = NomeDelFile
    Dim SplitNome As Object = Microsoft.VisualBasic.Split(NuovoNomeModifica, ".")

    SplitNome(UBound(SplitNome)) = "DXC"
    NuovoNomeModifica = Join(SplitNome, ".")

    If File.Exists(NuovoNomeModifica) Then
        Dim ModiSplit, Modificatore As String
        ModiSplit = My.Computer.FileSystem.ReadAllText(NuovoNomeModifica)
        Split = Microsoft.VisualBasic.Split(ModiSplit, vbCrLf)
        For j = 0 To UBound(Split) - 1
            ' DXC rows are split on commas, so the first field still starts with 'P|' or 'L|'; for
            ' points, Mid(…, 3) strips it to leave the name.
            Modificatore = Mid(Split(j), 1, 2)
            If Modificatore = "P|" Then

                Dim SplitP As Object = Microsoft.VisualBasic.Split(Split(j), ",")
                Form1.AggiungiPunto(Mid(SplitP(0), 3), Val(SplitP(2)), Val(SplitP(1)), Val(SplitP(3)), SplitP(4))
            End If

            If Modificatore = "L|" Then
                Dim SplitL As Object = Microsoft.VisualBasic.Split(Split(j), ",")
                Form1.AggiungiLinea(Val(SplitL(2)), Val(SplitL(1)), Val(SplitL(3)), Val(SplitL(5)), Val(SplitL(4)), Val(SplitL(6)), SplitL(7))
            End If
        Next
    End If

    ' The centre starts at the lower-left corner of all points, the smallest X and the smallest Y:
    ' points (3000, 5000) and (2900, 5100) give (2900, 5000). An INQUADRAMENTO row replaces it
    ' below.
    CentroX = PuntoX(0)
    CentroY = PuntoY(0)

    For j = 1 To PuntoNumero - 1

        If CentroX > PuntoX(j) Then CentroX = PuntoX(j)
        If CentroY > PuntoY(j) Then CentroY = PuntoY(j)

    Next

    PosBitmapX = CentroX
    PosBitmapY = CentroY

    For j = 0 To UBound(SplitEMP) - 1

        ' X comes from field 3, Y from field 2 and the scale from field 4. With several framing
        ' rows the last one wins, and the values are also kept in the Inquadramento fields.
        If InStr(SplitEMP(j), "|INQUADRAMENTO|") > 0 Then
            NomeModifica = SplitEMP(j)
            Split = Microsoft.VisualBasic.Split(NomeModifica, "|")
            CentroX = Val(Split(3))
            CentroY = Val(Split(2))
            PosBitmapX = CentroX
            PosBitmapY = CentroY
            ScalaImmagine = Val(Split(4))
            InquadramentoX = CentroX
            InquadramentoY = CentroY
            InquadramentoScala = ScalaImmagine
        End If

    Next

    For j = 0 To UBound(SplitEMP) - 1

        ' Any 'L' in a '7|' row, even inside a point name, sends it to the dashed pass instead.
        If Val(SplitEMP(j)) = 7 And InStr(SplitEMP(j), "L") = 0 Then

            Split = Microsoft.VisualBasic.Split(SplitEMP(j), "|")

            ' Field 1 equal to '0' marks a continuation row. Each point found closes the open
            ' segment and opens the next one at the same point, so the polyline goes on from where
            ' the previous row ended.
            If Split(1) = "0" Then

                For i = 2 To UBound(Split) - 2

                    NomeModifica = Split(i)

                    For k = 0 To PuntoNumero - 1

                        If PuntoNome(k) = NomeModifica Then

                            If FabbricatoSiNo = 1 Then
                                LineaFabb2(NumeroFabb) = k
                                NomeLineaFabb(NumeroFabb) = NomeParticella & Str(NumeroFabb)
                                NumeroFabb = NumeroFabb + 1
                                LineaFabb1(NumeroFabb) = LineaFabb2(NumeroFabb - 1)
                            Else
                                Linea2(NumeroLinee) = k
                                NomeLinea(NumeroLinee) = NomeParticella & Str(NumeroLinee)
                                NumeroLinee = NumeroLinee + 1
                                Linea1(NumeroLinee) = Linea2(NumeroLinee - 1)
                            End If

                        End If

                    Next
                Next

            Else

                ' A '+' marks a building, and the parcel name is field UBound - 3. Str gives
                ' positive numbers a leading space, so parcel '123' with 7 segments so far gives
                ' NomeParticella '123 7' and segment names '123 7 7', '123 7 8' and so on.
                If InStr(SplitEMP(j), "+") > 0 Then
                    NomeParticella = Split(UBound(Split) - 3) & Str(NumeroFabb)
                    FabbricatoSiNo = 1
                Else
                    NomeParticella = Split(UBound(Split) - 3) & Str(NumeroLinee)
                    FabbricatoSiNo = 0
                End If

                ' Each neighbouring pair of names from field 2 up to field UBound - 4 becomes one
                ' segment. A name matching no point adds no segment, and an end name matching
                ' several points adds one segment per match.
                For i = 2 To UBound(Split) - 5

                    NomeModifica = Split(i)

                    For k = 0 To PuntoNumero - 1

                        If PuntoNome(k) = NomeModifica Then

                            If FabbricatoSiNo = 1 Then
                                LineaFabb1(NumeroFabb) = k
                                NomeLineaFabb(NumeroFabb) = NomeParticella & Str(NumeroFabb)
                            Else
                                Linea1(NumeroLinee) = k
                                NomeLinea(NumeroLinee) = NomeParticella & Str(NumeroLinee)
                            End If

                        End If

                    Next

                    NomeModifica = Split(i + 1)

                    For k = 0 To PuntoNumero - 1

                        If PuntoNome(k) = NomeModifica Then

                            If FabbricatoSiNo = 1 Then
                                LineaFabb2(NumeroFabb) = k
                                NumeroFabb = NumeroFabb + 1
                            Else
                                Linea2(NumeroLinee) = k
                                NumeroLinee = NumeroLinee + 1
                            End If

                        End If

                    Next

                Next

                ' Seeds the slot after the last segment with its end point and the current name,
                ' so a following '7|0|' row continues this outline under the same parcel.
                If FabbricatoSiNo = 1 Then
                    If NumeroFabb > 0 Then
                        LineaFabb1(NumeroFabb) = LineaFabb2(NumeroFabb - 1)
                        NomeLineaFabb(NumeroFabb) = NomeParticella & Str(NumeroFabb)
                    End If
                Else
                    If NumeroLinee > 0 Then
                        NomeLinea(NumeroLinee) = NomeParticella & Str(NumeroLinee)
                        Linea1(NumeroLinee) = Linea2(NumeroLinee - 1)
                    End If
                End If

            End If

        End If

    Next

    ' Dashed rows follow the same scheme, without names and without the building split. In a
    ' header row the names run up to field UBound - 1.
    For j = 0 To UBound(SplitEMP) - 1

        If Val(SplitEMP(j)) = 7 And InStr(SplitEMP(j), "L") > 0 Then

            Split = Microsoft.VisualBasic.Split(SplitEMP(j), "|")
            If Split(1) = "0" Then

                For i = 2 To UBound(Split) - 2

                    NomeModifica = Split(i)

                    For k = 0 To PuntoNumero - 1

                        If PuntoNome(k) = NomeModifica Then

                            LineaTrat2(NumeroLineeTrat) = k
                            NumeroLineeTrat = NumeroLineeTrat + 1
                            LineaTrat1(NumeroLineeTrat) = LineaTrat2(NumeroLineeTrat - 1)
                        End If

                    Next

                Next

            Else

                For i = 2 To UBound(Split) - 2
                    NomeModifica = Split(i)

                    For k = 0 To PuntoNumero - 1
                        If PuntoNome(k) = NomeModifica Then LineaTrat1(NumeroLineeTrat) = k
                    Next

                    NomeModifica = Split(i + 1)

                    For k = 0 To PuntoNumero - 1
                        If PuntoNome(k) = NomeModifica Then
                            LineaTrat2(NumeroLineeTrat) = k
                            NumeroLineeTrat = NumeroLineeTrat + 1
                        End If
                    Next
                Next

                If NumeroLineeTrat > 0 Then
                    LineaTrat1(NumeroLineeTrat) = LineaTrat2(NumeroLineeTrat - 1)
                End If

            End If

        End If

    Next

    ' ListBox2 becomes a scratch list of 'start end' name pairs taken from fields 2 and 3 of
    ' '6|DISTANZA' rows.
    Form1.ListBox2.Items.Clear()

    For j = 0 To UBound(SplitEMP) - 1

        If (Left(SplitEMP(j), 10) = "6|DISTANZA") Then

            Split = Microsoft.VisualBasic.Split(SplitEMP(j), "|")
            Form1.ListBox2.Items.Add(Split(2) & " " & Split(3))

        End If

    Next

    ' Only neighbouring equal pairs are dropped; the list is not sorted, so a pair repeated
    ' further away stays.
    For j = Form1.ListBox2.Items.Count - 1 To 1 Step -1

        If Form1.ListBox2.Items(j) = Form1.ListBox2.Items(j - 1) Then Form1.ListBox2.Items.RemoveAt(j)

    Next

    Dim a As Integer = 0

    For j = 0 To Form1.ListBox2.Items.Count - 1

        Split = Microsoft.VisualBasic.Split(Form1.ListBox2.Items(j), " ")
        NomeModifica = Split(0)
        ' a counts name hits: 1 for the start name, plus one for each end-name hit. The pair is
        ' kept when a reaches 2, so with unique names only pairs whose two points both exist are
        ' kept.
        a = 0

        For i = 0 To PuntoNumero - 1

            If Trim(PuntoNome(i)) = Trim(NomeModifica) Then Misurate1(NumeroMisurate) = i : a = 1

        Next

        NomeModifica = Split(1)

        For k = 0 To PuntoNumero - 1
            If Trim(PuntoNome(k)) = Trim(NomeModifica) Then
                Misurate2(NumeroMisurate) = k
                a = a + 1
                If a = 2 Then NumeroMisurate = NumeroMisurate + 1
            End If

        Next

    Next


    ' The same steps for '6|SCHEMA' rows fill Schema1 and Schema2.
    Form1.ListBox2.Items.Clear()

    For j = 0 To UBound(SplitEMP) - 1
        If (Left(SplitEMP(j), 8) = "6|SCHEMA") Then
            Split = Microsoft.VisualBasic.Split(SplitEMP(j), "|")
            Form1.ListBox2.Items.Add(Split(2) & " " & Split(3))
        End If
    Next

    For j = Form1.ListBox2.Items.Count - 1 To 1 Step -1
        If Form1.ListBox2.Items(j) = Form1.ListBox2.Items(j - 1) Then Form1.ListBox2.Items.RemoveAt(j)
    Next

    a = 0
    For j = 0 To Form1.ListBox2.Items.Count - 1

        Split = Microsoft.VisualBasic.Split(Form1.ListBox2.Items(j), " ")
        NomeModifica = Split(0)
        a = 0

        For i = 0 To PuntoNumero - 1

            If Trim(PuntoNome(i)) = Trim(NomeModifica) Then
                Schema1(NumeroSchema) = i
                a = 1
            End If
        Next

        NomeModifica = Split(1)

        For k = 0 To PuntoNumero - 1
            If Trim(PuntoNome(k)) = Trim(NomeModifica) Then
                Schema2(NumeroSchema) = k
                a = a + 1
                If a = 2 Then NumeroSchema = NumeroSchema + 1
            End If
        Next

    Next

    Form1.ListBox1.Items.Clear()

    For j = 0 To NumeroLinee - 1

        Form1.ListBox1.Items.Add(NomeLinea(j) & " ")

    Next
    ' The sentinel 'q 1 1' has a key unlike any real name, so the loop below closes the last
    ' parcel when it reaches it. Its own label is left in NParticella at index NumeroParticelle,
    ' outside the counted range.
    Form1.ListBox1.Items.Add("q 1 1")

    NumeroParticelle = 0
    ' Items whose first two words match, the parcel and the count at row start, form one parcel,
    ' including segments from its continuation rows.
    Split = Microsoft.VisualBasic.Split(Form1.ListBox1.Items(0), " ")
    Dim MinX, MinY, MaxX, MaxY As Double
    MinX = PuntoX(Linea1(Val(Split(1))))
    MinY = PuntoY(Linea1(Val(Split(1))))
    MaxX = MinX
    MaxY = MinY
    NParticella(NumeroParticelle) = Split(0)

    For j = 1 To Form1.ListBox1.Items.Count - 1

        Split = Microsoft.VisualBasic.Split(Form1.ListBox1.Items(j), " ")
        NomeModifica = Form1.ListBox1.Items(j)
        Dim Split2 As Object = Microsoft.VisualBasic.Split(Form1.ListBox1.Items(j - 1), " ")

        If Split(0) = Split2(0) And Split(1) = Split2(1) Then

            If MinX > PuntoX(Linea1(Val(Split(2)))) Then MinX = PuntoX(Linea1(Val(Split(2))))
            If MinY > PuntoY(Linea1(Val(Split(2)))) Then MinY = PuntoY(Linea1(Val(Split(2))))
            If MaxX < PuntoX(Linea1(Val(Split(2)))) Then MaxX = PuntoX(Linea1(Val(Split(2))))
            If MaxY < PuntoY(Linea1(Val(Split(2)))) Then MaxY = PuntoY(Linea1(Val(Split(2))))
            NParticella(NumeroParticelle) = Split(0)

        Else

            ' Each label is the centre of the bounding box of the group's segment start points:
            ' starts (0,0), (10,0), (10,10) and (0,10) give (5, 5).
            XParticella(NumeroParticelle) = (MaxX + MinX) / 2
            YParticella(NumeroParticelle) = (MaxY + MinY) / 2
            NumeroParticelle = NumeroParticelle + 1

            MinX = PuntoX(Linea1(Val(Split(2))))
            MinY = PuntoY(Linea1(Val(Split(2))))
            MaxX = MinX
            MaxY = MinY
            NParticella(NumeroParticelle) = Split(0)

        End If

    Next

    'For Fabbricati distaccati -------------------------------------------------------------------------------------------------

    Form1.ListBox1.Items.Clear()

    ' Building outlines go through the same grouping and append to the same label arrays after the
    ' parcels.
    For j = 0 To NumeroFabb - 1
        Form1.ListBox1.Items.Add(NomeLineaFabb(j) & " ")
    Next
    Form1.ListBox1.Items.Add("q 1 1")

    Split = Microsoft.VisualBasic.Split(Form1.ListBox1.Items(0), " ")
    MinX = PuntoX(LineaFabb1(Val(Split(1))))
    MinY = PuntoY(LineaFabb1(Val(Split(1))))
    MaxX = MinX
    MaxY = MinY
    NParticella(NumeroParticelle) = Split(0)

    For j = 1 To Form1.ListBox1.Items.Count - 1
        Split = Microsoft.VisualBasic.Split(Form1.ListBox1.Items(j), " ")
        NomeModifica = Form1.ListBox1.Items(j)
        Dim Split2 As Object = Microsoft.VisualBasic.Split(Form1.ListBox1.Items(j - 1), " ")

        If Split(0) = Split2(0) And Split(1) = Split2(1) Then

            If MinX > PuntoX(LineaFabb1(Val(Split(2)))) Then MinX = PuntoX(LineaFabb1(Val(Split(2))))
            If MinY > PuntoY(LineaFabb1(Val(Split(2)))) Then MinY = PuntoY(LineaFabb1(Val(Split(2))))
            If MaxX < PuntoX(LineaFabb1(Val(Split(2)))) Then MaxX = PuntoX(LineaFabb1(Val(Split(2))))
            If MaxY < PuntoY(LineaFabb1(Val(Split(2)))) Then MaxY = PuntoY(LineaFabb1(Val(Split(2))))
            NParticella(NumeroParticelle) = Split(0)

        Else

            XParticella(NumeroParticelle) = (MaxX + MinX) / 2
            YParticella(NumeroParticelle) = (MaxY + MinY) / 2
            NumeroParticelle = NumeroParticelle + 1

            MinX = PuntoX(LineaFabb1(Val(Split(2))))
            MinY = PuntoY(LineaFabb1(Val(Split(2))))
            MaxX = MinX
            MaxY = MinY
            NParticella(NumeroParticelle) = Split(0)

        End If

    Next

    ' Without a proposal the method ends here; SplitProposta is read only past this point.
    If Proposta = "" Then Exit Sub
    For j = 0 To UBound(SplitProposta) - 1

        ' Proposal points are appended after the original ones. With 120 original points, the
        ' first proposal point gets index 120, so proposal lines can use points from both parts.
        If Val(SplitProposta(j)) = 8 Then
            Split = Microsoft.VisualBasic.Split(SplitProposta(j), "|")
            PuntoNome(PuntoNumero) = Split(1)
            PuntoX(PuntoNumero) = Val(Split(3))
            PuntoY(PuntoNumero) = Val(Split(2))
            PuntoNumero = PuntoNumero + 1
        End If

    Next

    ' NomeParticella is emptied, so continuation rows before the first header row get no name and
    ' stay out of the labels.
    NumeroLineeP = 0
    NomeParticella = ""
    Dim NomeModificaP As String = ""

    For j = 0 To UBound(SplitProposta) - 1

        If Val(SplitProposta(j)) = 7 Then

            Split = Microsoft.VisualBasic.Split(SplitProposta(j), "|")

            ' As in the original extract, an "L" anywhere in the row sends it to the dashed pass
            ' below instead.
            If InStr(SplitProposta(j), "L") = 0 Then

                If Left(SplitProposta(j), 4) = "7|0|" Then

                    For i = 2 To UBound(Split) - 2

                        ' The colour is the field before the last one and is stored for every
                        ' segment of the row.
                        LineaPColore(NumeroLineeP) = Split(UBound(Split) - 1)
                        NomeModifica = Split(i)

                        For k = 0 To PuntoNumero - 1

                            If NomeModifica = PuntoNome(k) Then

                                LineaP2(NumeroLineeP) = k
                                If NomeParticella <> "" Then NomeLineaP(NumeroLineeP) = NomeParticella & Str(NumeroLineeP)
                                NumeroLineeP = NumeroLineeP + 1
                                LineaP1(NumeroLineeP) = LineaP2(NumeroLineeP - 1)

                            End If

                        Next

                    Next

                Else

                    ' In a header row the pairs run from field 2 up to field UBound - 4, and the
                    ' colour is read from field UBound - 4. The name joins fields UBound - 2,
                    ' UBound - 3 and UBound - 1 with hyphens and adds Str of the count: a row
                    ' ending '|a|b|c|d|' with 7 proposal segments gives 'c-b-d 7'.
                    Dim j1 As Integer = 5

                    NomeParticella = Split(UBound(Split) - 2) & "-" & Split(UBound(Split) - 3) & "-" & Split(UBound(Split) - 1) & Str(NumeroLineeP)

                    For i = 2 To UBound(Split) - j1

                        LineaPColore(NumeroLineeP) = Split(UBound(Split) - (j1 - 1))
                        NomeModifica = Split(i)

                        For k = 0 To PuntoNumero - 1
                            If Trim(NomeModifica) = Trim(PuntoNome(k)) Then LineaP1(NumeroLineeP) = k
                        Next

                        NomeModifica = Split(i + 1)

                        For k = 0 To PuntoNumero - 1

                            If NomeModifica = PuntoNome(k) Then

                                LineaP2(NumeroLineeP) = k
                                If NomeParticella <> "" Then NomeLineaP(NumeroLineeP) = NomeParticella & Str(NumeroLineeP)
                                NumeroLineeP = NumeroLineeP + 1
                                LineaP1(NumeroLineeP) = LineaP2(NumeroLineeP - 1)

                            End If

                        Next

                    Next

                End If

            End If

        End If

    Next

    Form1.ListBox1.Items.Clear()

    For j = 0 To NumeroLineeP - 1

        ' Only named segments are listed, each with '|' after the name; Val('7|') still gives 7
        ' when the third word is read below.
        If NomeLineaP(j) <> "" Then Form1.ListBox1.Items.Add(NomeLineaP(j) & "|")

    Next

    ' Dashed proposal rows are added after the list was filled, so they get no label.
    For j = 0 To UBound(SplitProposta) - 1

        If Val(SplitProposta(j)) = 7 And InStr(SplitProposta(j), "L") > 0 Then

            Split = Microsoft.VisualBasic.Split(SplitProposta(j), "|")

            If Left(SplitProposta(j), 4) = "7|0|" Then

                For i = 2 To UBound(Split) - 2

                    LineaPColore(NumeroLineeP) = Split(UBound(Split) - 1)
                    NomeModifica = Split(i)

                    For k = 0 To PuntoNumero - 1
                        If NomeModifica = PuntoNome(k) Then
                            LineaP2(NumeroLineeP) = k
                            NumeroLineeP = NumeroLineeP + 1
                            LineaP1(NumeroLineeP) = LineaP2(NumeroLineeP - 1)
                        End If
                    Next

                Next

            Else

                For i = 2 To UBound(Split) - 2

                    LineaPColore(NumeroLineeP) = Split(UBound(Split) - 1)
                    NomeModifica = Split(i)

                    For k = 0 To PuntoNumero - 1
                        If NomeModifica = PuntoNome(k) Then LineaP1(NumeroLineeP) = k
                    Next

                    NomeModifica = Split(i + 1)

                    For k = 0 To PuntoNumero - 1
                        If NomeModifica = PuntoNome(k) Then
                            LineaP2(NumeroLineeP) = k
                            NumeroLineeP = NumeroLineeP + 1
                            LineaP1(NumeroLineeP) = LineaP2(NumeroLineeP - 1)
                        End If
                    Next

                Next

            End If
        End If
    Next

    Form1.ListBox1.Items.Add("q 1 1")

    ' Proposal labels use the same grouping and sentinel as the original outlines.
    NumeroParticelleP = 0
    Split = Microsoft.VisualBasic.Split(Form1.ListBox1.Items(0), " ")
    MinX = PuntoX(LineaP1(Val(Split(1))))
    MinY = PuntoY(LineaP1(Val(Split(1))))
    MaxX = MinX
    MaxY = MinY
    NParticellaP(NumeroParticelleP) = Split(0)

    For j = 1 To Form1.ListBox1.Items.Count - 1
        Split = Microsoft.VisualBasic.Split(Form1.ListBox1.Items(j), " ")
        NomeModifica = Form1.ListBox1.Items(j)
        Dim Split2 As Object = Microsoft.VisualBasic.Split(Form1.ListBox1.Items(j - 1), " ")

        If Split(0) = Split2(0) And Split(1) = Split2(1) Then

            If MinX > PuntoX(LineaP1(Val(Split(2)))) Then MinX = PuntoX(LineaP1(Val(Split(2))))
            If MinY > PuntoY(LineaP1(Val(Split(2)))) Then MinY = PuntoY(LineaP1(Val(Split(2))))
            If MaxX < PuntoX(LineaP1(Val(Split(2)))) Then MaxX = PuntoX(LineaP1(Val(Split(2))))
            If MaxY < PuntoY(LineaP1(Val(Split(2)))) Then MaxY = PuntoY(LineaP1(Val(Split(2))))
            NParticellaP(NumeroParticelleP) = Split(0)

        Else

            XParticellaP(NumeroParticelleP) = (MaxX + MinX) / 2
            YParticellaP(NumeroParticelleP) = (MaxY + MinY) / 2
            NumeroParticelleP = NumeroParticelleP + 1

            MinX = PuntoX(LineaP1(Val(Split(2))))
            MinY = PuntoY(LineaP1(Val(Split(2))))
            MaxX = MinX
            MaxY = MinY
            NParticellaP(NumeroParticelleP) = Split(0)

        End If

    Next

End Sub

''' <summary>
''' Clears the counts and texts of the open extract and releases its image, unless
''' AzzeraVariabiliSiNo asked to skip one call. Only the counts are reset; array contents stay and
''' are overwritten as new items come in.
''' </summary>
Sub AzzeraVariabili()

    If AzzeraVariabiliSiNo = 0 Then
        NumeroParticelle = 0
        PuntoNumero = 0
        NumeroFabb = 0
        NumeroLinee = 0
        NumeroLineeTrat = 0
        NumeroMisurate = 0
        NumeroSchema = 0
        NumeroLineeTrat = 0
        NumeroLineeP = 0
        MancaImmagine = 0

        EMP = ""
        Proposta = ""

        ' Dispose releases the file behind the image so it can be deleted or replaced; setting
        ' Nothing makes the IsNot Nothing checks in ApriEstratto skip it.
        If BitMap IsNot Nothing Then
            BitMap.Dispose()
            BitMap = Nothing
        End If

        MancaImmagine = 0

        Libretto = ""
        LibrettoSplit.Estratto = ""
        TempNuovoInquadramento = ""
        TempEstrattoScala = ""
    End If

    ' Cleared even when the reset was skipped.
    AzzeraVariabiliSiNo = 0

End Sub

''' <summary>
''' Re-parses the extract after an edit. It clears the counts, calls ComponiEstratto, takes
''' LibrettoSplit.Estratto as the new EMP and runs CaricaEstrattoOriginale, keeping the image and
''' the current centre.
''' </summary>
Sub AzzeraVariabili2()
    NumeroParticelle = 0
    PuntoNumero = 0
    NumeroFabb = 0
    NumeroLinee = 0
    NumeroLineeTrat = 0
    NumeroMisurate = 0
    NumeroSchema = 0
    NumeroLineeTrat = 0
    NumeroLineeP = 0

    EMP = ""
    ' With Proposta empty, CaricaEstrattoOriginale returns before its proposal part.
    Proposta = ""
    ComponiEstratto()
    EMP = LibrettoSplit.Estratto

    ' CaricaEstrattoOriginale resets CentroX and CentroY to the lower-left point or the framing
    ' row; saving them here keeps the view where it was.
    Dim CentX = CentroX
    Dim CentY = CentroY

    CaricaEstrattoOriginale()

    CentroX = CentX
    CentroY = CentY

End Sub

''' <summary>
''' Renumbers every point of the original extract: new names start one above the highest numeric
''' name, and each keeps its old name's last character. It needs SplitEMP and PuntoNome from a
''' CaricaEstrattoOriginale run. Afterwards only EMP and SplitEMP hold the new text and the counts
''' are zero.
''' </summary>
Sub RinumeraPuntiEstratto()
    Dim i As Long
    Dim Commando, LetteraPunto As String
    Dim Temp
    Dim EstrattoTempEMP, Estratto As String
    Dim NomePunto As String = ""

    For i = 0 To PuntoNumero - 1

        ' Val reads the leading digits, so names '12A' and '30B' give 12 and 30, and numbering
        ' starts at 31.
        If Val(NomePunto) < Val(PuntoNome(i)) Then NomePunto = PuntoNome(i)

    Next

    NomePunto = Trim(Str(Val(NomePunto) + 1))

    For i = 0 To UBound(SplitEMP) - 1

        If Val(SplitEMP(i)) = 8 Then
            Temp = Split(SplitEMP(i), "|")
            Commando = Temp(1)
            ' With rows in the order 12A, 30B these become 31A and 32B. Replace runs over the
            ' whole EMP with '|' around the name, so outline rows naming that point change too.
            LetteraPunto = Right(Commando, 1)
            Estratto = "|" & NomePunto & LetteraPunto & "|"
            EMP = Replace(EMP, "|" & Commando & "|", Estratto)
            NomePunto = Trim(Str(Val(NomePunto) + 1))
        End If

    Next

    ' This holds the renamed text. It is kept here because AzzeraVariabili clears EMP.
    EstrattoTempEMP = EMP

    AzzeraVariabili()

    EMP = EstrattoTempEMP
    SplitEMP = Split(EMP, vbCrLf)

End Sub

''' <summary>
''' Deletes Estratto.EMP and Estratto.PNG from CartellaOK_Geo before a new conversion; On Error
''' Resume Next lets a missing or locked file pass without an error.
''' </summary>
Sub EliminaEstrattoInDocumenti()

    On Error Resume Next

    If Dir$(Path.GetFullPath(CartellaOK_Geo & "\Estratto.EMP")) <> "" Then Kill(Path.GetFullPath(CartellaOK_Geo & "\Estratto.EMP"))
    If Dir$(Path.GetFullPath(CartellaOK_Geo & "\Estratto.PNG")) <> "" Then Kill(Path.GetFullPath(CartellaOK_Geo & "\Estratto.PNG"))

End Sub

''' <summary>
''' Builds Estratto.EMP from tab-separated clipboard text, one point per row, using the first row as
''' the framing. It then opens the result like the other converters.
''' </summary>
Sub CreaEstrattodaEXCEL()
    Dim Estratto, Testo, EstrattoTempEMP As String
    Dim TempEstratto

    If Clipboard.ContainsText = False Then
        MsgBox("Gli Appunti non contengono testo!")
        Exit Sub
    End If


    Testo = Clipboard.GetText
    Testo = Replace(Testo, vbTab, "|")
    ' Line ends are reduced to LF before splitting, so text with either CRLF or LF splits into
    ' rows.
    TempEstratto = Split(Replace(Testo, vbCrLf, vbLf), vbLf)

    For i = 0 To UBound(TempEstratto) - 1
        ' Each clipboard row becomes a point row; the second and third columns land in fields 2
        ' and 3 (read back as Y and X). The last element, left empty by the trailing line end of a
        ' spreadsheet copy, is skipped.
        TempEstratto(i) = "8|" & TempEstratto(i)
    Next

    Testo = Join(TempEstratto, vbCrLf)
    ' Fields 2 and 3 of the first row after its '8|' prefix: a first row with 101, 5000 and 3000
    ' in its columns gives '6|INQUADRAMENTO|5000|3000|1|0|0|0|'.
    TempEstratto = Split(TempEstratto(0), "|")

    EstrattoTempEMP = "0|AUTOALLESTITO|0|0|0|0|0|0|0|0|" & vbCrLf & Testo
    EstrattoTempEMP = EstrattoTempEMP & "6|INQUADRAMENTO|" & TempEstratto(2) & "|" & TempEstratto(3) & "|1|0|0|0|" & vbCrLf

    ' The open image is released first, as the other openers do, so the working PNG can be deleted.
    AzzeraVariabili()
    EliminaEstrattoInDocumenti()

    Estratto = Path.GetFullPath(CartellaOK_Geo & "\Estratto.EMP")
    My.Computer.FileSystem.WriteAllText(Estratto, EstrattoTempEMP, False, System.Text.Encoding.ASCII)

    If MsgBox("Vuoi associare una Mappa PNG Georeferenziata?", MsgBoxStyle.YesNo, "Associare Mappa PNG Georefernziata") = MsgBoxResult.Yes Then

        ImportaMappaPNG()

    Else

        Form1.PictureBox5.Image = New Bitmap(1, 1)
        Form1.PictureBox5.Image.Save(Path.GetFullPath(CartellaOK_Geo & "\Estratto.PNG"))

    End If

    ' Estratto is the path written above, so ApriEstratto opens it without a dialog.
    Module1.Commando = Estratto

    ApriEstratto()
    CaricaEstrattoOriginale()
    Zoom_Tutto()

End Sub

''' <summary>
''' Adds the open extract to the drawing as points, lines and one raster entry. Unless a PNG of that
''' name is already in the DALVOLIX archive, it saves the image under TEMP and the EMP text under
''' DALVOLIX.
''' </summary>
Sub Rigenerazione()

    Dim Blocchetto As Long

    ' Points and outlines are appended to the drawing arrays Punto and Linea, each with its own
    ' code. Dashed and proposal lines are not copied, and measured and schema lines are copied
    ' only when MisurateSiNo = 1. Punto grows first, as in AggiungiPunto: ApriEstrattoCSV may have
    ' sized it to its own points.
    If PuntoTot + PuntoNumero > UBound(Punto) Then ReDim Preserve Punto(PuntoTot + PuntoNumero + 10)
    For Blocchetto = 0 To PuntoNumero - 1

        Punto(PuntoTot).Nome = PuntoNome(Blocchetto)
        Punto(PuntoTot).X1 = PuntoX(Blocchetto)
        Punto(PuntoTot).Y1 = PuntoY(Blocchetto)
        Punto(PuntoTot).Descrizione = ""
        Punto(PuntoTot).Codice = "ESTRATTO_NP"
        PuntoTot += 1

    Next

    If MisurateSiNo = 1 Then

        For Blocchetto = 0 To NumeroMisurate - 1

            Linea(LineaTot).X1 = PuntoX(Misurate1(Blocchetto))
            Linea(LineaTot).Y1 = PuntoY(Misurate1(Blocchetto))
            Linea(LineaTot).X2 = PuntoX(Misurate2(Blocchetto))
            Linea(LineaTot).Y2 = PuntoY(Misurate2(Blocchetto))
            Linea(LineaTot).Codice = "ESTRATTO_MI"
            LineaTot += 1

        Next

        For Blocchetto = 0 To NumeroSchema - 1

            Linea(LineaTot).X1 = PuntoX(Schema1(Blocchetto))
            Linea(LineaTot).Y1 = PuntoY(Schema1(Blocchetto))
            Linea(LineaTot).X2 = PuntoX(Schema2(Blocchetto))
            Linea(LineaTot).Y2 = PuntoY(Schema2(Blocchetto))
            Linea(LineaTot).Codice = "ESTRATTO_SC"
            LineaTot += 1

        Next
    End If

    For Blocchetto = 0 To NumeroFabb - 1

        Linea(LineaTot).X1 = PuntoX(LineaFabb1(Blocchetto))
        Linea(LineaTot).Y1 = PuntoY(LineaFabb1(Blocchetto))
        Linea(LineaTot).X2 = PuntoX(LineaFabb2(Blocchetto))
        Linea(LineaTot).Y2 = PuntoY(LineaFabb2(Blocchetto))
        Linea(LineaTot).Codice = "ESTRATTO_FA"
        LineaTot += 1

    Next

    For Blocchetto = 0 To NumeroLinee - 1

        Linea(LineaTot).X1 = PuntoX(Linea1(Blocchetto))
        Linea(LineaTot).Y1 = PuntoY(Linea1(Blocchetto))
        Linea(LineaTot).X2 = PuntoX(Linea2(Blocchetto))
        Linea(LineaTot).Y2 = PuntoY(Linea2(Blocchetto))
        Linea(LineaTot).Codice = "ESTRATTO_PA"
        LineaTot += 1

    Next

    ' Needs an image loaded in BitMap. The clone keeps the raster entry apart from BitMap, which
    ' AzzeraVariabili later disposes.
    PNG(RasterTot).PNGNome = Path.ChangeExtension(NomeEstratto, "PNG")
    PNG(RasterTot).PNGImmagine = BitMap.Clone()
    PNG(RasterTot).XPNG = PosBitmapX
    PNG(RasterTot).YPNG = PosBitmapY
    PNG(RasterTot).ScalaPNG = ScalaImmagine
    PNG(RasterTot).EMP = EMP

    FileRemoto = CartellaOK_Geo & "\TEMP\" & Path.ChangeExtension(NomeEstratto, "PNG")
    ' The archive path uses the first two characters of NomeEstratto as its subfolder.
    FileLocale = CartellaOK_Geo & "\DALVOLIX\" & Mid(NomeEstratto, 1, 2) & "\" & Path.ChangeExtension(NomeEstratto, "PNG")
    ' When a PNG already exists at the archive path, only a message is shown and nothing is
    ' written. In both cases the raster entry is added under the archive name and RasterTot grows
    ' by one.
    If Dir$(FileLocale) <> "" Then
        MsgBox("Estratto esistente in archivio!" & vbCrLf & vbCrLf & FileLocale)
    Else
        PNG(RasterTot).PNGImmagine.Save(Path.GetFullPath(FileRemoto))
        MakeTrasparent()
        My.Computer.FileSystem.WriteAllText(Path.ChangeExtension(FileLocale, "EMP"), PNG(RasterTot).EMP, False, System.Text.Encoding.ASCII)
    End If

    PNG(RasterTot).PNGNome = FileLocale
    RasterTot += 1

End Sub

''' <summary>
''' Asks once to save the edited extract text, and only while SalvaModificheEstrattoSiNo is nonzero.
''' </summary>
Sub SalvaModificheEstratto()

    If SalvaModificheEstrattoSiNo = 0 Then Exit Sub

    If MsgBox("Salvare le modifiche all'Estratto?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
        ' Encoding.ASCII writes each non-ASCII character as "?". The flag stays set if the user
        ' answers No. The text goes to the EMP of the open file, never over its PNG, JPG or TIF.
        My.Computer.FileSystem.WriteAllText(Path.ChangeExtension(NomeEstratto, "EMP"), LibrettoSplit.Estratto, False, System.Text.Encoding.ASCII)
        MsgBox("Salvato " & vbCrLf & vbCrLf & Path.ChangeExtension(NomeEstratto, "EMP"))
        SalvaModificheEstrattoSiNo = 0
    End If

End Sub

End Module
