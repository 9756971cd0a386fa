''' <summary>
''' Sets up the OK_Geo folder tree under the user's documents folder and loads the mail-program
''' setting. It also downloads single files through urlmon. CreaCartellaOK_Geo must run first,
''' because it fills CartellaOK_Geo and CartellaOK_GeoRISORSE. The download routines read FileRemoto
''' and FileLocale, so callers must set these shared fields beforehand.
''' </summary>
Module OK_Geo

    Public CartellaOK_GeoRISORSE As String
    Public CartellaOK_Geo As String
    Public FileRemoto As String
    Public FileLocale As String
    Public InserimentoX As Double
    Public InserimentoY As Double
    Public MappaAltezza As Double
    Public MappaLarghezza As Double
    Public ModuloDaAttivare As String
    Public ProgrammaDiPosta As String

    Public Sub CreaCartellaOK_Geo()
        ' SpecialFolder.Personal resolves to the user's Documents folder.
        Dim PathUtente As String = System.Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        CartellaOK_Geo = PathUtente & "\OK_Geo"
        CartellaOK_GeoRISORSE = CartellaOK_Geo & "\" & "RISORSE"
        ' CreateDirectory also creates missing parent folders and does nothing when the folder
        ' already exists, so running this on every start is harmless.
        System.IO.Directory.CreateDirectory(CartellaOK_Geo)
        System.IO.Directory.CreateDirectory(CartellaOK_GeoRISORSE)
        If System.IO.Directory.Exists(CartellaOK_Geo & "\TEMP") = False Then System.IO.Directory.CreateDirectory(CartellaOK_Geo & "\TEMP")
        If System.IO.Directory.Exists(CartellaOK_Geo & "\AGGIORNAMENTO") = False Then System.IO.Directory.CreateDirectory(CartellaOK_Geo & "\AGGIORNAMENTO")
        If System.IO.Directory.Exists(CartellaOK_Geo & "\AGGIORNAMENTI_ZIP") = False Then System.IO.Directory.CreateDirectory(CartellaOK_Geo & "\AGGIORNAMENTI_ZIP")
        If System.IO.Directory.Exists(CartellaOK_Geo & "\TempDocfa") = False Then System.IO.Directory.CreateDirectory(CartellaOK_Geo & "\TempDocfa")
        If System.IO.Directory.Exists(CartellaOK_Geo & "\RISORSE\DOCFA\PLANIMETRIE") = False Then System.IO.Directory.CreateDirectory(CartellaOK_Geo & "\RISORSE\DOCFA\PLANIMETRIE")
        ' Windows paths ignore case, so "risorse" resolves to the same RISORSE folder.
        If System.IO.Directory.Exists(CartellaOK_Geo & "\risorse\PregeoBackup") = False Then System.IO.Directory.CreateDirectory(CartellaOK_Geo & "\risorse\PregeoBackup")
        If System.IO.Directory.Exists(CartellaOK_Geo & "\risorse\DocfaBackup") = False Then System.IO.Directory.CreateDirectory(CartellaOK_Geo & "\risorse\DocfaBackup")
        ' A non-empty Dir result means the file exists. Its whole text, including any trailing
        ' newline, becomes ProgrammaDiPosta, and the value stays unchanged when the file is
        ' missing.
        If Dir(CartellaOK_GeoRISORSE & "\Programmadiposta.TXT") <> "" Then ProgrammaDiPosta = My.Computer.FileSystem.ReadAllText(CartellaOK_GeoRISORSE & "\programmadiposta.txt")
        If System.IO.Directory.Exists(CartellaOK_Geo & "\RISORSE\DOWNLOAD") = False Then System.IO.Directory.CreateDirectory(CartellaOK_Geo & "\RISORSE\DOWNLOAD")

        System.IO.Directory.CreateDirectory(CartellaOK_GeoRISORSE & "\CFG")
        System.IO.Directory.CreateDirectory(CartellaOK_GeoRISORSE & "\COPIA")
        System.IO.Directory.CreateDirectory(CartellaOK_Geo & "\risorse\guide")
        System.IO.Directory.CreateDirectory(CartellaOK_Geo & "\CES")

    End Sub
    Public Sub DownLoadDiretto()
        ' Removes any earlier copy before downloading, whereas DownLoadDiretto2 writes over the
        ' file directly. The download's result code is discarded.
        If Dir(FileLocale) <> "" Then Kill(FileLocale)
        DownloadFileThread.Urldownloadtofile(0, FileRemoto, FileLocale, 0, 0)
    End Sub
    Public Sub DownLoadDiretto2()
        DownloadFileThread.Urldownloadtofile(0, FileRemoto, FileLocale, 0, 0)
    End Sub
    Public Sub ScaricoModulo()
        DownLoadDiretto()
    End Sub
    Public Class DownloadFileThread
        ''' <summary>
        ''' Calls the wide-character URLDownloadToFileW. The zero caller and callback mean there is
        ''' no progress reporting, and the call blocks until the download ends, returning 0 on
        ''' success.
        ''' </summary>
        Declare Unicode Function Urldownloadtofile Lib "urlmon.dll" Alias "URLDownloadToFileW" (ByVal pCaller As Integer, ByVal szurl As String, ByVal szfilename As String, ByVal reserved As Integer, ByVal callback As Integer) As Integer

    End Class

End Module
