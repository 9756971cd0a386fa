Imports System.Net.Sockets

''' <summary>
''' The DALVOLIX window against the two test servers on 127.0.0.1 (ports from tests/App.config):
''' stubs/archivio/archivio.py on a copy of the data folder and pyftpdlib on the same copy.
''' </summary>
Public Class ProveDalvolix
    Implements IDisposable

    ''' <summary>
    ''' A private copy of the data folder served by both servers. Tests add files to it, and Dispose
    ''' deletes it.
    ''' </summary>
    Private ReadOnly Web As String = Path.Combine(Path.GetTempPath(), "archivio" & Guid.NewGuid.ToString("N"))
    ''' <summary>
    ''' Started server processes. Ferma stops them, both at Dispose and in the test that needs the
    ''' servers down.
    ''' </summary>
    Private ReadOnly Servitori As New List(Of Process)
    ''' <summary>
    ''' Message texts collected by Annota. Tests use Single() on it, so exactly one message is
    ''' expected.
    ''' </summary>
    Private ReadOnly Messaggi As New List(Of String)

    Sub New()
        ' The path goes four levels up from the test output folder to the repository's
        ' stubs/archivio.
        Dim Stubs = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../stubs/archivio"))
        FileIO.FileSystem.CopyDirectory(Path.Combine(Stubs, "dati"), Web)
        ' The archive stub on port 38741 and the FTP server on 38742 share the one copy. The FTP
        ' server allows writes (-w) for the given user.
        Avvia(Path.Combine(Stubs, "archivio.py") & " 38741 " & Web, 38741)
        Avvia("-m pyftpdlib -i 127.0.0.1 -p 38742 -w -u dalvolix -P prova -d " & Web, 38742)
        ' Removing the local DALVOLIX folder makes each test start with an empty archive.
        Esegui(Sub() If Directory.Exists(Cartella & "/DALVOLIX") Then Directory.Delete(Cartella & "/DALVOLIX", True))
    End Sub

    Private Sub Avvia(Argomenti As String, Porta As Integer)
        Servitori.Add(Process.Start(New ProcessStartInfo("/usr/bin/python3", Argomenti) With {.UseShellExecute = False, .RedirectStandardError = True}))
        ' This polls the port every 100 ms, up to 100 times (about 10 s), and returns at the first
        ' connection that succeeds. If none does, the loop just ends and the error shows up in the
        ' test.
        For i = 1 To 100
            Try
                Using New TcpClient("127.0.0.1", Porta)
                End Using
                Return
            Catch ex As SocketException
                Threading.Thread.Sleep(100)
            End Try
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The servers are stopped first, so they are no longer serving files from the folder that
        ' is deleted last.
        Ferma()
        Esegui(Sub() OK_GeoVisualizzaAnteprima.My.MyProject.Forms.DALVOLIX.Dispose())
        Directory.Delete(Web, True)
    End Sub

    Private Sub Ferma()
        For Each P In Servitori
            ' Processes that already exited are skipped. WaitForExit makes sure each one is gone
            ' before the caller carries on.
            If Not P.HasExited Then P.Kill() : P.WaitForExit()
        Next
    End Sub

    ''' <summary>A file of the web server or of the local archive, a copy of the test PNG.</summary>
    Private Sub Metti(Dove As String, Nome As String)
        Directory.CreateDirectory(Dove)
        ' Every file placed is the one test PNG under another name. An existing file is
        ' overwritten.
        File.Copy(Path.Combine(Web, "PD", "PD_12345_F1_INTERO.PNG"), Path.Combine(Dove, Nome), True)
    End Sub

    ''' <summary>Opens the window via the menu and picks province PD.</summary>
    Private Function Apri() As DALVOLIX
        Principale.DALVOLIXWebArchiveToolStripMenuItem.PerformClick()
        Dim F = OK_GeoVisualizzaAnteprima.My.MyProject.Forms.DALVOLIX
        ' Selecting the province fills the image and code lists.
        F.ListaCartelle.SelectedItem = "PD"
        Return F
    End Function

    ''' <summary>An answer that notes the message box's text and closes it.</summary>
    Private Function Annota() As Action(Of Form)
        Return LeggiMessaggio(AddressOf Messaggi.Add)
    End Function

    ''' <summary>A list's items in order (the local list comes in disk order).</summary>
    Private Function Voci(L As ListBox) As String
        ' Sorting makes the comparison independent of the order each list was filled in.
        Return String.Join(",", L.Items.Cast(Of String).OrderBy(Function(V) V))
    End Function

    <Fact>
    Sub AperturaElencaLeProvinceECreaLeCartelleLocali()
        Esegui(Sub()
                   Principale.DALVOLIXWebArchiveToolStripMenuItem.PerformClick()
                   Dim F = OK_GeoVisualizzaAnteprima.My.MyProject.Forms.DALVOLIX
                   Assert.Equal("PD", Voci(F.ListaCartelle))
                   ' Opening creates the local province folders, 107 of them, even though only PD
                   ' is served.
                   Assert.Equal(107, Directory.GetDirectories(Cartella & "/DALVOLIX").Length)
                   Assert.True(Directory.Exists(Cartella & "/DALVOLIX/PD"))
               End Sub)
    End Sub

    <Fact>
    Sub ProvinciaElencaWebArchivioSoloLocaliECodici()
        Metti(Web & "/PD", "PD_67890_F2.PNG")
        Metti(Web & "/PD", "PD_12345_F3.PNG")
        Esegui(Sub()
                   Metti(Cartella & "/DALVOLIX/PD", "PD_12345_F1_INTERO.PNG")
                   Metti(Cartella & "/DALVOLIX/PD", "PD_99999_F9.PNG")
                   File.WriteAllText(Cartella & "/DALVOLIX/PD/PD_99999_F9.EMP", "")
                   Dim F = Apri()
                   ' The web folder has INTERO, which comes from the data copy, plus F2 and F3.
                   ' ListBox2 holds the local archive, ListBox3 the local images missing from the
                   ' web, and ListBox4 the distinct codes found in the web names.
                   Assert.Equal("PD_12345_F1_INTERO.PNG,PD_12345_F3.PNG,PD_67890_F2.PNG", Voci(F.ListaImmagini))
                   Assert.Equal("PD_12345_F1_INTERO.PNG,PD_99999_F9.PNG", Voci(F.ListBox2))
                   Assert.Equal("PD_99999_F9.PNG", Voci(F.ListBox3))
                   Assert.Equal("12345,67890", Voci(F.ListBox4))
                   Assert.Equal("Mappe WeB : 3 Archivio : 2", F.ToolStripLabel1.Text)
               End Sub)
    End Sub

    <Fact>
    Sub ImmagineCaricaPNGedEMPSenzaRigheDitta()
        Metti(Web & "/PD", "PD_67890_F2.PNG")
        Esegui(Sub()
                   Dim F = Apri()
                   ' Item 0 is INTERO, whose EMP is on the server. PosBitmapX 1990 matches the X
                   ' in its INQUADRAMENTO row.
                   F.ListaImmagini.SelectedIndex = 0
                   Assert.Equal(1, Module1.MancaImmagine)
                   Assert.Equal(120, Module1.BitMap.Width)
                   Assert.DoesNotContain("DITTA", Module1.EMP)
                   Assert.Contains("6|INQUADRAMENTO|", Module1.EMP)
                   Assert.Equal(8, Module1.PuntoNumero)
                   Assert.Equal(4, Module1.NumeroFabb)
                   Assert.Equal(1990.0, Module1.PosBitmapX)
                   ' An image whose EMP is missing: the message, and nothing of the previous extract.
                   Rispondi(Annota())
                   F.ListaImmagini.SelectedItem = "PD_67890_F2.PNG"
                   Assert.StartsWith("Errore durante il download del file di testo:", Messaggi.Single())
                   Assert.Equal(0, Module1.PuntoNumero)
                   ' The toolbar's close button clears the drawing as closing the window does.
                   F.ToolStripButton3.PerformClick()
                   Assert.True(F.IsDisposed)
                   Assert.Equal(0, Module1.MancaImmagine)
               End Sub)
    End Sub

    <Fact>
    Sub CodiceFiltraLElenco()
        Metti(Web & "/PD", "PD_67890_F2.PNG")
        Esegui(Sub()
                   Dim F = Apri()
                   ' Setting the item does not filter by itself. The list's Click is raised so the
                   ' filter runs.
                   F.ListBox4.SelectedItem = "67890"
                   Evento(F.ListBox4, "OnClick", EventArgs.Empty)
                   Assert.Equal("PD_67890_F2.PNG", Voci(F.ListaImmagini))
               End Sub)
    End Sub

    <Fact>
    Sub InteroTieneSoloGliInteri()
        Metti(Web & "/PD", "PD_67890_F2.PNG")
        ' The lower-case "_intero" is kept too, so the match on INTERO ignores case.
        Metti(Web & "/PD", "PD_67890_F3_intero.PNG")
        Esegui(Sub()
                   Dim F = Apri()
                   F.ToolStripButton6.PerformClick()
                   Assert.Equal("PD_12345_F1_INTERO.PNG,PD_67890_F3_intero.PNG", Voci(F.ListaImmagini))
               End Sub)
    End Sub

    <Fact>
    Sub CopiaArchiviaLEstrattoEAvvisaSeGiaPresente()
        Esegui(Sub()
                   Dim F = Apri()
                   Dim Raster = RasterTot
                   F.ListaImmagini.SelectedIndex = 0
                   ' This downloads the PNG into TEMP and the EMP into the local archive without
                   ' its DITTA rows, adding one raster.
                   F.ToolStripButton2.PerformClick()
                   Dim Locale = Cartella & "/DALVOLIX/PD/PD_12345_F1_INTERO"
                   Assert.True(File.Exists(Cartella & "/TEMP/PD_12345_F1_INTERO.PNG"))
                   Assert.DoesNotContain("DITTA", File.ReadAllText(Locale & ".EMP"))
                   Assert.Contains("8|PF01|", File.ReadAllText(Locale & ".EMP"))
                   Assert.Equal(Raster + 1, RasterTot)

                   File.Delete(Locale & ".EMP")
                   Metti(Cartella & "/DALVOLIX/PD", "PD_12345_F1_INTERO.PNG")
                   ' Going through -1 makes the next selection of item 0 a real change, so the
                   ' image loads again.
                   F.ListaImmagini.SelectedIndex = -1
                   F.ListaImmagini.SelectedIndex = 0
                   Rispondi(Annota())
                   ' With the PNG already archived, the copy stops after the message and writes no
                   ' EMP. RasterTot still goes up by one.
                   F.ToolStripButton2.PerformClick()
                   Assert.StartsWith("Estratto esistente in archivio!", Messaggi.Single())
                   Assert.False(File.Exists(Locale & ".EMP"))
                   Assert.Equal(Raster + 2, RasterTot)
               End Sub)
    End Sub

    <Fact>
    Sub RifareAzzeraIlDisegno()
        Esegui(Sub()
                   Metti(Cartella & "/DALVOLIX/PD", "PD_99999_F9.PNG")
                   Dim F = Apri()
                   F.ListaImmagini.SelectedIndex = 0
                   F.ToolStripButton2.PerformClick()
                   ' ToolStripButton7 clears rasters, points, the image and the local list.
                   F.ToolStripButton7.PerformClick()
                   Assert.Equal(0, RasterTot)
                   Assert.Equal(0, Module1.PuntoNumero)
                   Assert.Equal(0, PuntoTot)
                   Assert.Equal(0, Module1.MancaImmagine)
                   Assert.Equal(0, F.ListBox2.Items.Count)
               End Sub)
    End Sub

    <Fact>
    Sub AllineaArchivioCaricaISoloLocaliConLoroEMP()
        ' A province listed by its full name: the local folder has its first two letters.
        Directory.CreateDirectory(Web & "/PDPADOVA")
        Esegui(Sub()
                   Metti(Cartella & "/DALVOLIX/PD", "PD_99999_F9.PNG")
                   File.WriteAllText(Cartella & "/DALVOLIX/PD/PD_99999_F9.EMP", "8|P1|1|2|1|" & vbCrLf)
                   Dim F = Apri()
                   ' Folder PDPADOVA exists only on the server. The local files come from its
                   ' first two letters, PD.
                   F.ListaCartelle.SelectedItem = "PDPADOVA"
                   Rispondi(Annota())
                   ' This uploads the local images missing from the web, each with its EMP, byte
                   ' for byte.
                   F.ToolStripButton5.PerformClick()
                   Assert.Equal("Fatto!", Messaggi.Single())
                   Assert.Equal(File.ReadAllBytes(Cartella & "/DALVOLIX/PD/PD_99999_F9.PNG"), File.ReadAllBytes(Web & "/PDPADOVA/PD_99999_F9.PNG"))
                   Assert.Equal("8|P1|1|2|1|" & vbCrLf, File.ReadAllText(Web & "/PDPADOVA/PD_99999_F9.EMP"))
               End Sub)
    End Sub

    <Fact>
    Sub ServerFermoMostraLErroreELaFinestraResta()
        ' Both servers are stopped before the window opens, so the first download fails.
        Ferma()
        Esegui(Sub()
                   Rispondi(Annota())
                   Principale.DALVOLIXWebArchiveToolStripMenuItem.PerformClick()
                   Dim F = OK_GeoVisualizzaAnteprima.My.MyProject.Forms.DALVOLIX
                   Assert.StartsWith("Errore durante il download della pagina:", Messaggi.Single())
                   Assert.Equal(0, F.ListaCartelle.Items.Count)
                   Assert.True(F.Visible)
               End Sub)
    End Sub

End Class
