Imports System.Threading

''' <summary>
''' The Info reports: the text goes to OK_Geo\TEMP (and to the clipboard where the code puts it) and
''' opens in the Notepad stand-in, which writes to NOTEPAD_LOG the file it shows. Then the Desktop
''' shortcut.
''' </summary>
Public Class ProveReport

    ' Parcels 125 and 126 share the border P3-P9-P4 (two sides, run in opposite directions); 127
    ' touches 126 only at point P5. Q1 is 9 cm from PF01, Q2 11 cm from P8.
    Const EMP_ADIACENTI As String =
        "8|PF01|1000.000|2000.000|101|" & vbCrLf &
        "8|P2|1000.000|2040.000|1|" & vbCrLf &
        "8|P3|1030.000|2040.000|1|" & vbCrLf &
        "8|P9|1030.000|2020.000|1|" & vbCrLf &
        "8|P4|1030.000|2000.000|1|" & vbCrLf &
        "8|P5|1060.000|2040.000|1|" & vbCrLf &
        "8|P6|1060.000|2000.000|1|" & vbCrLf &
        "8|P7|1090.000|2080.000|1|" & vbCrLf &
        "8|P8|1060.000|2080.000|1|" & vbCrLf &
        "8|Q1|1000.000|2000.090|1|" & vbCrLf &
        "8|Q2|1060.000|2080.110|1|" & vbCrLf &
        "7|6|PF01|P2|P3|P9|P4|PF01|NC|125|125|1200|" & vbCrLf &
        "7|6|P4|P9|P3|P5|P6|P4|NC|126|126|1200|" & vbCrLf &
        "7|4|P5|P7|P8|P5|NC|127|127|600|" & vbCrLf

    ''' <summary>
    ''' GetTempFileName creates the file empty, so Aperto can treat any text in it as the path that
    ''' the program started as Notepad has written.
    ''' </summary>
    Private ReadOnly Traccia As String = Path.GetTempFileName()

    Sub New()
        ' The variable is set for the whole process, so programs started from here inherit it;
        ' xUnit builds a new instance for each test, so each test gets its own empty log.
        Environment.SetEnvironmentVariable("NOTEPAD_LOG", Traccia)
    End Sub

    ''' <summary>The file the Notepad stand-in opened, waited for up to 10 s.</summary>
    Private Function Aperto() As String
        ' The log is written by another process, so this polls: 100 tries of 100 ms each, leaving
        ' early as soon as any text appears.
        For I = 1 To 100
            If File.ReadAllText(Traccia) <> "" Then Exit For
            Thread.Sleep(100)
        Next
        ' Trim drops the line end the writer adds, so the result compares equal to a bare path.
        Return File.ReadAllText(Traccia).Trim()
    End Function

    Private Function Temp(Nome As String) As String
        ' The expected path uses forward slashes, and the comparison with Aperto only matches in
        ' that form; File.ReadAllText accepts it as well.
        Return Cartella.Replace("\", "/") & "/TEMP/" & Nome
    End Function

    Private Sub Apri(Testo As String)
        ' The written extract's path goes into Commando, so clicking the open item loads that file
        ' instead of asking for one.
        Module1.Commando = ScriviEstratto(Testo)
        Principale.ToolStripMenuItem2.PerformClick()
    End Sub

    <Fact>
    Sub AreeGraficheSGScriveLeAreeNegliAppuntiEInINFO()
        Dim Testo As String = Nothing
        Esegui(Sub()
                   Apri(EMP_PROVA)
                   ' With no new contours, the report ends at the "-" line; the next test shows
                   ' what follows that line when TempNuoviContorni holds rows.
                   TempNuoviContorni = ""
                   Principale.ToolStripMenuItem25.PerformClick()
                   Testo = Clipboard.GetText()
               End Sub)
        Assert.Equal("125" & vbTab & vbTab & "1200" & vbCrLf & "+7" & vbTab & vbTab & "100" & vbCrLf & "-" & vbCrLf, Testo)
        ' The clipboard text and INFO.TXT must be the same, and INFO.TXT must be the file that is
        ' opened.
        Assert.Equal(Testo, File.ReadAllText(Temp("INFO.TXT")))
        Assert.Equal(Temp("INFO.TXT"), Aperto())
    End Sub

    <Fact>
    Sub AreeGraficheSGFiltraCateneLineeEAggiungeProposteENuoviContorni()
        Dim Testo As String = Nothing
        Esegui(Sub()
                   ' Of these three rows only parcel 10 reaches the report: the row whose count is
                   ' 0 and the row that runs through L1 are left out.
                   EMP = "7|0|A|B|A|" & vbCrLf & "7|3|A|B|A|NC|10|10|50|" & vbCrLf & "7|3|A|L1|A|NC|11|11|60|" & vbCrLf
                   ' When the two names differ, both are listed: "12A", then "12", then the area
                   ' 70. Parcel 10 has equal names, so its second column stays empty.
                   Proposta = "7|3|A|B|A|NC|12|12A|70|" & vbCrLf
                   ' Rows after the "-" line have only name and area ("13", tab, "80"), and this
                   ' contour is kept even though it runs through L1.
                   TempNuoviContorni = "7|3|L1|B|L1|NC|13|13|80|" & vbCrLf
                   Principale.ToolStripMenuItem25.PerformClick()
                   Testo = Clipboard.GetText()
               End Sub)
        Assert.Equal("10" & vbTab & vbTab & "50" & vbCrLf & "12A" & vbTab & "12" & vbTab & "70" & vbCrLf & "-" & vbCrLf & "13" & vbTab & "80" & vbCrLf, Testo)
    End Sub

    <Fact>
    Sub AreeParticelleSNSRElencaSoloLeRighePARTICELLA()
        Dim Testo As String = Nothing
        Esegui(Sub()
                   ' The added PARTICELLA row's fields come out joined by tabs. The two area
                   ' fields get "SN=" and "SG=" and padding, and the trailing "|" gives a final
                   ' empty field.
                   Apri(EMP_PROVA & "6|PARTICELLA|125|NC|1|1180|1200|SN|" & vbCrLf)
                   Principale.AreeToolStripMenuItem1.PerformClick()
                   Testo = Clipboard.GetText()
               End Sub)
        Assert.Equal(Join({"6", "PARTICELLA", "125", "NC", "1", "SN=1180   ", "SG=1200   ", "SN", ""}, vbTab) & vbCrLf, Testo)
        Assert.Equal(Testo, File.ReadAllText(Temp("INFO.TXT")))
        Assert.Equal(Temp("INFO.TXT"), Aperto())
    End Sub

    <Fact>
    Sub AreeParticelleSenzaParticelleAvvisaONonScriveNulla()
        Dim Avvisi As Integer
        Esegui(Sub()
                   ' INFO.TXT is deleted first, so the last assertion shows that neither click
                   ' wrote it.
                   File.Delete(Temp("INFO.TXT"))
                   ' With no extract loaded, the first click must warn once, and the handler
                   ' answers OK. The second click, on an extract without PARTICELLA rows, must
                   ' show nothing, which is why Avvisi ends at 1.
                   SplitEMP = Nothing
                   Rispondi(New Action(Of Form)(Sub(f)
                                                    Avvisi += 1
                                                    f.DialogResult = DialogResult.OK
                                                End Sub))
                   Principale.AreeToolStripMenuItem1.PerformClick()
                   Apri(EMP_PROVA)
                   Principale.AreeToolStripMenuItem1.PerformClick()
               End Sub)
        Assert.Equal(1, Avvisi)
        Assert.False(File.Exists(Temp("INFO.TXT")))
    End Sub

    <Fact>
    Sub ElencoPuntiScriveIPuntiOrdinatiPerNome()
        Esegui(Sub()
                   ' The point list is emptied so that only the two points added below are listed.
                   ArchivioEntita.PuntoTot = 0
                   Principale.AggiungiPunto("10", 1.5, 2.25, 3, "B")
                   Principale.AggiungiPunto("9", 4, 5, 6, "A")
                   ' The command runs through its Tag and EseguiComandoTAG rather than through a
                   ' click.
                   Principale.ComandoTAG = Principale.ElencoPuntiToolStripMenuItem.Tag
                   Principale.EseguiComandoTAG()
               End Sub)
        ' "9" comes before "10", so the sort is by number, not by text. Each name is right-aligned
        ' to 14 characters (13 + 1, 12 + 2). The second coordinate is printed first, then the
        ' first and the third, each with three decimals, then the code.
        Assert.Equal(Space(13) & "9 5.000 4.000 6.000 A" & vbCrLf & Space(12) & "10 2.250 1.500 3.000 B" & vbCrLf, File.ReadAllText(Temp("INFO_ElencoPunti.TXT")))
        Assert.Equal(Temp("INFO_ElencoPunti.TXT"), Aperto())
    End Sub

    <Fact>
    Sub PuntiViciniElencaLeCoppieSottoI10cm()
        Esegui(Sub()
                   Apri(EMP_ADIACENTI)
                   Principale.PuntiViciniToolStripMenuItem.PerformClick()
               End Sub)
        ' PF01-Q1 is 2000.090 - 2000.000 = 0.090 apart and is listed; P8-Q2 is 0.110 apart, over
        ' the threshold, and is not listed.
        Assert.Equal("Ricerca Punti Vicini < 10 cm" & vbCrLf & vbCrLf & "PF01-Q1 = 0.090" & vbCrLf, File.ReadAllText(Temp("INFO.TXT")))
        Assert.Equal(Temp("INFO.TXT"), Aperto())
    End Sub

    <Fact>
    Sub VerificaParticelleAdiacentiElencaUnaVoltaLeCoppieConUnLatoComune()
        Esegui(Sub()
                   Apri(EMP_ADIACENTI)
                   Principale.ParticelleAdiacentiToolStripMenuItem.PerformClick()
               End Sub)
        ' The two shared sides give a single "125-126" line, and the single shared point P5 gives
        ' no line for 127.
        Assert.Equal("Verifica Particelle Adiacenti" & vbCrLf & vbCrLf & "125-126" & vbCrLf, File.ReadAllText(Temp("INFO.TXT")))
        Assert.Equal(Temp("INFO.TXT"), Aperto())
    End Sub

    <Fact>
    Sub AggiungimiAlDesktopScriveIlCollegamentoAlProgramma()
        ' Under Mono the Desktop is $HOME/Desktop, which a new user folder does not have yet.
        Dim Desktop = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
        ' CreateDirectory does nothing when the folder already exists, so this is harmless on
        ' Windows.
        Directory.CreateDirectory(Desktop)
        Dim Programma As String = Nothing
        Esegui(Sub()
                   Principale.ToolStripButton32.PerformClick()
                   Programma = Application.ExecutablePath
               End Sub)
        ' The shortcut file is expected to hold, as plain text, the path of the running program.
        Assert.Equal(Programma, File.ReadAllText(Path.Combine(Desktop, "Anteprima Grafica.lnk")))
    End Sub

End Class
