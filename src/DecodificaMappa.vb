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
    End Sub

End Module
