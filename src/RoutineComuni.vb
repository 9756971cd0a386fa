Module RoutineComuni

    ''' <summary>
    ''' La foto dello schermo intero va negli appunti.
    ''' </summary>
    Public Sub ScattaUnaFoto()
        Dim Foto As New Bitmap(Screen.PrimaryScreen.Bounds.Width, Screen.PrimaryScreen.Bounds.Height)
        Dim G As Graphics = Graphics.FromImage(Foto)
        G.CopyFromScreen(Screen.PrimaryScreen.Bounds.Location, Point.Empty, Foto.Size)
        G.Dispose()
        Clipboard.SetImage(Foto)
        Foto.Dispose()
    End Sub

    ''' <summary>
    ''' FileRemoto salvato come PNG in FileLocale, col bianco trasparente. Il file nuovo si scrive
    ''' attraverso IO, che sotto Mono trova la cartella anche con le barre di Windows; per leggere,
    ''' GetFullPath le converte (GDI+ non lo fa).
    ''' </summary>
    Public Sub MakeTrasparent()
        Dim Immagine As New Bitmap(IO.Path.GetFullPath(FileRemoto))
        Immagine.MakeTransparent(Color.White)
        Dim Uscita As IO.FileStream = IO.File.Create(FileLocale)
        Immagine.Save(Uscita, Imaging.ImageFormat.Png)
        Uscita.Close()
        Immagine.Dispose()
    End Sub

    ''' <summary>
    ''' Salva il raster I, già senza cornice, sul suo file.
    ''' </summary>
    Public Sub SalvaImmagine_SC(I As Integer)
        Dim Uscita As IO.FileStream = IO.File.Create(PNG(I).PNGNome)
        PNG(I).PNGImmagine.Save(Uscita, Imaging.ImageFormat.Png)
        Uscita.Close()
    End Sub

End Module
