
''' <summary>
''' The drawing commands: armed from the menu, each left click on the PictureBox goes through
''' PictureBox1_MouseDown to EseguiClick. The view is fixed at Scala 1 with the top left corner
''' at (1900, 1100), so pixel (X - 1900, 1100 - Y) is point (X, Y).
''' </summary>
Public Class ProveComandi

    ''' <summary>
    ''' Text of the last message box answered through Leggi. Tests clear nothing between reads, so
    ''' each assertion reads the text of the message box that was answered most recently.
    ''' </summary>
    Private Letto As String

    ''' <summary>
    ''' Opens Testo through the real menu path: the file name goes into Module1.Commando and
    ''' ToolStripMenuItem2 loads it. The steps after it undo what an earlier test may have left
    ''' behind. They stop any armed command, empty the Temp buffers that SalvaModifiche would write,
    ''' and set a known view. Later tests read the opened file back through Principale.Text.
    ''' </summary>
    Private Function Apri(Optional Testo As String = EMP_PROVA) As String
        Dim Nome = ScriviEstratto(Testo)
        Module1.Commando = Nome
        Principale.ToolStripMenuItem2.PerformClick()
        InterrompiComando()
        ' Clearing the buffers matters: SalvaModificheScriveLeRigheNuove fills them by hand, and
        ' leftovers would be written into the next extract.
        TempNuoviPunti = "" : TempNuoviContorni = "" : TempNuovoInquadramento = "" : TempEstrattoScala = ""
        ' Intorno 4 gives a snap radius of 2, as IlRaggioDiAggancioEMetaIntorno checks.
        Intorno = 4
        ' This is set after the open, so it replaces whatever view the load chose and keeps the
        ' pixel mapping in the class summary true.
        Scala = 1 : CentroX = 1900 : CentroY = 1100
        Return Nome
    End Function

    Private Sub Clic(X As Double, Y As Double)
        ' Turns a map point into a PictureBox pixel with the current view. For example, (2020,
        ' 1050) at Scala 1 becomes pixel ((2020-1900)*1, (1100-1050)*1) = (120, 50). CInt rounds
        ' to the nearest integer.
        Evento(Principale.PictureBox1, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, CInt((X - CentroX) * Scala), CInt((CentroY - Y) * Scala), 0))
    End Sub

    ''' <summary>Answers OK to the next MsgBox and keeps its text in Letto.</summary>
    Private Function Leggi() As Action(Of Form)
        Return LeggiMessaggio(Sub(t) Letto = t)
    End Function

    ''' <summary>
    ''' Searches only the first PuntoNumero slots, so spare entries past the count are ignored. It
    ''' returns -1 if the name is absent.
    ''' </summary>
    Private Function Indice(Nome As String) As Integer
        Return Array.IndexOf(PuntoNome, Nome, 0, PuntoNumero)
    End Function

    ''' <summary>
    ''' Punti holds X,Y pairs, so its length must be even. The last click must close the outline,
    ''' which is why Form3 is expected to be open afterwards. Nome is then typed as the parcel name
    ''' and confirmed.
    ''' </summary>
    Private Sub Contorno(Nome As String, ParamArray Punti() As Double)
        For I = 0 To UBound(Punti) Step 2
            Clic(Punti(I), Punti(I + 1))
        Next
        Dim F = OK_GeoVisualizzaAnteprima.My.MyProject.Forms.Form3
        Assert.True(F.Visible)
        F.TextBox1.Text = Nome
        F.Button1.PerformClick()
    End Sub

    <Fact>
    Sub InserisciPuntoAggiungePuntoPercentoESalvaLaRiga8()
        Esegui(Sub()
                   Apri()
                   Principale.DisegnaPuntoToolStripMenuItem.PerformClick()
                   Clic(2020, 1050)
                   ' The extract starts with 8 points, so the new one goes in slot 8 with the next
                   ' free number and a %.
                   Assert.Equal("9%", PuntoNome(8))
                   Assert.Equal(2020.0, PuntoX(8))
                   ' In the saved row Y comes before X: 1050 is Y and 2020 is X.
                   Assert.Contains("8|9%|1050.000|2020.000|" & vbCrLf, File.ReadAllText(Principale.Text))
                   Rispondi(Leggi())
                   ' (2040, 1001) is 1 from P2 at (2040, 1000), within the radius of 2. It adds
                   ' nothing and the count stays at 9.
                   Clic(2040, 1001)
                   Assert.Contains("Punto ESistente", Letto)
                   Assert.Equal(9, PuntoNumero)
                   ' Opened as its PNG, the extract's rows go to the EMP beside it and the PNG stays.
                   Dim Nome = Apri()
                   ' The PNG path is opened this time. The assertions show the row going into the
                   ' EMP with the same name and the bitmap left unchanged.
                   Module1.Commando = Path.ChangeExtension(Nome, "PNG")
                   Principale.ToolStripMenuItem2.PerformClick()
                   Scala = 1 : CentroX = 1900 : CentroY = 1100
                   Principale.DisegnaPuntoToolStripMenuItem.PerformClick()
                   Clic(2020, 1060)
                   Assert.Contains("8|9%|1060.000|2020.000|" & vbCrLf, File.ReadAllText(Nome))
                   Using B As New Bitmap(Path.ChangeExtension(Nome, "PNG"))
                       Assert.Equal(120, B.Width)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Sub IlRaggioDiAggancioEMetaIntorno()
        Esegui(Sub()
                   Apri()
                   Principale.DisegnaPuntoToolStripMenuItem.PerformClick()
                   Rispondi(MsgBoxResult.Ok)
                   ' The distance from P2 is sqrt(1²+1²) ≈ 1.41, which is 2 or less, so it snaps
                   ' and no point is added.
                   Clic(2041, 1001)
                   Assert.Equal(8, PuntoNumero)
                   ' The distance is sqrt(2²+1²) ≈ 2.24, which is over 2, so point 9 is created at
                   ' slot 8.
                   Clic(2042, 1001)
                   Assert.Equal(9, PuntoNumero)
                   ' The outline snaps by the same rule: within 2 the existing point, beyond it a new one.
                   Principale.ToolStripTextBox1.Text = "4"
                   Principale.DisegnaContornoToolStripMenuItem.PerformClick()
                   ' This is 1.41 from PF01 (slot 0), so the outline starts on it. (2000, 1022) is
                   ' 8 from the nearest point, so it adds slot 9.
                   Clic(2001, 1001)
                   Clic(2000, 1022)
                   Assert.Equal(2, NumeroAnteprimaContorno)
                   Assert.Equal(0, AnteprimaContorno(0))
                   Assert.Equal(9, AnteprimaContorno(1))
                   Assert.Equal(10, PuntoNumero)
               End Sub)
    End Sub

    <Fact>
    Sub InserisciPuntoSuContornoLoMetteSulLatoInOgniRiga7()
        Esegui(Sub()
                   Apri(EMP_PROVA & "7|3|P3|P2|F1|L|" & vbCrLf)
                   Principale.ToolStripMenuItem19.PerformClick()
                   ' The first two clicks pick the side P2 (2040,1000) and P3 (2040,1030). The
                   ' third click places the point.
                   Clic(2040, 1000)
                   Clic(2040, 1030)
                   Assert.Contains("Nuovo Punto", Principale.Label1.Text)
                   ' (2043, 1012) lands on the side at X 2040 and keeps Y 1012. Both rows holding
                   ' P2 next to P3 get 9% between them, whichever way they run. Their counts go
                   ' from 5 to 6 and from 3 to 4.
                   Clic(2043, 1012)
                   Dim Testo = File.ReadAllText(Principale.Text)
                   Assert.Contains("8|9%|1012.000|2040.000|" & vbCrLf, Testo)
                   Assert.Contains("7|6|PF01|P2|9%|P3|P4|PF01|NC|125|125|1200|", Testo)
                   Assert.Contains("7|4|P3|9%|P2|F1|L|", Testo)
                   Assert.Equal(5, NumeroLinee)
                   Assert.Contains("Primo Punto", Principale.Label1.Text)
               End Sub)
    End Sub

    <Fact>
    Sub SpostaPuntoEstrattoCambiaLaRiga8EIContorniLoSeguono()
        Esegui(Sub()
                   Apri()
                   Principale.ToolStripMenuItem20.PerformClick()
                   ' The first click picks P3 at (2040, 1030). The second gives its new place. The
                   ' row keeps its trailing field.
                   Clic(2040, 1030)
                   Clic(2050, 1035)
                   Assert.Contains("8|P3|1035.000|2050.000|1|", File.ReadAllText(Principale.Text))
                   Dim P3 = Indice("P3")
                   Assert.Equal(2050.0, PuntoX(P3))
                   Assert.Equal(4, NumeroLinee)
                   ' The lines point at P3 by its index, so they follow the move and no line is
                   ' added or removed.
                   Assert.True(Array.IndexOf(Linea2, P3, 0, NumeroLinee) >= 0)
               End Sub)
    End Sub

    <Fact>
    Sub VettorizzaChiudeIlContornoNominaLaParticellaESalvaLaRiga7()
        Esegui(Sub()
                   Apri()
                   Principale.ToolStripTextBox1.Text = "4"
                   Principale.DisegnaContornoToolStripMenuItem.PerformClick()
                   Dim Linee = NumeroLinee
                   ' The vertices are P2, a new 9% at (2060,1000), a new 10% at (2060,1030), P3,
                   ' and P2 again, which closes the outline. The area is 20×30 = 600. The first
                   ' vertex is stored again as the last, giving 5 entries, and each side adds one
                   ' line.
                   Contorno("130", 2040, 1000, 2060, 1000, 2060, 1030, 2040, 1030, 2040, 1000)
                   Dim Testo = File.ReadAllText(Principale.Text)
                   Assert.Contains("8|9%|1000.000|2060.000|", Testo)
                   Assert.Contains("8|10%|1030.000|2060.000|", Testo)
                   Assert.Contains("7|5|P2|9%|10%|P3|P2|NC|130|130|600|", Testo)
                   Assert.Equal(Linee + 4, NumeroLinee)
                   Assert.True(Array.IndexOf(NParticella, "130", 0, NumeroParticelle) >= 0)
                   Assert.StartsWith("130 ", NomeLinea(NumeroLinee - 1))
                   Assert.Equal(0, NumeroAnteprimaContorno)
                   ' A name with "+" is a building.
                   Dim Fabb = NumeroFabb
                   ' The vertices are 9%, 11% at (2070,1000) and 12% at (2070,1010), back to 9%.
                   ' The area is ½·10·10 = 50, and each of the three sides counts as a building
                   ' line.
                   Contorno("+8", 2060, 1000, 2070, 1000, 2070, 1010, 2060, 1000)
                   Assert.Equal(Fabb + 3, NumeroFabb)
                   Assert.Contains("7|4|9%|11%|12%|9%|NC|+8|+8|50|", File.ReadAllText(Principale.Text))
               End Sub)
    End Sub

    <Fact>
    Sub IlContornoSiChiudeSoloSulPrimoPuntoELAreaNonDipendeDalContornoPrima()
        Esegui(Sub()
                   Apri()
                   Principale.ToolStripTextBox1.Text = "4"
                   Principale.DisegnaContornoToolStripMenuItem.PerformClick()
                   Contorno("130", 2040, 1000, 2060, 1000, 2060, 1030, 2040, 1030, 2040, 1000)
                   ' Revisiting any vertex but the first does not close.
                   Clic(2040, 1030) : Clic(2040, 1000) : Clic(2000, 1030) : Clic(2040, 1000)
                   ' The clicks visit P3, P2, P4 and P2 again. Only a return to P3, the first
                   ' vertex, would close, so there are 4 preview vertices and no naming dialog.
                   Assert.Equal(4, NumeroAnteprimaContorno)
                   Assert.False(OK_GeoVisualizzaAnteprima.My.MyProject.Forms.Form3.Visible)
                   Principale.ToolStripButton8.PerformClick()
                   Principale.DisegnaContornoToolStripMenuItem.PerformClick()
                   ' ToolStripButton8 cleared the open outline. P3, P2, P4 back to P3 gives a
                   ' triangle of ½·30·40 = 600, which matches the first outline's area.
                   Contorno("131", 2040, 1030, 2040, 1000, 2000, 1030, 2040, 1030)
                   Assert.Contains("7|4|P3|P2|P4|P3|NC|131|131|600|", File.ReadAllText(Principale.Text))
               End Sub)
    End Sub

    <Fact>
    Sub EliminaPuntoToglieSoloIPuntiPercentoConILoroRiferimenti()
        Esegui(Sub()
                   ' The extract gets a % point at (2020,1000) and places it after PF01 in the
                   ' parcel row, whose count rises to 6.
                   Apri(Replace(EMP_PROVA, "7|5|PF01|", "8|9%|1000.000|2020.000|1|" & vbCrLf & "7|6|PF01|9%|"))
                   Principale.ToolStripMenuItem23.PerformClick()
                   Rispondi(Leggi())
                   ' P2 is not a % point: the click only brings up a message naming it, and the
                   ' count stays at 9.
                   Clic(2040, 1000)
                   Assert.Contains("P2", Letto)
                   Assert.Equal(9, PuntoNumero)
                   ' Deleting 9% removes its row 8 and every reference to it in the row 7 entries.
                   ' The parcel row's count drops back to 5.
                   Clic(2020, 1000)
                   Dim Testo = File.ReadAllText(Principale.Text)
                   Assert.DoesNotContain("9%", Testo)
                   Assert.Contains("7|5|PF01|P2|P3|P4|PF01|NC|125|125|1200|", Testo)
                   Assert.Equal(8, PuntoNumero)
                   Assert.Equal(4, NumeroLinee)
               End Sub)
    End Sub

    <Fact>
    Sub AnnullaERipristinaPassanoPerGliStatiSalvati()
        Esegui(Sub()
                   Apri()
                   ' Opening starts the undo states at index 0, and each edit moves the index up
                   ' by one.
                   Assert.Equal(0, StatiAnnullaIndice)
                   Principale.DisegnaPuntoToolStripMenuItem.PerformClick()
                   Clic(2020, 1050)
                   Assert.Equal(1, StatiAnnullaIndice)
                   Principale.AnnullaToolStripMenuItem.PerformClick()
                   Assert.Equal(0, StatiAnnullaIndice)
                   Assert.Equal(8, PuntoNumero)
                   ' ToolStripMenuItem21 redoes the point that was undone.
                   Principale.ToolStripMenuItem21.PerformClick()
                   Assert.Equal(9, PuntoNumero)
                   Principale.AnnullaToolStripMenuItem.PerformClick()
                   Rispondi(Leggi())
                   ' With the index already at 0, Annulla only shows "Ciucco!" and changes
                   ' nothing.
                   Principale.AnnullaToolStripMenuItem.PerformClick()
                   Assert.Equal("Ciucco!", Letto)
                   Assert.Equal(0, StatiAnnullaIndice)
                   ' An edit after Annulla takes the place of the undone state.
                   Clic(2020, 1060)
                   Assert.Equal(1, StatiAnnullaIndice)
                   Assert.Contains("1060.000", StatiAnnulla(1))
               End Sub)
    End Sub

    <Fact>
    Sub SalvaModificheScriveLeRigheNuove()
        Esegui(Sub()
                   Apri()
                   ' The buffers are filled by hand to show that saving writes out their rows and
                   ' then empties them. The existing INQUADRAMENTO row stays as it is.
                   TempNuoviPunti = "8|77%|1005.000|2005.000|" & vbCrLf
                   TempNuoviContorni = "7|4|PF01|77%|P2|PF01|NC|9|9|20|" & vbCrLf
                   Principale.SalvaModificheToolStripMenuItem.PerformClick()
                   Dim Testo = File.ReadAllText(Principale.Text)
                   Assert.Contains("8|77%|1005.000|2005.000|" & vbCrLf, Testo)
                   Assert.Contains("7|4|PF01|77%|P2|PF01|NC|9|9|20|" & vbCrLf, Testo)
                   Assert.Contains("6|INQUADRAMENTO|1040.000|1990.000|0.5|0|0|0|", Testo)
                   Assert.Equal("", TempNuoviPunti)
               End Sub)
    End Sub

    <Fact>
    Sub InterrompiComandoTogliComandoRichiestaEContornoInCorso()
        Esegui(Sub()
                   Apri()
                   Principale.DisegnaContornoToolStripMenuItem.PerformClick()
                   ' One vertex is clicked so there is an outline in progress for the interrupt to
                   ' clear.
                   Clic(2040, 1000)
                   Principale.ToolStripButton8.PerformClick()
                   Assert.Equal(0, Comando_Disegno)
                   Assert.False(Principale.Label1.Visible)
                   Assert.Equal(0, NumeroAnteprimaContorno)
                   ' With no command armed, a click on empty ground must add no point.
                   Clic(2080, 1080)
                   Assert.Equal(8, PuntoNumero)
               End Sub)
    End Sub

    <Fact>
    Sub InfoDistanzaMostraEAggiungeLaRigaADistanze()
        Esegui(Sub()
                   Apri()
                   Dim Lista = Path.Combine(Cartella, "TEMP", "DISTANZE.TXT")
                   ' An entry already in the file checks that the new distance is appended and
                   ' nothing is overwritten.
                   File.WriteAllText(Lista, "A-B = 1.000" & vbCrLf)
                   Principale.DistanzaToolStripMenuItem1.PerformClick()
                   ' This is 1 from PF01, within the snap radius. The label then asks for the
                   ' second point.
                   Clic(2001, 1000)
                   Assert.Contains("Secondo Punto", Principale.Label1.Text)
                   Rispondi(Leggi())
                   ' This is 1 from P3 at (2040,1030). The distance PF01–P3 is sqrt(40²+30²) = 50.
                   Clic(2040, 1029)
                   Assert.Equal("PF01-P3 = 50.000", Letto)
                   Assert.Equal("A-B = 1.000" & vbCrLf & "PF01-P3 = 50.000" & vbCrLf, File.ReadAllText(Lista))
               End Sub)
    End Sub

    <Fact>
    Sub InfoAreaChiudeSulPrimoPuntoConLaFormulaDiGauss()
        Esegui(Sub()
                   Apri()
                   Principale.ToolStripMenuItem24.PerformClick()
                   ' The clicks are PF01, P2 and P3. Each vertex adds an entry to
                   ' Pregeo.ListaGaussx.
                   Clic(2000, 1000) : Clic(2040, 1000) : Clic(2040, 1030)
                   Assert.Equal(3, Pregeo.ListaGaussx.Count)
                   Rispondi(Leggi())
                   ' Coming back within snap radius of the first vertex closes the polygon. The
                   ' triangle's area is ½·40·30 = 600, and the list is emptied.
                   Clic(2001, 1001)
                   Assert.Equal("Area = 600.00", Letto)
                   Assert.Equal(0, Pregeo.ListaGaussx.Count)
               End Sub)
    End Sub

    <Fact>
    Sub InfoPuntoEMisurateDaUnPF()
        Esegui(Sub()
                   Apri()
                   Principale.PuntoToolStripMenuItem2.PerformClick()
                   Rispondi(Leggi())
                   ' This is 1 and 2 units from P3 (2040,1030), yet it still finds P3. E in the
                   ' report is the X coordinate.
                   Clic(2039, 1028)
                   Assert.Contains("P3", Letto)
                   Assert.Contains("E 2040.000", Letto)
                   Principale.MisurateDaUnPFToolStripMenuItem.PerformClick()
                   Rispondi(Leggi())
                   ' The click picks PF01. The report lists distances from it, including 50 to P3.
                   Clic(2001, 1001)
                   Assert.Contains("PF01-P3 = 50.000", Letto)
               End Sub)
    End Sub

    <Fact>
    Sub DisegnaPuntoChiedeIlNomeEAggiungeIlPunto()
        Esegui(Sub()
                   Apri()
                   ' PuntoTot counts the Punto array, which is separate from the extract's
                   ' PuntoNumero. It is set to 0 so the new points start at slot 0.
                   PuntoTot = 0
                   ' With no answer the name is cancelled: no command, the click adds nothing.
                   Principale.PuntoToolStripMenuItem3.PerformClick()
                   Clic(2020, 1050)
                   Assert.Equal(0, PuntoTot)
                   ' The queued answer fills the NomePunto dialog that the next menu click opens.
                   Rispondi(New Action(Of Form)(Sub(f)
                                                    CType(f, NomePunto).TextBox1.Text = "51"
                                                    CType(f, NomePunto).TextBox2.Text = "Picchetto"
                                                    f.DialogResult = DialogResult.OK
                                                End Sub))
                   Principale.PuntoToolStripMenuItem3.PerformClick()
                   Clic(2020, 1050)
                   Assert.Equal(1, PuntoTot)
                   Assert.Equal("51", Punto(0).Nome)
                   Assert.Equal("Picchetto", Punto(0).Descrizione)
                   Assert.Equal(1050.0, Punto(0).Y1)
                   ' The next name is proposed even with a single point.
                   Assert.Equal(52, Val(Configura.NuovoNomePunto))
               End Sub)
    End Sub

    <Fact>
    Sub PuntoMedioAllineatoESquadroDopoDuePunti()
        Esegui(Sub()
                   Apri()
                   PuntoTot = 0
                   Principale.PuntoMedioToolStripMenuItem.PerformClick()
                   Clic(2000, 1000)
                   ' This answers the name prompt raised by the second click. The midpoint of
                   ' (2000,1000) and (2040,1030) is (2020,1015).
                   Rispondi("60")
                   Clic(2040, 1030)
                   Assert.Equal(1, PuntoTot)
                   Assert.Equal(2020.0, Punto(0).X1)
                   Assert.Equal(1015.0, Punto(0).Y1)
                   Principale.PuntoAllineatoToolStripMenuItem.PerformClick()
                   Clic(2000, 1000)
                   ' This gives the name and a distance of 10 from (2000,1000) toward (2040,1000),
                   ' which lands at X 2010.
                   Rispondi("61", "10")
                   Clic(2040, 1000)
                   Assert.Equal(2010.0, Punto(1).X1, 6)
                   Assert.Equal(62, Val(Configura.NuovoNomePunto))
                   ' On two points with Z the squared point takes the Z along the line.
                   Principale.AggiungiPunto("Q1", 2060, 1000, 10, "")
                   Principale.AggiungiPunto("Q2", 2060, 1040, 30, "")
                   Principale.PuntoSquadroToolStripMenuItem.PerformClick()
                   Clic(2060, 1000)
                   ' The answers are the name, 10 along Q1→Q2 and 5 across it. Going north from
                   ' (2060,1000), that gives (2065,1010). Z is 10 + (30−10)·10/40 = 15.
                   Rispondi("62", "10", "5")
                   Clic(2060, 1040)
                   Assert.Equal("62", Punto(4).Nome)
                   Assert.Equal(2065.0, Punto(4).X1, 6)
                   Assert.Equal(1010.0, Punto(4).Y1, 6)
                   Assert.Equal(15.0, Punto(4).Z1, 6)
               End Sub)
    End Sub

End Class
