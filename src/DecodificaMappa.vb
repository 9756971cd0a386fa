' Decoding of the raster map. Frame (cartiglio) and grid are really found from the pixels: rows
' and columns with more than half of their pixels dark are long lines, the outer ones make the
' frame, the inner ones the grid. Reading the coordinates and scale printed on the map would need
' OCR, which is missing here: stand-in, no word read (ParolaNord/ParolaEst empty); the scale
' comes from the grid step, whose lines are 100 m apart as Mostra Struttura draws them
' (without a grid the previous one stays, 1 if there was none); North and East typed in later
' refer to the top left corner of the frame (ParametroNord/ParametroEst, 0 without a frame).
Module DecodificaMappa

    Public PNG(1000) As A_PNG

    Public Structure A_PNG
        Dim PNGNome As String
        Dim PNGImmagine As Image
        Dim XPNG As Double
        Dim YPNG As Double
        Dim ScalaPNG As Double
        Dim EMP As String
        Dim CorniceW As Integer
        Dim CorniceN As Integer
        Dim CorniceE As Integer
        Dim CorniceS As Integer
    End Structure

    Public Sub ScalaAutomatica(Immagine As Bitmap)
        Dim W As Integer = Immagine.Width
        Dim H As Integer = Immagine.Height
        Dim Pixel(W * H - 1) As Integer
        Dim Righe(H - 1) As Integer
        Dim Colonne(W - 1) As Integer
        Dim Dati As Imaging.BitmapData = Immagine.LockBits(New Rectangle(0, 0, W, H), Imaging.ImageLockMode.ReadOnly, Imaging.PixelFormat.Format32bppArgb)
        Runtime.InteropServices.Marshal.Copy(Dati.Scan0, Pixel, 0, W * H)
        Immagine.UnlockBits(Dati)

        ' Dark: opaque, with the sum of red, green and blue under half.
        For Y = 0 To H - 1
            For X = 0 To W - 1
                Dim C As Color = Color.FromArgb(Pixel(Y * W + X))
                If C.A > 127 And CInt(C.R) + C.G + C.B < 384 Then
                    Righe(Y) += 1
                    Colonne(X) += 1
                End If
            Next
        Next
        Dim LineeX As List(Of Integer) = LineeLunghe(Colonne, H)
        Dim LineeY As List(Of Integer) = LineeLunghe(Righe, W)

        Dim Scala As Double = DecoMappa.ScalaMappa
        DecoMappa = New A_DecoMappa
        With DecoMappa
            .Immagine = Immagine
            .ParolaNord = ""
            .ParolaEst = ""
            If LineeX.Count < 2 Or LineeY.Count < 2 Then
                CorniceX1 = 999
                CorniceY1 = 999
                CorniceX2 = 999
                CorniceY2 = 999
            Else
                .X1 = LineeX(0)
                .X4 = LineeX(LineeX.Count - 1)
                .NuparX = LineeX.Count - 2
                If .NuparX > 0 Then .X2 = LineeX(1) : .X3 = LineeX(.NuparX)
                If .NuparX > 1 Then .XXX = (.X3 - .X2) / (.NuparX - 1)
                .Y1 = LineeY(0)
                .Y4 = LineeY(LineeY.Count - 1)
                .NuparY = LineeY.Count - 2
                If .NuparY > 0 Then .Y2 = LineeY(1) : .Y3 = LineeY(.NuparY)
                If .NuparY > 1 Then .YYY = (.Y3 - .Y2) / (.NuparY - 1)
                ' Margins: from the edge of the image to the frame line.
                CorniceX1 = .X1
                CorniceY1 = .Y1
                CorniceX2 = W - 1 - .X4
                CorniceY2 = H - 1 - .Y4
                .CorX1 = CorniceX1
                .CorX2 = CorniceX2
                .CorY1 = CorniceY1
                .CorY2 = CorniceY2
                .ParametroEst = .X1
                .ParametroNord = .Y1
            End If

            If .XXX > 0 Then
                Scala = 100 / .XXX
            ElseIf .YYY > 0 Then
                Scala = 100 / .YYY
            ElseIf Scala = 0 Then
                Scala = 1
            End If
            .ScalaMappa = Scala
            ' Where the raster's top left corner goes, as Applica Georeferenziazione places it.
            .IEST = Val(.ParolaEst) - .ParametroEst * .ScalaMappa
            .INORD = Val(.ParolaNord) + .ParametroNord * .ScalaMappa
        End With
    End Sub

    ''' <summary>
    ''' The positions of the long lines: counts above half Lunghezza, the first of each group of
    ''' adjacent positions (a thick line counts once).
    ''' </summary>
    Private Function LineeLunghe(Conteggi() As Integer, Lunghezza As Integer) As List(Of Integer)
        Dim Linee As New List(Of Integer)
        For I = 0 To UBound(Conteggi)
            If Conteggi(I) > Lunghezza / 2 And (I = 0 OrElse Conteggi(I - 1) <= Lunghezza / 2) Then Linee.Add(I)
        Next
        Return Linee
    End Function

End Module
