Partial Public Class Form1

    ''' <summary>
    ''' Runs the step of the active drawing command (Comando_Disegno) at the clicked point
    ''' IncrocioXX/IncrocioYY.
    ''' </summary>
    Public Sub EseguiClick()
        Dim Riga, Nome As String
        Dim D, X, Y As Double
        Dim I As Integer

        Select Case Comando_Disegno
            Case Disegna_Punto_Estratto
                ' NuovoPunto saves the new point; an existing point adds nothing.
                I = PuntoNumero
                NuovoPunto()
                If PuntoNumero > I Then Salvaundo()
                Ridisegna2()

            Case Disegno_Punto_Top
                NuovoPunto()
                Ridisegna2()

            Case Disegna_Particella
                ' On closing the outline, IlPiuVicinoPunto opens Form3, which saves.
                IlPiuVicinoPunto()
                Ridisegna2()

            Case Punto_Medio, Punto_Allineato, Punto_Squadro, Info_Distanza2P
                ' Two picked points (snapped within Intorno / 2), then the calculation; the command
                ' stays active for the next pair.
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
                        ' Each distance is added to the list that Lista Distanze opens.
                        My.Computer.FileSystem.WriteAllText(CartellaOK_Geo & "\TEMP\DISTANZE.TXT", Riga & vbCrLf, True, System.Text.Encoding.ASCII)
                        MsgBox(Riga, MsgBoxStyle.OkOnly, "Info Distanza")
                End Select

            Case Disegno_Punto_SU_Contorno
                ' First and second point of a side, then the new point: the click projected on it,
                ' placed between the two names in each outline with that side.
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
                ' The picked point moves to the second click: its 8| row changes, the outlines
                ' follow it as they name it.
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
                ' Only points inserted in the program (name ending in %) are deleted, with their
                ' 8| row and their names in the outlines.
                TrovaPunto()
                If Strings.Right(PuntoMouseNome, 1) <> "%" Then
                    MsgBox("Si eliminano solo i Punti inseriti (%)" & vbCrLf & PuntoMouseNome, MsgBoxStyle.OkOnly, "Elimina Punto Estratto")
                    Exit Sub
                End If
                EsplodiEstratto()
                Riga = ""
                For Each RigaPunto As String In Split(LibrettoSplit.Estratto8, vbCrLf)
                    If RigaPunto <> "" And Split(RigaPunto & "|", "|")(1) <> PuntoMouseNome Then Riga &= RigaPunto & vbCrLf
                Next
                LibrettoSplit.Estratto8 = Riga
                CambiaContorni("|" & PuntoMouseNome & "|", "|")
                ModificaEstratto()

            Case Info_Area
                ' The picked points form the polygon; clicking the first one again closes it and
                ' shows the area by Gauss's formula.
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
                ' The extract's 6|DISTANZA| rows that start or end at the picked PF.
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
    ''' The picked point becomes the command's first; Label1 asks for the next step.
    ''' </summary>
    Private Sub PrendiPrimoPunto(Prossimo As String)
        PrimoPuntoX = PuntoMouseX : PrimoPuntoY = PuntoMouseY : PrimoPuntoZ = PuntoMouseZ
        PrimoPuntoNome = PuntoMouseNome
        PrimoPunto = 1
        Label1.Text = Split(Label1.Text, vbCrLf)(0) & vbCrLf & Prossimo
    End Sub

    ''' <summary>
    ''' Replaces Vecchio with Nuovo in every row of LibrettoSplit.Estratto7 and corrects the vertex
    ''' count in the first row of the outline (the "7|0|" rows continue it).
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
    ''' After a change to the rows: joins them, saves the file, reloads the drawing, stores the
    ''' state for Annulla and redraws.
    ''' </summary>
    Private Sub ModificaEstratto()
        ComponiEstratto()
        SalvaModifiche()
        AzzeraVariabili2()
        Salvaundo()
        Ridisegna2()
    End Sub

End Class
