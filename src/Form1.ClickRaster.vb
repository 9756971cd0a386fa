Partial Public Class Form1

    ''' <summary>
    ''' Steps of the raster commands (Sposta_Raster2p, Cornice, Cornice2, Inquadra_Immagine,
    ''' Scala_Grafica2) for the click at IncrocioXX/IncrocioYY.
    ''' </summary>
    Public Sub ClickRaster()
        Dim W, H As Integer
        Select Case Comando_Disegno
            Case Sposta_Raster2p
                ' Points snap within Intorno / 2, which Seleziona 2 Punti takes from its text box.
                TrovaPunto()
                ' PrimoPunto is the two-click state: 0 waits for the first point and 1 for the
                ' second. Unlike the other cases, this one uses the snapped
                ' PuntoMouseX/PuntoMouseY rather than the raw IncrocioXX/IncrocioYY.
                If PrimoPunto = 0 Then
                    PrimoPuntoX = PuntoMouseX
                    PrimoPuntoY = PuntoMouseY
                    ' Replace turns a culture's decimal comma into a dot, so the labels always
                    ' read like 1234.500.
                    SpostaRaster.Label1.Text = "Dal Punto Est : " & Replace(Format(PrimoPuntoX, "0.000"), ",", ".")
                    SpostaRaster.Label2.Text = "Dal Punto Nord: " & Replace(Format(PrimoPuntoY, "0.000"), ",", ".")
                    Label1.Text = "Sposta Raster" & vbCrLf & "Al Punto ..."
                    PrimoPunto = 1
                Else
                    SecondoPuntoX = PuntoMouseX
                    SecondoPuntoY = PuntoMouseY
                    SpostaRaster.Label3.Text = "al Punto Est : " & Replace(Format(SecondoPuntoX, "0.000"), ",", ".")
                    SpostaRaster.Label4.Text = "al Punto Nord: " & Replace(Format(SecondoPuntoY, "0.000"), ",", ".")
                    PrimoPunto = 0
                    ' Setting Comando_Disegno to 0 ends the command, so further clicks are no
                    ' longer routed here.
                    Comando_Disegno = 0
                    Label1.Visible = False
                End If

            Case Cornice, Cornice2
                ' The two corners of the window, top left and bottom right, become the selected
                ' raster's pixels and then the margins, shown as after the search.
                W = PNG(RasterSelezionato).PNGImmagine.Width
                H = PNG(RasterSelezionato).PNGImmagine.Height
                If PrimoPunto = 0 Then
                    ' Map coordinates become pixel indices: the column is (E − XPNG) / ScalaPNG,
                    ' and the row is (YPNG − N) / ScalaPNG, because rows grow downward. For
                    ' example, with XPNG 1000, ScalaPNG 0.5 and a click at E 1010, the column is
                    ' 20.
                    CorniceX1 = (IncrocioXX - PNG(RasterSelezionato).XPNG) / PNG(RasterSelezionato).ScalaPNG
                    CorniceY1 = (PNG(RasterSelezionato).YPNG - IncrocioYY) / PNG(RasterSelezionato).ScalaPNG
                    Label1.Text = "Cornice" & vbCrLf & "Secondo Punto"
                    PrimoPunto = 1
                Else
                    ' The right and bottom margins count pixels from the clicked pixel to the last
                    ' one, matching W − 1 − X4 in DecodificaMappa. For example, with W 800 and
                    ' column 780, the margin is 19.
                    CorniceX2 = W - 1 - (IncrocioXX - PNG(RasterSelezionato).XPNG) / PNG(RasterSelezionato).ScalaPNG
                    CorniceY2 = H - 1 - (PNG(RasterSelezionato).YPNG - IncrocioYY) / PNG(RasterSelezionato).ScalaPNG
                    Cartiglio.TextBox1.Text = (CorniceX1 + 1).ToString
                    Cartiglio.TextBox2.Text = (CorniceY1 + 1).ToString
                    Cartiglio.TextBox3.Text = (CorniceX2 + 1).ToString
                    Cartiglio.TextBox4.Text = (CorniceY2 + 1).ToString
                    PrimoPunto = 0
                    Comando_Disegno = 0
                    Label1.Visible = False
                End If

            ' There is no two-click state here: each click overwrites the point, and the command
            ' stays active.
            Case Inquadra_Immagine
                PrimoPuntoX = IncrocioXX
                PrimoPuntoY = IncrocioYY
                Form6.Label1.Text = "Punto Est " & Replace(Format(PrimoPuntoX, "0.000"), ",", ".") & "  Nord " & Replace(Format(PrimoPuntoY, "0.000"), ",", ".")

            ' Both points use the unsnapped crossing, and the command is not reset, so pairs can
            ' be measured one after another.
            Case Scala_Grafica2
                If PrimoPunto = 0 Then
                    PrimoPuntoX = IncrocioXX
                    PrimoPuntoY = IncrocioYY
                    Label1.Text = "Scala Grafica" & vbCrLf & "Secondo Punto"
                    PrimoPunto = 1
                Else
                    SecondoPuntoX = IncrocioXX
                    SecondoPuntoY = IncrocioYY
                    ' This is the plane distance between the two clicks. For example, (0,0) to
                    ' (3,4) gives 5.000.
                    DistanzaMisurata = Math.Sqrt((SecondoPuntoX - PrimoPuntoX) ^ 2 + (SecondoPuntoY - PrimoPuntoY) ^ 2)
                    Form2.Label2.Text = Replace(Format(DistanzaMisurata, "0.000"), ",", ".")
                    Label1.Text = "Scala Grafica" & vbCrLf & "Primo Punto"
                    PrimoPunto = 0
                End If
        End Select
    End Sub

End Class
