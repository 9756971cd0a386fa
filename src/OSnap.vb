''' <summary>
''' Snaps to the stored point nearest IncrocioXX, IncrocioYY by plan distance, searching the
''' PuntoX/PuntoY arrays and then Punto. It copies the nearest point's name and coordinates into
''' Configura.
''' </summary>
Module OSnap

    Public Sub OsnapPunto()

        Dim IND As Integer
        Dim DD1, DD As Double


        DD1 = Double.MaxValue

        For IND = 0 To PuntoNumero - 1
            DD = Math.Sqrt((PuntoX(IND) - IncrocioXX) ^ 2 + ((PuntoY(IND) - IncrocioYY) ^ 2))
            If DD < DD1 Then
                DD1 = DD
                Configura.Nome = PuntoNome(IND)
                Configura.X = PuntoX(IND)
                Configura.Y = PuntoY(IND)
                Configura.Z = 0
            End If
        Next

        For IND = 0 To PuntoTot - 1
            DD = Math.Sqrt((Punto(IND).X1 - IncrocioXX) ^ 2 + ((Punto(IND).Y1 - IncrocioYY) ^ 2))
            ' The strict comparison keeps the earlier point on ties, and with no points Configura
            ' is left unchanged.
            If DD < DD1 Then
                DD1 = DD
                Configura.Nome = Punto(IND).Nome
                Configura.X = Punto(IND).X1
                Configura.Y = Punto(IND).Y1
                Configura.Z = Punto(IND).Z1
            End If
        Next


    End Sub

End Module
