Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Passi dei comandi sui raster (Sposta_Raster2p, Cornice, Cornice2, Inquadra_Immagine,
    ''' Scala_Grafica2) per il clic in IncrocioXX/IncrocioYY.
    ''' </summary>
    Public Sub ClickRaster()
    End Sub

End Class
