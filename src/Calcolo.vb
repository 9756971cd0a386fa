''' <summary>
''' Builds new points from the two picked points: their midpoint, a point at a typed distance along
''' their line, and a point offset at right angles to it. Each routine first shows NomePunto and
''' stops if ContinuaSiNo is -1. Otherwise it fills Configura, passes the point to
''' Form1.AggiungiPunto, redraws and advances the proposed name. CARPO supplies distance and
''' azimuth, and Salvaundo records undo snapshots.
''' </summary>
Module Calcolo

    Public Sub PuntoMedio()
        NomePunto.ShowDialog()
        If ContinuaSiNo = -1 Then
            Comando_Disegno = 0
            Exit Sub
        End If
        Configura.Nome = Configura.NuovoNomePunto
        ' Example: picks (0,0,0) and (10,4,2) give (5,2,1).
        Configura.X = (PrimoPuntoX + SecondoPuntoX) / 2
        Configura.Y = (PrimoPuntoY + SecondoPuntoY) / 2
        Configura.Z = (PrimoPuntoZ + SecondoPuntoZ) / 2
        Configura.Des = Configura.NuovaDescrizione
        Form1.AggiungiPunto(Configura.Nome, Configura.X, Configura.Y, Configura.Z, Configura.Des)
        Ridisegna2()
        IncrementaNuovoNome()



    End Sub

    Public Sub PuntoAllineato()
        Dim VV As String

        NomePunto.ShowDialog()
        If ContinuaSiNo = -1 Then
            Comando_Disegno = 0
            Exit Sub
        End If

        ' D is the plan distance only. Z is then interpolated with the same ratio Distanza1 / D as
        ' X and Y.
        Configura.D = Math.Sqrt((PrimoPuntoX - SecondoPuntoX) ^ 2 + ((PrimoPuntoY - SecondoPuntoY) ^ 2))
        VV = InputBox("Distanza 2 Punti = " & Format(Configura.D, "####0.000") & vbCrLf &
                      "Inserisci Distanza", "Punto in Allineamento")
        ' Val turns an empty or cancelled input into 0, which places the point on the first pick.
        ' Values above D go past the second pick, and negative values fall behind the first.
        Configura.Distanza1 = Val(VV)

        Configura.Nome = Configura.NuovoNomePunto
        Configura.X = PrimoPuntoX + ((SecondoPuntoX - PrimoPuntoX) / Configura.D) * Configura.Distanza1
        Configura.Y = PrimoPuntoY + ((SecondoPuntoY - PrimoPuntoY) / Configura.D) * Configura.Distanza1
        Configura.Z = PrimoPuntoZ + ((SecondoPuntoZ - PrimoPuntoZ) / Configura.D) * Configura.Distanza1
        Configura.Des = Configura.NuovaDescrizione
        Form1.AggiungiPunto(Configura.Nome, Configura.X, Configura.Y, Configura.Z, Configura.Des)
        Ridisegna2()

        IncrementaNuovoNome()

    End Sub

    Public Sub PuntoSquadro()
        Dim VV As String
        Dim Distanza1, Squadro As Double

        NomePunto.ShowDialog()
        If ContinuaSiNo = -1 Then
            Comando_Disegno = 0
            Exit Sub
        End If

        CARPO(PrimoPuntoX, PrimoPuntoY, SecondoPuntoX, SecondoPuntoY)

        VV = InputBox("Distanza = " & Format(Configura.D, "####0.000") & vbCrLf &
                      "Azimut = " & Format(Configura.AZCent, "####0.0000") & vbCrLf &
                      "Inserisci Distanza", "Punto a Squadro")
        Distanza1 = Val(VV)


        Configura.D = Math.Sqrt((PrimoPuntoX - SecondoPuntoX) ^ 2 + ((PrimoPuntoY - SecondoPuntoY) ^ 2))


        VV = InputBox("Distanza = " & Format(Configura.D, "####0.000") & vbCrLf &
                      "Azimut = " & Format(Configura.AZCent, "####0.0000") & vbCrLf &
                      "Inserisci Squadro")
        Squadro = Val(VV)


        Configura.Distanza1 = Distanza1

        Configura.X1 = PrimoPuntoX + ((SecondoPuntoX - PrimoPuntoX) / Configura.D) * Configura.Distanza1
        Configura.Y1 = PrimoPuntoY + ((SecondoPuntoY - PrimoPuntoY) / Configura.D) * Configura.Distanza1
        Configura.Z1 = PrimoPuntoZ + ((SecondoPuntoZ - PrimoPuntoZ) / Configura.D) * Configura.Distanza1


        ' Adding pi/2 turns the offset 90 degrees clockwise, so a positive Squadro lies to the
        ' right of the direction from the first pick to the second. With AZ 0 and Squadro 3, X
        ' grows by 3 and Y is unchanged. Z keeps the foot point's height.
        Configura.X = Configura.X1 + Squadro * Math.Sin((Configura.AZ) + 90 / 180 * Math.PI)
        Configura.Y = Configura.Y1 + Squadro * Math.Cos(Configura.AZ + 90 / 180 * Math.PI)
        Configura.Z = Configura.Z1

        Configura.Nome = Configura.NuovoNomePunto
        Configura.Des = Configura.NuovaDescrizione

        Form1.AggiungiPunto(Configura.Nome, Configura.X, Configura.Y, Configura.Z, Configura.Des)
        Ridisegna2()
        IncrementaNuovoNome()

    End Sub

    Public Sub CARPO(X1 As Double, Y1 As Double, x2 As Double, Y2 As Double)

        Dim dx, dy As Double
        dx = x2 - X1
        dy = Y2 - Y1
        Configura.D = Math.Sqrt(dx ^ 2 + dy ^ 2)
        ' dy + D is near zero only when the second point lies straight toward -Y or coincides with
        ' the first, where the formula below would divide by zero.
        If dy + Configura.D < 0.0001 Then
            Configura.AZ = Math.PI
        Else
            ' Uses the half-angle form of the azimuth clockwise from +Y. For example, dx 1 and dy
            ' 0 give AZ 2*atan(1) = pi/2, which is 100 gon. Negative results are moved into the
            ' range 0 to 2*pi.
            Configura.AZ = 2 * Math.Atan(dx / (dy + Configura.D))
            If Configura.AZ < 0 Then Configura.AZ += 2 * Math.PI
        End If
        Configura.AZCent = Configura.AZ / Math.PI * 200 ' conv da radianti a centesimali


    End Sub

    Public Sub Salvaundo()

        StatiAnnullaIndice += 1
        ' After undo moves StatiAnnullaIndice back, a save overwrites the next slot and later entries
        ' stay in the list.
        If StatiAnnullaCount > StatiAnnullaIndice Then
            StatiAnnulla.Item(StatiAnnullaIndice) = LibrettoSplit.Estratto
        Else
            ' Example: with count 3 and index 2, the index becomes 3, nothing is overwritten, and
            ' the snapshot is appended, so count becomes 4 and index 3.
            StatiAnnulla.Add(LibrettoSplit.Estratto)
            StatiAnnullaCount = StatiAnnulla.Count
            StatiAnnullaIndice = StatiAnnullaCount - 1
        End If
    End Sub

End Module
