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
    Public DrivePregeoProg As String
    Public PregeoSiNo As Integer
    Public Prosigle As String

    Public Class A_LibrettoSplit
        Public Estratto As String = ""
        Public Estratto7 As String = ""
        Public Estratto8 As String = ""
        Public EstrattoINQUADRAMENTO As String = ""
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

    Public Sub EsplodiEstratto()
    End Sub

    Public Sub ComponiEstratto()
    End Sub

    Public Sub EsplodiPDFPubblicoPregeo()
    End Sub

End Module
