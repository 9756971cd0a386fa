''' <summary>
''' State and routines of the Pregeo files: libretto, extract split by row type, PDF modulistica.
''' </summary>
Module Pregeo

    Public ListaGaussx As New List(Of Double)
    Public ListaGaussy As New List(Of Double)
    Public LibrettoSplit As New A_LibrettoSplit
    Public DecoMappa As A_DecoMappa
    Public PDF_Modulistica As String
    Public PDF_TempLibretto As String
    Public PDF_Proposta As String
    Public PDF_CodiceEstratto As String
    ''' <summary>Drive where Pregeo is installed (key DrivePregeoProg in App.config): its
    ''' extracts are in DrivePregeoProg &amp; "\pregeo\estratti".</summary>
    Public DrivePregeoProg As String = System.Configuration.ConfigurationManager.AppSettings("DrivePregeoProg")
    Public PregeoSiNo As Integer = If(IO.Directory.Exists(DrivePregeoProg & "\pregeo\estratti"), 1, 0)
    Public Prosigle As String

    Public Class A_LibrettoSplit
        Public Estratto As String = ""
        Public Estratto7 As String = ""
        Public Estratto8 As String = ""
        Public EstrattoINQUADRAMENTO As String = ""
        ''' <summary>Other rows: before the first point or outline (Testa) and after (Altro).</summary>
        Public EstrattoTesta As String = ""
        Public EstrattoAltro As String = ""
        ''' <summary>"6|ESTRATTO DI MAPPA AGGIORNATO|" and everything after it, as is.</summary>
        Public EstrattoProposta As String = ""
    End Class

    Public Structure A_DecoMappa
        Dim ScalaMappa As Double
        Dim INORD As Double
        Dim IEST As Double
        Dim ParolaNord As String
        Dim ParolaEst As String
        Dim ParametroNord As Double
        Dim ParametroEst As Double
        Dim X1, X2, X3, X4, X5, X6, XXX, CorX1, CorX2 As Integer
        Dim Y1, Y2, Y3, Y4, Y5, Y6, YYY, CorY1, CorY2 As Integer
        Dim NuparX, NuparY As Integer
        Dim Immagine As Bitmap
    End Structure

    ''' <summary>
    ''' Splits LibrettoSplit.Estratto by row type, each with its vbCrLf: 7| outlines, 8| points,
    ''' the 6|INQUADRAMENTO| row, the others in their order; the proposal stays whole.
    ''' </summary>
    Public Sub EsplodiEstratto()
        Dim Righe() As String, Testo As String, i, Posizione As Integer

        With LibrettoSplit
            .Estratto7 = "" : .Estratto8 = "" : .EstrattoINQUADRAMENTO = ""
            .EstrattoTesta = "" : .EstrattoAltro = "" : .EstrattoProposta = ""
            Testo = .Estratto

            Posizione = InStr(Testo, "6|ESTRATTO DI MAPPA AGGIORNATO|")
            If Posizione > 0 Then
                .EstrattoProposta = Mid(Testo, Posizione)
                Testo = Left(Testo, Posizione - 1)
            End If

            Righe = Split(Testo, vbCrLf)
            For i = 0 To UBound(Righe)
                ' The final vbCrLf leaves an empty last element, which is not a row.
                If i = UBound(Righe) And Righe(i) = "" Then Exit For
                If Left(Righe(i), 2) = "7|" Then
                    .Estratto7 &= Righe(i) & vbCrLf
                ElseIf Left(Righe(i), 2) = "8|" Then
                    .Estratto8 &= Righe(i) & vbCrLf
                ElseIf Left(Righe(i), 16) = "6|INQUADRAMENTO|" Then
                    .EstrattoINQUADRAMENTO = Righe(i) & vbCrLf
                ElseIf .Estratto7 = "" And .Estratto8 = "" Then
                    .EstrattoTesta &= Righe(i) & vbCrLf
                Else
                    .EstrattoAltro &= Righe(i) & vbCrLf
                End If
            Next
        End With

    End Sub

    ''' <summary>
    ''' Rebuilds LibrettoSplit.Estratto: header, points, outlines, other rows, INQUADRAMENTO
    ''' last (ImportaMappaPNG looks for it in the last row) and then the proposal.
    ''' </summary>
    Public Sub ComponiEstratto()
        With LibrettoSplit
            .Estratto = .EstrattoTesta & .Estratto8 & .Estratto7 & .EstrattoAltro & .EstrattoINQUADRAMENTO & .EstrattoProposta
        End With
    End Sub

    ''' <summary>
    ''' Keeps only the libretto rows ("n|...|") of the Modulistica PDF text: those before
    ''' "6|ESTRATTO DI MAPPA|" go to PDF_TempLibretto, from there on (extract and proposal) to
    ''' PDF_Proposta. The extract's code is the second field of its 0| row, the same row that
    ''' begins its EMP in the Pregeo extracts folder.
    ''' </summary>
    Public Sub EsplodiPDFPubblicoPregeo()
        Dim Riga As String, Sezione As Integer = 0

        PDF_TempLibretto = ""
        PDF_Proposta = ""
        PDF_CodiceEstratto = ""

        For Each Riga In Split(Replace(PDF_Modulistica, vbCrLf, vbLf), vbLf)
            If Mid(Riga, 2, 1) = "|" Then
                If Left(Riga, 20) = "6|ESTRATTO DI MAPPA|" Then Sezione = 1
                If Sezione = 0 Then
                    PDF_TempLibretto &= Riga & vbCrLf
                Else
                    PDF_Proposta &= Riga & vbCrLf
                    If PDF_CodiceEstratto = "" And Left(Riga, 2) = "0|" Then PDF_CodiceEstratto = Split(Riga, "|")(1)
                End If
            End If
        Next

    End Sub

End Module
