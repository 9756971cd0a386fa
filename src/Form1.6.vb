Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Esegue il passo del comando di disegno attivo (Comando_Disegno) sul punto cliccato
    ''' IncrocioXX/IncrocioYY.
    ''' </summary>
    Public Sub EseguiClick()
        Dim Riga, Nome As String
        Dim D, X, Y As Double
        Dim I As Integer

        Select Case Comando_Disegno
            Case Disegna_Punto_Estratto
                ' NuovoPunto salva il punto nuovo; un punto esistente non aggiunge nulla.
                I = PuntoNumero
                NuovoPunto()
                If PuntoNumero > I Then Salvaundo()
                Ridisegna2()

            Case Disegno_Punto_Top
                NuovoPunto()
                Ridisegna2()

            Case Disegna_Particella
                ' Alla chiusura del contorno IlPiuVicinoPunto apre Form3, che salva.
                IlPiuVicinoPunto()
                Ridisegna2()

            Case Punto_Medio, Punto_Allineato, Punto_Squadro, Info_Distanza2P
                ' Due punti indicati (agganciati entro Intorno / 2), poi il calcolo; il comando resta
                ' attivo per la coppia seguente.
                TrovaPunto()
                If PrimoPunto = 0 Then
                    PrendiPrimoPunto("Secondo Punto")
                    Exit Sub
                End If
                SecondoPuntoX = PuntoMouseX : SecondoPuntoY = PuntoMouseY : SecondoPuntoZ = PuntoMouseZ
                SecondoPuntoNome = PuntoMouseNome
                PrimoPunto = 0
                Label1.Text = Split(Label1.Text, vbCrLf)(0) & vbCrLf & "Primo Punto"
                Select Case Comando_Disegno
                    Case Punto_Medio
                        PuntoMedio()
                    Case Punto_Allineato
                        PuntoAllineato()
                    Case Punto_Squadro
                        PuntoSquadro()
                    Case Info_Distanza2P
                        D = Math.Sqrt((SecondoPuntoX - PrimoPuntoX) ^ 2 + (SecondoPuntoY - PrimoPuntoY) ^ 2)
                        Riga = PrimoPuntoNome & "-" & SecondoPuntoNome & " = " & Replace(Format(D, "####0.000"), ",", ".")
                        ' Ogni distanza si aggiunge alla lista che apre Lista Distanze.
                        My.Computer.FileSystem.WriteAllText(CartellaOK_Geo & "\TEMP\DISTANZE.TXT", Riga & vbCrLf, True, System.Text.Encoding.ASCII)
                        MsgBox(Riga, MsgBoxStyle.OkOnly, "Info Distanza")
                End Select

            Case Disegno_Punto_SU_Contorno
                ' Primo e secondo punto di un lato, poi il nuovo punto: la proiezione del clic sul
                ' lato, che va tra i due nomi in ogni contorno che ha quel lato.
                TrovaPunto()
                If PrimoPunto < 2 And PuntoMouseNome = "*" Then Exit Sub
                Select Case PrimoPunto
                    Case 0
                        PrendiPrimoPunto("Secondo Punto")
                    Case 1
                        SecondoPuntoX = PuntoMouseX : SecondoPuntoY = PuntoMouseY
                        SecondoPuntoNome = PuntoMouseNome
                        PrimoPunto = 2
                        Label1.Text = Split(Label1.Text, vbCrLf)(0) & vbCrLf & "Nuovo Punto"
                    Case Else
                        PrimoPunto = 0
                        Label1.Text = Split(Label1.Text, vbCrLf)(0) & vbCrLf & "Primo Punto"
                        CARPO(PrimoPuntoX, PrimoPuntoY, SecondoPuntoX, SecondoPuntoY)
                        D = (IncrocioXX - PrimoPuntoX) * Math.Sin(Configura.AZ) + (IncrocioYY - PrimoPuntoY) * Math.Cos(Configura.AZ)
                        X = PrimoPuntoX + D * Math.Sin(Configura.AZ)
                        Y = PrimoPuntoY + D * Math.Cos(Configura.AZ)
                        Nome = Trim(Str(PuntoNumero + 1)) & "%"
                        TempNuoviPunti &= "8|" & Nome & "|" & Replace(Trim(Format(Y, "##########0.000")) & "|" & Trim(Format(X, "##########0.000")), ",", ".") & "|" & vbCrLf
                        EsplodiEstratto()
                        CambiaContorni("|" & PrimoPuntoNome & "|" & SecondoPuntoNome & "|", "|" & PrimoPuntoNome & "|" & Nome & "|" & SecondoPuntoNome & "|")
                        CambiaContorni("|" & SecondoPuntoNome & "|" & PrimoPuntoNome & "|", "|" & SecondoPuntoNome & "|" & Nome & "|" & PrimoPuntoNome & "|")
                        ModificaEstratto()
                End Select

            Case SpostaPuntoEstratto
                ' Il punto indicato va nel secondo clic: cambia la sua riga 8|, i contorni lo
                ' seguono perché lo nominano.
                TrovaPunto()
                If PrimoPunto = 0 Then
                    If PuntoMouseNome <> "*" Then PrendiPrimoPunto("Al Punto ...")
                    Exit Sub
                End If
                PrimoPunto = 0
                Label1.Text = Split(Label1.Text, vbCrLf)(0) & vbCrLf & "Dal Punto ..."
                EsplodiEstratto()
                Dim Righe = Split(LibrettoSplit.Estratto8, vbCrLf)
                For I = 0 To UBound(Righe) - 1
                    Dim Campi = Split(Righe(I), "|")
                    If Campi(1) = PrimoPuntoNome Then
                        Campi(2) = Replace(Trim(Format(IncrocioYY, "##########0.000")), ",", ".")
                        Campi(3) = Replace(Trim(Format(IncrocioXX, "##########0.000")), ",", ".")
                        Righe(I) = Join(Campi, "|")
                    End If
                Next
                LibrettoSplit.Estratto8 = Join(Righe, vbCrLf)
                ModificaEstratto()

            Case Elimina_Punto_Estratto
                ' Solo i punti inseriti nel programma (nome che finisce con %) si eliminano, con la
                ' loro riga 8| e i loro nomi nei contorni.
                TrovaPunto()
                If Strings.Right(PuntoMouseNome, 1) <> "%" Then
                    MsgBox("Si eliminano solo i Punti inseriti (%)" & vbCrLf & PuntoMouseNome, MsgBoxStyle.OkOnly, "Elimina Punto Estratto")
                    Exit Sub
                End If
                EsplodiEstratto()
                Riga = ""
                For Each Nome In Split(LibrettoSplit.Estratto8, vbCrLf)
                    If Nome <> "" And Split(Nome & "|", "|")(1) <> PuntoMouseNome Then Riga &= Nome & vbCrLf
                Next
                LibrettoSplit.Estratto8 = Riga
                CambiaContorni("|" & PuntoMouseNome & "|", "|")
                ModificaEstratto()

            Case Info_Area
                ' I punti indicati formano il poligono; cliccare di nuovo sul primo lo chiude e
                ' mostra l'area con la formula di Gauss.
                TrovaPunto()
                If Pregeo.ListaGaussx.Count > 2 AndAlso Math.Sqrt((PuntoMouseX - Pregeo.ListaGaussx(0)) ^ 2 + (PuntoMouseY - Pregeo.ListaGaussy(0)) ^ 2) < Intorno / 2 Then
                    Pregeo.ListaGaussx.Add(Pregeo.ListaGaussx(0))
                    Pregeo.ListaGaussy.Add(Pregeo.ListaGaussy(0))
                    Ridisegna2()
                    D = 0
                    For I = 0 To Pregeo.ListaGaussx.Count - 2
                        D = D + Pregeo.ListaGaussx(I) * Pregeo.ListaGaussy(I + 1) - Pregeo.ListaGaussx(I + 1) * Pregeo.ListaGaussy(I)
                    Next
                    MsgBox("Area = " & Replace(Format(Math.Abs(D) / 2, "########0.00"), ",", "."), MsgBoxStyle.OkOnly, "Info Area")
                    Pregeo.ListaGaussx.Clear()
                    Pregeo.ListaGaussy.Clear()
                Else
                    Pregeo.ListaGaussx.Add(PuntoMouseX)
                    Pregeo.ListaGaussy.Add(PuntoMouseY)
                    Ridisegna2()
                End If

            Case Info_Punto
                OsnapPunto()
                MsgBox(Configura.Nome & vbCrLf & "E " & Replace(Format(Configura.X, "0.000"), ",", ".") & vbCrLf & "N " & Replace(Format(Configura.Y, "0.000"), ",", ".") & vbCrLf & "Z " & Replace(Format(Configura.Z, "0.000"), ",", "."), MsgBoxStyle.OkOnly, "Info Punto")

            Case Info_MisurateDa1PF
                ' Le righe 6|DISTANZA| dell'estratto che partono dal PF indicato o vi arrivano.
                TrovaPunto()
                Riga = ""
                For I = 0 To UBound(SplitEMP) - 1
                    If Strings.Left(SplitEMP(I), 10) = "6|DISTANZA" Then
                        Dim Campi = Split(SplitEMP(I), "|")
                        If Campi(2) = PuntoMouseNome Or Campi(3) = PuntoMouseNome Then Riga &= Campi(2) & "-" & Campi(3) & " = " & Campi(4) & vbCrLf
                    End If
                Next
                MsgBox(PuntoMouseNome & vbCrLf & vbCrLf & Riga, MsgBoxStyle.OkOnly, "Misurate da un PF")

            Case Sposta_Raster2p, Cornice, Cornice2, Inquadra_Immagine, Scala_Grafica2
                ClickRaster()
        End Select
    End Sub

    ''' <summary>
    ''' Il punto indicato diventa il primo del comando; Label1 chiede il passo seguente.
    ''' </summary>
    Private Sub PrendiPrimoPunto(Prossimo As String)
        PrimoPuntoX = PuntoMouseX : PrimoPuntoY = PuntoMouseY : PrimoPuntoZ = PuntoMouseZ
        PrimoPuntoNome = PuntoMouseNome
        PrimoPunto = 1
        Label1.Text = Split(Label1.Text, vbCrLf)(0) & vbCrLf & Prossimo
    End Sub

    ''' <summary>
    ''' Sostituisce Vecchio con Nuovo in ogni riga di LibrettoSplit.Estratto7 e corregge il numero dei
    ''' vertici nella prima riga del contorno (le righe "7|0|" lo continuano).
    ''' </summary>
    Private Sub CambiaContorni(Vecchio As String, Nuovo As String)
        Dim Righe = Split(LibrettoSplit.Estratto7, vbCrLf)
        Dim Testa, N As Integer
        Dim Campi
        For I = 0 To UBound(Righe)
            If Strings.Left(Righe(I), 4) <> "7|0|" Then Testa = I
            N = UBound(Split(Righe(I), "|"))
            Righe(I) = Replace(Righe(I), Vecchio, Nuovo)
            N = UBound(Split(Righe(I), "|")) - N
            If N <> 0 Then
                Campi = Split(Righe(Testa), "|")
                Campi(1) = Trim(Str(Val(Campi(1)) + N))
                Righe(Testa) = Join(Campi, "|")
            End If
        Next
        LibrettoSplit.Estratto7 = Join(Righe, vbCrLf)
    End Sub

    ''' <summary>
    ''' Dopo una modifica delle righe: le unisce, salva il file, ricarica il disegno, memorizza lo
    ''' stato per Annulla e ridisegna.
    ''' </summary>
    Private Sub ModificaEstratto()
        ComponiEstratto()
        SalvaModifiche()
        AzzeraVariabili2()
        Salvaundo()
        Ridisegna2()
    End Sub

End Class
