Module RoutineComuni

    ''' <summary>
    ''' A full-screen shot goes to the clipboard.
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
    ''' FileRemoto saved as PNG in FileLocale, with white made transparent. The new file is written
    ''' through IO, which under Mono finds the folder even with Windows backslashes; for reading,
    ''' GetFullPath converts them (GDI+ does not).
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
    ''' Saves raster I, already without frame, to its file.
    ''' </summary>
    Public Sub SalvaImmagine_SC(I As Integer)
        Dim Uscita As IO.FileStream = IO.File.Create(PNG(I).PNGNome)
        PNG(I).PNGImmagine.Save(Uscita, Imaging.ImageFormat.Png)
        Uscita.Close()
    End Sub

End Module
