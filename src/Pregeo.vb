''' <summary>
''' Stato e routine dei file Pregeo: libretto, estratto diviso per tipo di riga, modulistica PDF.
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
    ''' <summary>Unità in cui è installato Pregeo (chiave DrivePregeoProg di App.config): i suoi
    ''' estratti stanno in DrivePregeoProg &amp; "\pregeo\estratti".</summary>
    Public DrivePregeoProg As String = System.Configuration.ConfigurationManager.AppSettings("DrivePregeoProg")
    Public PregeoSiNo As Integer = If(IO.Directory.Exists(DrivePregeoProg & "\pregeo\estratti"), 1, 0)
    Public Prosigle As String

    Public Class A_LibrettoSplit
        Public Estratto As String = ""
        Public Estratto7 As String = ""
        Public Estratto8 As String = ""
        Public EstrattoINQUADRAMENTO As String = ""
        ''' <summary>Le altre righe: prima del primo punto o contorno (Testa) e dopo (Altro).</summary>
        Public EstrattoTesta As String = ""
        Public EstrattoAltro As String = ""
        ''' <summary>"6|ESTRATTO DI MAPPA AGGIORNATO|" e tutto ciò che lo segue, com'è.</summary>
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
    ''' Divide LibrettoSplit.Estratto per tipo di riga, ognuna col suo vbCrLf: 7| contorni, 8| punti,
    ''' la riga 6|INQUADRAMENTO|, le altre nel loro ordine; la proposta resta intera.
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
                ' Il vbCrLf finale lascia un ultimo elemento vuoto, che non è una riga.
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
    ''' Ricompone LibrettoSplit.Estratto: testa, punti, contorni, altre righe, INQUADRAMENTO per
    ''' ultima (ImportaMappaPNG la cerca nell'ultima riga) e infine la proposta.
    ''' </summary>
    Public Sub ComponiEstratto()
        With LibrettoSplit
            .Estratto = .EstrattoTesta & .Estratto8 & .Estratto7 & .EstrattoAltro & .EstrattoINQUADRAMENTO & .EstrattoProposta
        End With
    End Sub

    ''' <summary>
    ''' Dal testo della Modulistica PDF tiene solo le righe del libretto ("n|...|"): quelle prima di
    ''' "6|ESTRATTO DI MAPPA|" vanno in PDF_TempLibretto, da lì in poi (estratto e proposta) in
    ''' PDF_Proposta. Il codice dell'estratto è il secondo campo della sua riga 0|, la stessa che
    ''' apre il suo EMP nella cartella degli estratti di Pregeo.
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
