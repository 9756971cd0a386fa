' Handles toolbar and menu commands that are named by a tag string, and writes text reports about
' the loaded points and lines. Each handler copies its control's Tag into ComandoTAG and calls
' EseguiComandoTAG. That method either flips a display flag and redraws, or arms an interactive
' mode by setting Comando_Disegno and putting a prompt in Label1, for later clicks on the drawing
' to complete. A pipe-delimited file of points and lines is loaded through AggiungiPunto and
' AggiungiLinea, which fill the Punto and Linea arrays. The reports go to text files in the TEMP
' folder under CartellaOK_Geo and are opened in Notepad.
Partial Public Class Form1

    ''' <summary>
    ''' Each point becomes one line: its name right-aligned in 14 characters, then Y, X and Z with
    ''' three decimals, then its description. The 15 spaces plus Strings.Right pad short names and
    ''' keep only the last 14 characters of longer ones. For example, name "12" becomes 12 spaces
    ''' followed by "12". The lines are then sorted as text, so the padding decides the order.
    ''' </summary>
    Public Sub ElencaPunti()
        Dim I As Long
        Dim V As Long
        Dim Elenco As New List(Of String)
        For I = 0 To ArchivioEntita.PuntoTot - 1
            Elenco.Add(Strings.Right("               " & ArchivioEntita.Punto(I).Nome, 14) & " " & Replace(Format(ArchivioEntita.Punto(I).Y1, "###########0.000") & " " & Format(ArchivioEntita.Punto(I).X1, "###########0.000") & " " & Format(ArchivioEntita.Punto(I).Z1, "###########0.000"), ",", ".") & " " & ArchivioEntita.Punto(I).Descrizione)
        Next I
        Elenco.Sort()
        Dim NomeFile As String
        Dim Testo As String
        ' Lines are joined with CRLF, and the last line also ends with one.
        For V = 0 To Elenco.Count - 1
            Testo = Testo & Elenco(V) & vbCrLf
        Next V
        ' Format follows the current culture, which may use a comma as the decimal separator: the
        ' coordinates above get dots, and a description keeps its commas.
        ' The file is overwritten each time. ASCII encoding turns any non-ASCII character into
        ' "?".
        My.Computer.FileSystem.WriteAllText(CartellaOK_Geo & "\TEMP\INFO_ElencoPunti.TXT", Testo, False, System.Text.Encoding.ASCII)
        NomeFile = CartellaOK_Geo & "\TEMP\INFO_ElencoPunti.TXT"
        ' Notepad is started by name only, while the two reports below start it from the system
        ' folder path.
        Process.Start("NOTEPAD.EXE", NomeFile)
    End Sub
    ''' <summary>
    ''' UCase makes the tag match case-insensitive, and an unknown tag does nothing. Interactive
    ''' commands first set PuntiSiNo to 1 so points are drawn and can be picked, then redraw, then
    ''' set Comando_Disegno. Toggles turn -1 into 1 and any other value into -1, so a flag that
    ''' starts at 0 becomes -1 on the first toggle.
    ''' </summary>
    Public Sub EseguiComandoTAG()
        Select Case UCase(ComandoTAG)
            Case "INFO_AREA"
                ' The Gauss coordinate lists are emptied so a new area starts with no vertices.
                Pregeo.ListaGaussx.Clear()
                Pregeo.ListaGaussy.Clear()
                Configura.PuntiSiNo = 1
                ' AntiAliasing is set before Ridisegna2 here, so this redraw already uses -1.
                Module1.AntiAliasing = -1
                Ridisegna2()
                Comando_Disegno = Info_Area
                Label1.Text = "Info Area" & vbCrLf & "Seleziona Punto"
                Label1.Visible = True
            Case "SCALA_GRAFICA2"
                Configura.PuntiSiNo = 1
                Module1.AntiAliasing = -1
                Ridisegna2()
                Comando_Disegno = Scala_Grafica2
                Label1.Text = "Scala Grafica" & vbCrLf & "Primo Punto"
                Label1.Visible = True
            Case "PUNTOSQUADRO"
                Configura.PuntiSiNo = 1
                Ridisegna2()
                Comando_Disegno = Punto_Squadro
                Label1.Text = "Punto Squadro" & vbCrLf & "Primo Punto"
                Label1.Visible = True
            Case "PUNTOALLINEATO"
                Configura.PuntiSiNo = 1
                Ridisegna2()
                Comando_Disegno = Punto_Allineato
                Label1.Text = "Punto Allineato" & vbCrLf & "Primo Punto"
                Label1.Visible = True
            Case "SPOSTARASTER2P"
                Configura.PuntiSiNo = 1
                Ridisegna2()
                Comando_Disegno = Sposta_Raster2p
                Label1.Text = "Dal Punto ..." & vbCrLf & "Primo Punto"
                Label1.Visible = True
            Case "PUNTOMEDIO"
                Configura.PuntiSiNo = 1
                Ridisegna2()
                Comando_Disegno = Punto_Medio
                Label1.Text = "Punto Medio" & vbCrLf & "Primo Punto"
                Label1.Visible = True
            Case "DISEGNA_PUNTO_SU_CONTORNO"
                Configura.PuntiSiNo = 1
                Ridisegna2()
                Comando_Disegno = Disegno_Punto_SU_Contorno
                Label1.Text = "Punto su Contorno" & vbCrLf & "Primo Punto"
                Label1.Visible = True
            Case "ELIMINA_PUNTO_ESTRATTO"
                Configura.PuntiSiNo = 1
                Ridisegna2()
                Comando_Disegno = Elimina_Punto_Estratto
                Label1.Text = "Elimina Punto Estratto" & vbCrLf & "Indica il Punto"
                Label1.Visible = True
            Case "SPOSTAPUNTOESTRATTO"
                Configura.PuntiSiNo = 1
                Ridisegna2()
                Comando_Disegno = SpostaPuntoEstratto
                Label1.Text = "Sposta Punto Estratto" & vbCrLf & "Dal Punto ..."
                Label1.Visible = True
            Case "ELENCOPUNTI"
                ElencaPunti()
            Case "INFODISTANZA"
                Configura.PuntiSiNo = 1
                Ridisegna2()
                Comando_Disegno = Info_Distanza2P
                Label1.Text = "Info Distanza 2p" & vbCrLf & "Primo Punto"
                Label1.Visible = True
            Case "CORNICE"
                Configura.PuntiSiNo = 1
                Ridisegna2()
                Comando_Disegno = Cornice
                Label1.Text = "Cornice" & vbCrLf & "Primo Punto"
                Label1.Visible = True
                ' Here AntiAliasing is set after Ridisegna2, so the redraw just done still used
                ' the previous value.
                Module1.AntiAliasing = -1
            Case "CORNICE2"
                Configura.PuntiSiNo = 1
                Ridisegna2()
                Comando_Disegno = Cornice2
                Label1.Text = "Cornice" & vbCrLf & "Primo Punto"
                Label1.Visible = True
                Module1.AntiAliasing = -1
            Case "INFOPUNTO"
                Configura.PuntiSiNo = 1
                Ridisegna2()
                Comando_Disegno = Info_Punto
                Label1.Text = "Info Punto" & vbCrLf & "Indica il Punto"
                Label1.Visible = True
            Case "INFOPUNTO1"
                Configura.PuntiSiNo = 1
                Ridisegna2()
                Comando_Disegno = Info_Punto1
                Label1.Text = "INQUADRAMENTO" & vbCrLf & "Indica Incrocio Parametratura Nota:"
                Label1.Visible = True
            Case "PUNTISINO"
                If Configura.PuntiSiNo = -1 Then
                    Configura.PuntiSiNo = 1
                Else
                    Configura.PuntiSiNo = -1
                End If
                Ridisegna2()
            Case "MAPPASINO"
                If MappaSino = -1 Then
                    MappaSino = 1
                Else
                    MappaSino = -1
                End If
                Ridisegna2()
            Case "ESTRATTOSINO"
                If EstrattoSiNo = -1 Then
                    EstrattoSiNo = 1
                Else
                    EstrattoSiNo = -1
                End If
                Ridisegna2()
            Case "MISURATESINO"
                If MisurateSiNo = -1 Then
                    MisurateSiNo = 1
                Else
                    MisurateSiNo = -1
                End If
                Ridisegna2()
            Case "PROPOSTASINO"
                If PropostaSiNo = -1 Then
                    PropostaSiNo = 1
                Else
                    PropostaSiNo = -1
                End If
                Ridisegna2()
            Case "ANTIALIASING"
                If AntiAliasing = -1 Then
                    AntiAliasing = 1
                Else
                    AntiAliasing = -1
                End If
                Ridisegna2()
            Case "DISEGNAPUNTOESTRATTO"
                Configura.PuntiSiNo = 1
                Ridisegna2()
                Comando_Disegno = Disegna_Punto_Estratto
                Label1.Text = "Disegna Punto Estratto" & vbCrLf & "Indica il Punto"
                Label1.Visible = True
            Case "DISEGNAPUNTOTOP"
                ' The dialog reports through ContinuaSiNo. A value of -1 cancels, clears
                ' Comando_Disegno and returns without a redraw. This command does not force
                ' PuntiSiNo to 1.
                NomePunto.ShowDialog()
                If ContinuaSiNo = -1 Then
                    Comando_Disegno = 0
                    Exit Sub
                End If
                Ridisegna2()
                Comando_Disegno = Disegno_Punto_Top
                Label1.Text = "Disegna Punto" & vbCrLf & "Indica il Punto " & Str(Configura.NuovoNomePunto) & vbCrLf & Configura.NuovaDescrizione
                Label1.Visible = True
            Case "DISEGNACONTORNO"
                Configura.PuntiSiNo = 1
                Ridisegna2()
                ' Val reads a leading number with a dot as the decimal point and gives 0 for text
                ' that is not a number.
                Intorno = Val(ToolStripTextBox1.Text)
                Comando_Disegno = Disegna_Particella
                Label1.Text = "Disegna Contorno" & vbCrLf & "Indica un Punto"
                Label1.Visible = True
            Case "INTORNOMENO"
                ' Str writes the scaled value back with a dot, so Val can read it again. The steps
                ' do not undo each other: 10 becomes 8 after INTORNOMENO and 9.6 after INTORNOPIU.
                Intorno = Intorno * 0.8
                ToolStripTextBox1.Text = Str(Intorno)
                Ridisegna2()
            Case "INTORNOPIU"
                Intorno = Intorno * 1.2
                ToolStripTextBox1.Text = Str(Intorno)
                Ridisegna2()
            Case "CONTORNOMAPPA"
                If ContornoMappa = -1 Then
                    ContornoMappa = 1
                Else
                    ContornoMappa = -1
                End If
                Ridisegna2()
            Case "INGOMBRODISEGNO"
                ' The drawing limits are recomputed only when this display is turned on.
                If Module1.IngombroDisegno = -1 Then
                    Module1.IngombroDisegno = 1
                    CalcolaLimitiDisegno()
                Else
                    Module1.IngombroDisegno = -1
                End If
                Ridisegna2()
            Case "MOSTRAAREEPARTICELLE"
                ' PropostaSiNo is set to 1 in both branches, so the proposal layer is always shown
                ' afterwards. Only MostraNomeProposta alternates, and any value other than 0
                ' becomes 0.
                If Module1.MostraNomeProposta = 0 Then
                    Module1.PropostaSiNo = 1
                    MostraNomeProposta = 1
                Else
                    Module1.PropostaSiNo = 1
                    MostraNomeProposta = 0
                End If
                Ridisegna2()
        End Select
    End Sub
    Private Sub ToolStripButton22_Click(sender As Object, e As EventArgs) Handles ToolStripButton22.Click
        ' Tag is an Object and is converted to a string when it is assigned to ComandoTAG.
        ComandoTAG = ToolStripButton22.Tag
        EseguiComandoTAG()
    End Sub
    ''' <summary>
    ''' Records are split on "|" and chosen by their first field, matched case-sensitively. A "P"
    ''' record holds the name, Y, X, Z and description. An "L" record holds Y1, X1, Z1, Y2, X2, Z2
    ''' and a layer. For example, "P|12|5000.5|1000.25|10|Vertex" adds point "12" with X=1000.25 and
    ''' Y=5000.5. A P or L record with too few fields raises an index error. Val ignores any
    ''' trailing non-numeric text.
    ''' </summary>
    Private Sub ToolStripMenuItem22_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem22.Click
        Dim Stringa As String
        Dim Riga As Object
        Dim Pezzo As Object
        Dim I As Long
        Dim X1 As Double
        Dim Y1 As Double
        Dim Z1 As Double
        Dim NomePunto As String
        Dim Descrizione As String
        Dim X2 As Double
        Dim Y2 As Double
        Dim Z2 As Double
        Dim Layer As String
        Dim OpenFileDialog1 As New OpenFileDialog
        OpenFileDialog1.Title = "Indica il File da Caricare"
        OpenFileDialog1.Filter = "TeamGeo file (*.TEAMGEO.TMG)|*.TEAMGEO.TMG"
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            NomeDelFile = OpenFileDialog1.FileName
        Else
            Exit Sub
        End If
        ' The drawing is cleared only once a file is chosen, so a cancelled dialog keeps it.
        AzzeraVariabili()
        Stringa = My.Computer.FileSystem.ReadAllText(NomeDelFile)
        Riga = Split(Stringa, vbCrLf)
        ' The last record loads with or without a CRLF after it; the empty element that a trailing
        ' CRLF leaves matches no record type.
        For I = 0 To UBound(Riga)
            Pezzo = Split(Riga(I), "|")
            Select Case Pezzo(0)
                Case "P"
                    NomePunto = Trim(Pezzo(1))
                    X1 = Val(Pezzo(3))
                    Y1 = Val(Pezzo(2))
                    Z1 = Val(Pezzo(4))
                    Descrizione = Trim(Pezzo(5))
                    AggiungiPunto(NomePunto, X1, Y1, Z1, Descrizione)
                Case "L"
                    X1 = Val(Pezzo(2))
                    Y1 = Val(Pezzo(1))
                    Z1 = Val(Pezzo(3))
                    X2 = Val(Pezzo(5))
                    Y2 = Val(Pezzo(4))
                    Z2 = Val(Pezzo(6))
                    Layer = Trim(Pezzo(7))
                    AggiungiLinea(X1, Y1, Z1, X2, Y2, Z2, Layer)
            End Select
        Next I
        ' The view is zoomed to fit the newly loaded entities.
        Zoom_Tutto()
    End Sub
    ''' <summary>
    ''' PuntoTot is both the point count and the next free index. The array grows by 10 once fewer
    ''' than 10 slots are left beyond PuntoTot, and this happens before the write, so the index
    ''' stays within bounds. For example, with UBound 19 the array grows to 29 when PuntoTot reaches
    ''' 10.
    ''' </summary>
    Public Sub AggiungiPunto(N As String, X1 As Double, Y1 As Double, z1 As Double, D As String)
        If PuntoTot > UBound(Punto) - 10 Then
            ReDim Preserve Punto(UBound(Punto) + 10)
        End If
        Punto(PuntoTot).Nome = N
        Punto(PuntoTot).X1 = X1
        Punto(PuntoTot).Y1 = Y1
        Punto(PuntoTot).Z1 = z1
        Punto(PuntoTot).Descrizione = D
        PuntoTot = PuntoTot + 1
    End Sub
    ''' <summary>
    ''' Works like AggiungiPunto, with LineaTot and Linea. The last parameter is stored as the
    ''' line's Codice, which the loader fills with the layer.
    ''' </summary>
    Public Sub AggiungiLinea(X1 As Double, Y1 As Double, Z1 As Double, X2 As Double, Y2 As Double, Z2 As Double, D As String)
        If LineaTot > UBound(Linea) - 10 Then
            ReDim Preserve Linea(UBound(Linea) + 10)
        End If
        Linea(LineaTot).X1 = X1
        Linea(LineaTot).Y1 = Y1
        Linea(LineaTot).Z1 = Z1
        Linea(LineaTot).X2 = X2
        Linea(LineaTot).Y2 = Y2
        Linea(LineaTot).Z2 = Z2
        Linea(LineaTot).Codice = D
        LineaTot = LineaTot + 1
    End Sub
    Private Sub ElencoPuntiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ElencoPuntiToolStripMenuItem.Click
        ComandoTAG = ElencoPuntiToolStripMenuItem.Tag
        EseguiComandoTAG()
    End Sub
    Private Sub PuntoToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles PuntoToolStripMenuItem3.Click
        ComandoTAG = PuntoToolStripMenuItem3.Tag
        EseguiComandoTAG()
    End Sub
    Private Sub ToolStripDropDownButton2_Click(sender As Object, e As EventArgs) Handles ToolStripDropDownButton2.Click
    End Sub
    Private Sub PuntoMedioToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PuntoMedioToolStripMenuItem.Click
        ComandoTAG = PuntoMedioToolStripMenuItem.Tag
        EseguiComandoTAG()
    End Sub
    Private Sub PuntoAllineatoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PuntoAllineatoToolStripMenuItem.Click
        ComandoTAG = PuntoAllineatoToolStripMenuItem.Tag
        EseguiComandoTAG()
    End Sub
    Private Sub PuntoSquadroToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PuntoSquadroToolStripMenuItem.Click
        ComandoTAG = PuntoSquadroToolStripMenuItem.Tag
        EseguiComandoTAG()
    End Sub
    Private Sub PuntiViciniToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PuntiViciniToolStripMenuItem.Click
        PuntiViciniEstratto()
    End Sub
    ''' <summary>
    ''' Every pair of points is compared once, with M always greater than N. Only the plan distance
    ''' counts, and Z is ignored. A pair is listed when the distance is strictly below 0.1: points
    ''' (0,0) and (0.06,0.08) are exactly 0.1 apart and are not listed. This reads the PuntoX,
    ''' PuntoY and PuntoNome arrays counted by PuntoNumero, not the Punto records that AggiungiPunto
    ''' fills. With fewer than two points, only the heading is written.
    ''' </summary>
    Sub PuntiViciniEstratto()
        Dim N As Long
        Dim M As Long
        Dim D As Double
        Dim Stringa As String
        Dim NomeFile As String
        Stringa = "Ricerca Punti Vicini < 10 cm" & vbCrLf & vbCrLf
        For N = 0 To PuntoNumero - 2
            For M = N + 1 To PuntoNumero - 1
                D = Math.Sqrt((PuntoX(N) - PuntoX(M)) ^ 2 + (PuntoY(N) - PuntoY(M)) ^ 2)
                If D < 0.1 Then
                    Stringa = Stringa & PuntoNome(N) & "-" & PuntoNome(M) & " = " & Replace(Format(D, "####0.000"), ",", ".") & vbCrLf
                End If
            Next M
        Next N
        ' This report and the adjacency report both overwrite the same INFO.TXT.
        My.Computer.FileSystem.WriteAllText(CartellaOK_Geo & "\TEMP\INFO.TXT", Stringa, False, System.Text.Encoding.ASCII)
        NomeFile = CartellaOK_Geo & "\TEMP\INFO.TXT"
        Dim CartellaSystem As String = Environment.GetFolderPath(Environment.SpecialFolder.System)
        Process.Start(CartellaSystem & "\NOTEPAD.EXE", NomeFile)
    End Sub
    Private Sub ParticelleAdiacentiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ParticelleAdiacentiToolStripMenuItem.Click
        VerificaParticelleAdiacenti()
    End Sub
    ''' <summary>
    ''' Linea1 and Linea2 hold the two end points of each side. The text before the first space of
    ''' NomeLinea is taken as the parcel's name. For example, a side of "101 …" joining points 7 and
    ''' 9 and a side of "102 …" joining 9 and 7 give "101-102".
    ''' </summary>
    Sub VerificaParticelleAdiacenti()
        Dim N As Long
        Dim M As Long
        Dim Coppia As String
        Dim Stringa As String
        Dim NomeFile As String
        Stringa = "Verifica Particelle Adiacenti" & vbCrLf & vbCrLf
        ' Two parcels are adjacent when a side of one joins the same two points as a side of the
        ' other, in either direction. Each pair is written once.
        For N = 0 To NumeroLinee - 2
            For M = N + 1 To NumeroLinee - 1
                If (Linea1(N) = Linea1(M) And Linea2(N) = Linea2(M)) Or (Linea1(N) = Linea2(M) And Linea2(N) = Linea1(M)) Then
                    Coppia = Split(NomeLinea(N), " ")(0) & "-" & Split(NomeLinea(M), " ")(0)
                    ' Sides of the same parcel are skipped. The duplicate test searches for the
                    ' pair between CRLFs, and the heading ends with CRLF, so even the first pair
                    ' can be found. The test matches the exact "N-M" text only.
                    If Split(NomeLinea(N), " ")(0) <> Split(NomeLinea(M), " ")(0) And InStr(Stringa, vbCrLf & Coppia & vbCrLf) = 0 Then Stringa = Stringa & Coppia & vbCrLf
                End If
            Next M
        Next N
        My.Computer.FileSystem.WriteAllText(CartellaOK_Geo & "\TEMP\INFO.TXT", Stringa, False, System.Text.Encoding.ASCII)
        NomeFile = CartellaOK_Geo & "\TEMP\INFO.TXT"
        Dim CartellaSystem As String = Environment.GetFolderPath(Environment.SpecialFolder.System)
        ' The system folder path is used so that Notepad is started from that folder.
        Process.Start(CartellaSystem & "\NOTEPAD.EXE", NomeFile)
    End Sub
End Class
