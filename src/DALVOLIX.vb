Imports System.ComponentModel
Imports System.IO
Imports System.Net

Public Class DALVOLIX
    Public EMPFile As String

    Dim url As String = System.Configuration.ConfigurationManager.AppSettings("ArchivioDALVOLIX")

    Private Sub DALVOLIX_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim Sigle As Object
        Prosigle = My.Computer.FileSystem.ReadAllText(My.Application.Info.DirectoryPath + "\Prosigle.txt")
        Sigle = Split(Prosigle, vbCrLf)
        Dim indice As Long
        Dim percorso As String

        ' The text is split on vbCrLf and the last element is skipped, because a trailing vbCrLf
        ' leaves it empty. One folder is made per line, named after its first two characters.
        For indice = 0 To UBound(Sigle) - 1
            percorso = OK_Geo.CartellaOK_Geo + "\DALVOLIX\" + Mid(Sigle(indice), 1, 2)
            My.Computer.FileSystem.CreateDirectory(percorso)
        Next

        Me.TopMost = True


        ' URL della pagina web da cui recuperare l'elenco dei file
        Dim url1 As String = url + "cartelle.aspx"

        Using client As New WebClient()
            Try
                Dim fileList As String = client.DownloadString(url1)
                Dim files As String() = fileList.Split(New String() {vbCrLf}, StringSplitOptions.RemoveEmptyEntries)

                ' Popola la lista con gli elementi della pagina web
                For i As Long = 1 To files.Length - 1
                    ListaCartelle.Items.Add(files(i))
                Next
            Catch ex As Exception
                MessageBox.Show($"Errore durante il download della pagina: {ex.Message}")
            End Try
        End Using

    End Sub

    Private Sub ListaCartelle_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListaCartelle.SelectedIndexChanged
        Dim i As Long, j As Long
        Dim Codici As String = ""
        Dim ch As Integer
        Dim NP As String
        'devo cominciare a trattare i file nella cartella remota

        Dim url1 As String = url + "elenco.aspx?PR=" + ListaCartelle.SelectedItem.ToString()


        ListaImmagini.Items.Clear()

        Using client As New WebClient()
            Try
                Dim fileList As String = client.DownloadString(url1)
                Dim files As String() = fileList.Split(New String() {vbCrLf}, StringSplitOptions.RemoveEmptyEntries)

                ' Popola la lista con gli elementi della pagina web
                For k As Integer = 1 To files.Length - 1
                    ListaImmagini.Items.Add(files(k))
                Next
            Catch ex As Exception
                MessageBox.Show($"Errore durante il download della pagina: {ex.Message}")
            End Try
        End Using

        ListBox2.Items.Clear()

        ' The local folder is named after the first two characters of the province, matching the
        ' folders made at load.
        For Each f As String In My.Computer.FileSystem.GetFiles(OK_Geo.CartellaOK_Geo + "\DALVOLIX\" + Mid(ListaCartelle.Items(ListaCartelle.SelectedIndex), 1, 2) + "\")
            ' Ottieni l'estensione del file
            Dim estensione As String = Path.GetExtension(f)

            ' Verifica se il file è di un tipo specifico
            If estensione = ".PNG" Then
                ListBox2.Items.Add(Path.GetFileName(f))
            End If
        Next

        ToolStripLabel1.Text = "Mappe WeB : " + ListaImmagini.Items.Count.ToString + _
  " Archivio : " + ListBox2.Items.Count.ToString

        ListBox3.Items.Clear()
        'ListBox3 è quello che va duplicato
        For i = 0 To ListBox2.Items.Count - 1
            ch = 0
            For j = 0 To ListaImmagini.Items.Count - 1
                If ListBox2.Items(i) = ListaImmagini.Items(j) Then
                    ch = 1
                    Exit For
                End If
            Next
            If ch <> 1 Then
                ListBox3.Items.Add(ListBox2.Items(i))
            End If
        Next

        'prendo i primi 5 caratteri numerici del file png
        For i = 0 To ListaImmagini.Items.Count - 1
            ' Takes characters 4 to 8 of each name. For example, "AB_12345_X.PNG" gives "12345".
            NP = Mid(ListaImmagini.Items(i), 4, 5)
            ' This is a substring test on the joined string, so a code that already appears
            ' anywhere inside Codici is not added again.
            If InStr(Codici, NP) = 0 Then
                Codici = Codici + NP + "_"
            End If
        Next

        ListBox4.Items.Clear()
        Dim ElencoCodici As Object
        ElencoCodici = Split(Codici, "_")
        ' The string ends with "_", which leaves an empty last element after Split; stopping at
        ' UBound - 1 skips it.
        For i = 0 To UBound(ElencoCodici) - 1
            ListBox4.Items.Add(ElencoCodici(i))
        Next

    End Sub

    Private Sub ListaImmagini_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListaImmagini.SelectedIndexChanged
        Dim EMPLocale As String
        Dim EMP1 As Object
        Dim riga As Integer

        AzzeraVariabili

        ' The handler also fires when the list is cleared or filtered, which leaves the index at
        ' -1. Variables are reset before this check, so they are reset in that case too.
        If ListaImmagini.SelectedIndex < 0 Then
            Exit Sub
        End If

        'Il mappale o il foglio al quale attribuire l'estratto
        Dim NomeImmagine As String = ListaImmagini.SelectedItem.ToString()

        ' Combina l'URL base con il valore della casella di testo
        Dim fullUrl As String = url & ListaCartelle.SelectedItem.ToString() + "/" & NomeImmagine

        ' Scarica il file come stream
        Using client As New WebClient()
            Try
                Dim imageStream As Stream = client.OpenRead(fullUrl)
                VisualizzaImmagine(imageStream)
            Catch ex As Exception
                MessageBox.Show($"Errore durante il download dell'immagine: {ex.Message}")
            End Try
        End Using

        Dim NomeFile As String
        Dim URLCompleto As String

        ' Modifica dell'estensione a .EMP
        NomeFile = Path.ChangeExtension(NomeImmagine, "EMP")

        ' Combina l'URL base con il valore della casella di testo e aggiunge l'estensione .EMP
        URLCompleto = url & ListaCartelle.SelectedItem.ToString() + "/" & NomeFile

        ' Scarica il file di testo e lo visualizza in una TextBox
        ' The box is emptied first: a failed download leaves no text of the previous image.
        TextBox1.Text = ""
        Using client As New WebClient()
            Try
                Dim stream As Stream = client.OpenRead(URLCompleto)
                Dim content As String = New StreamReader(stream).ReadToEnd()
                ' The response is closed, or its connection stays taken and a later request waits.
                stream.Close()
                TextBox1.Text = content
            Catch ex As Exception
                MessageBox.Show($"Errore durante il download del file di testo: {ex.Message}")
            End Try
        End Using

        EMPFile = TextBox1.Text
        If EMPFile = "" Then
            ' When the data file is empty, a minimal two-record content is used so that loading
            ' can go on.
            EMPFile = "0|AUTOALLESTITO|0|0|0|0|0|0|0|0|" + vbCrLf +
                    "6|INQUADRAMENTO|0|0|1|0|0|0|" + vbCrLf
        End If

        'il file è completo e quindi non faccio il merge
        EMP1 = Split(EMPFile, vbCrLf)
        EMPLocale = ""
        ' Skipping the last element assumes the text ends with vbCrLf; otherwise its real last
        ' line is lost.
        For riga = 0 To UBound(EMP1) - 1
            ' Drops every line that contains "6|DITTA|" anywhere in it.
            If InStr(EMP1(riga), "6|DITTA|") < 1 Then
                EMPLocale = EMPLocale + EMP1(riga) + vbCrLf
            Else

            End If

        Next riga

        'carico il file PNG
        EMP = EMPLocale
        NomeEstratto = ListaImmagini.SelectedItem.ToString()
        CaricaEstrattoOriginale()
        Zoom_Tutto()

    End Sub

    Private Sub VisualizzaImmagine(imageStream As Stream)
        ' Carica l'immagine dal flusso nella PictureBox
        Dim immagine = System.Drawing.Image.FromStream(imageStream)
        ' Chiudi lo stream
        imageStream.Close()

        MancaImmagine = 1
        ' New Bitmap draws a separate copy of the decoded image, which is then released.
        BitMap = New Bitmap(immagine)
        immagine.Dispose()

    End Sub

    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
        ScattaUnaFoto
    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        Me.Close()
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        Rigenerazione

        AzzeraVariabili

        Zoom_Tutto()
    End Sub

    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles ToolStripButton5.Click
        Dim ftpServer As String = System.Configuration.ConfigurationManager.AppSettings("FtpDALVOLIX")
        Dim ftpUsername As String = System.Configuration.ConfigurationManager.AppSettings("FtpUtenteDALVOLIX")
        Dim ftpPassword As String = System.Configuration.ConfigurationManager.AppSettings("FtpPasswordDALVOLIX")

        Form5.Show()
        Dim Valore As Integer = ListBox3.Items.Count()
        For I As Long = 0 To ListBox3.Items.Count - 1
            ' FileRemoto holds the local path to send, in the folder named after the province's
            ' first two characters, and FileLocale holds the server folder name.
            FileRemoto = CartellaOK_Geo + "\DALVOLIX\" + Mid(ListaCartelle.Items(ListaCartelle.SelectedIndex), 1, 2) + "\" + ListBox3.Items(I)
            FileLocale = ListaCartelle.Items(ListaCartelle.SelectedIndex)
            UploadFile1(FileRemoto, ftpServer + "/" + FileLocale, ftpUsername, ftpPassword)
            ' The .EMP file next to each PNG is sent to the same folder.
            UploadFile1(Path.ChangeExtension(FileRemoto, "EMP"), ftpServer + "/" + FileLocale, ftpUsername, ftpPassword)
            ' The counter starts at 0, so the last item shows Valore - 1.
            Me.Text = I.ToString + " - " + Valore.ToString
        Next
        Form5.Dispose()
        MsgBox("Fatto!")
    End Sub

    Private Sub UploadFile1(filePath As String, ftpServer As String, ftpUsername As String, ftpPassword As String)

        ' Crea l'URI FTP di destinazione
        Dim ftpUri As New Uri(ftpServer + "/" + Path.GetFileName(filePath))

        ' Crea un oggetto WebClient per effettuare l'upload
        Using client As New WebClient()
            ' Imposta le credenziali FTP
            client.Credentials = New NetworkCredential(ftpUsername, ftpPassword)

            ' Effettua l'upload del file
            Try
                ' Errors are caught for each file, so one failed upload shows a message and the
                ' batch goes on.
                client.UploadFile(ftpUri, filePath)
            Catch ex As Exception
                MessageBox.Show("Errore durante l'upload del file " & Path.GetFileName(filePath) & ": " & ex.Message)
            End Try
        End Using
    End Sub

    Private Sub ListBox4_Click(sender As Object, e As EventArgs) Handles ListBox4.Click
        Dim i As Integer
        Dim Linea As String
        If ListBox4.SelectedIndex < 0 Then
            Exit Sub
        End If
        Linea = ListBox4.Items(ListBox4.SelectedIndex)

        ' Walks backwards so that RemoveAt does not shift items not yet checked. The filter
        ' removes items from the list, and only choosing the province again reloads them.
        For i = ListaImmagini.Items.Count - 1 To 0 Step -1
            If InStr(ListaImmagini.Items.Item(i), Linea) = 0 Then
                ListaImmagini.Items.RemoveAt(i)
            End If
        Next
    End Sub

    Private Sub ToolStripButton6_Click(sender As Object, e As EventArgs) Handles ToolStripButton6.Click
        Dim i As Integer
        Dim Linea As String = "INTERO"

        ' Walks backwards for the same reason as the ListBox4 filter. Names are upper-cased first,
        ' so "intero" and "Intero" also match.
        For i = ListaImmagini.Items.Count - 1 To 0 Step -1
            If InStr(UCase(ListaImmagini.Items.Item(i)), Linea) = 0 Then
                ListaImmagini.Items.RemoveAt(i)
            End If
        Next
    End Sub

    Private Sub DALVOLIX_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        InterrompiComando()

        AzzeraVariabili

        PuntoTot = 0
        LineaTot = 0
        Ridisegna2

    End Sub


    Private Sub ToolStripButton7_Click(sender As Object, e As EventArgs) Handles ToolStripButton7.Click
        RasterTot = 0
        AzzeraVariabili

        ListBox1.Items.Clear()
        ListBox2.Items.Clear()

        Mappe_TXT = ""
        PuntoTot = 0
        LineaTot = 0

        Zoom_Tutto()
    End Sub

    Private Sub ListBox4_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox4.SelectedIndexChanged

    End Sub
End Class
