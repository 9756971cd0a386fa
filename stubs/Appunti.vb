' Stand-in for the image side of the Windows clipboard, which Mono's X11 clipboard lacks: there
' GetImage and ContainsImage give Nothing, or fail, even inside the same process; text works.
' The program's code finds this class before System.Windows.Forms.Clipboard. Every call goes on
' to the real clipboard; the last image set here is also kept here and handed back until text
' is set or the clipboard is cleared from the program. It is also left as a PNG in the temp
' folder (File), where other processes such as the OK_SalvaIstantanea stand-in read it.
Friend NotInheritable Class Clipboard

    Private Shared Immagine As Image
    Public Shared ReadOnly File As String = IO.Path.Combine(IO.Path.GetTempPath(), "appunti_okgeo.png")

    Public Shared Sub SetImage(Valore As Image)
        Global.System.Windows.Forms.Clipboard.SetImage(Valore)
        Immagine = New Bitmap(Valore)
        Immagine.Save(File, Imaging.ImageFormat.Png)
    End Sub

    Public Shared Function GetImage() As Image
        If Immagine IsNot Nothing Then Return New Bitmap(Immagine)
        Try
            Return Global.System.Windows.Forms.Clipboard.GetImage()
        Catch
            Return Nothing
        End Try
    End Function

    Public Shared Function ContainsImage() As Boolean
        Return GetImage() IsNot Nothing
    End Function

    Public Shared Sub Clear()
        Global.System.Windows.Forms.Clipboard.Clear()
        Immagine = Nothing
        IO.File.Delete(File)
    End Sub

    Public Shared Sub SetText(Testo As String)
        Global.System.Windows.Forms.Clipboard.SetText(Testo)
        Immagine = Nothing
        IO.File.Delete(File)
    End Sub

    Public Shared Function GetText() As String
        Return Global.System.Windows.Forms.Clipboard.GetText()
    End Function

    Public Shared Function ContainsText() As Boolean
        Return Global.System.Windows.Forms.Clipboard.ContainsText()
    End Function

End Class
