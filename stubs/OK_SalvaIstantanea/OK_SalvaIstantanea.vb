' Stand-in for OK_SalvaIstantanea.exe, started beside the program after it puts an image on the
' clipboard: saves that image as PNG to the file named by OK_SALVAISTANTANEA or, without it, to
' the file chosen in a Save dialog. Under Mono the clipboard does not pass images to another
' process: there the image is the one the clipboard stand-in of the program (stubs/Appunti.vb)
' leaves in the temp folder.
Module SalvaIstantanea

    <STAThread>
    Sub Main()
        Dim Immagine As Image = Clipboard.GetImage()
        Dim Appunti As String = IO.Path.Combine(IO.Path.GetTempPath(), "appunti_okgeo.png")
        If Immagine Is Nothing AndAlso IO.File.Exists(Appunti) Then Immagine = New Bitmap(Appunti)
        If Immagine Is Nothing Then
            MsgBox("Nessuna immagine negli appunti.")
            Exit Sub
        End If
        Dim NomeFile As String = Environ("OK_SALVAISTANTANEA")
        If NomeFile = "" Then
            Dim Salva As New SaveFileDialog With {.Title = "Salva Istantanea", .Filter = "PNG (*.PNG)|*.PNG", .FileName = "Istantanea.PNG"}
            If Salva.ShowDialog() <> DialogResult.OK Then Exit Sub
            NomeFile = Salva.FileName
        End If
        Immagine.Save(NomeFile, Imaging.ImageFormat.Png)
    End Sub

End Module
