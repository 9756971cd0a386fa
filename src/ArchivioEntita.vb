''' <summary>
''' Keeps the drawing's shared state at module level. This covers fixed-size arrays of points,
''' lines, circles, arcs and texts, each with a Tot counter of filled slots, plus the undo snapshot
''' list, the active command code and the coordinates of picked points. Other modules read and write
''' these fields directly. The Configura record also serves as scratch space for computed points and
''' measurements. IncrementaNuovoNome advances the proposed point name past every name already in
''' use.
''' </summary>
Module ArchivioEntita

    Public Configura As A_Configura
    Public SoloVisual As Integer = 5000
    ''' <summary>
    ''' Holds the snapshots stored by Salvaundo. StatiAnnullaIndice marks the current snapshot and
    ''' StatiAnnullaCount caches the list length, so both must stay in step with the list.
    ''' </summary>
    Public StatiAnnulla As New List(Of String)
    Public StatiAnnullaIndice As Integer
    Public StatiAnnullaCount As Integer
    ''' <summary>
    ''' Comando_Disegno holds the active command and the variables after it are command codes. The
    ''' Calcolo routines set it back to 0 when the name dialog is cancelled.
    ''' </summary>
    Public Comando_Disegno As Integer = 0
    Public Disegna_Punto_Estratto As Integer = 1
    Public Disegna_Particella As Integer = 2
    Public Disegna_Fabbricato As Integer = 3
    Public Inquadra_Immagine As Integer = 4
    Public Info_Distanza2P As Integer = 5
    Public Scala_Grafica As Integer = 6
    Public Info_MisurateDa1PF As Integer = 7
    Public Info_Punto As Integer = 8
    Public Cornice As Integer = 9
    Public Info_Punto1 As Integer = 10
    Public Cornice2 As Integer = 11
    Public Scala_Grafica2 As Integer = 12
    Public Disegno_Punto_SU_Contorno As Integer = 14
    Public SpostaPuntoEstratto As Integer = 15
    Public Elimina_Punto_Estratto As Integer = 16
    Public Info_Area As Integer = 18
    Public Disegno_Punto_Top As Integer = 100
    Public Punto_Medio As Integer = 101
    Public Punto_Allineato As Integer = 102
    Public Punto_Squadro As Integer = 103
    Public Sposta_Raster2p As Integer = 104

    Public PuntoTot As Long
    ''' <summary>
    ''' Array bounds are last indexes, so this array has 10001 slots. PuntoTot counts the filled
    ''' ones from index 0, and the loops here run 0 to PuntoTot - 1.
    ''' </summary>
    Public Punto(10000) As A_Punto

    Public Structure A_Punto
        Dim Nome As String
        Dim X1 As Double
        Dim Y1 As Double
        Dim Z1 As Double
        Dim Descrizione As String
        Dim Codice As String
        Dim Congela As Integer
    End Structure


    Public LineaTot As Long
    Public Linea(10000) As A_Linea

    Public Structure A_Linea
        Dim X1 As Double
        Dim Y1 As Double
        Dim Z1 As Double
        Dim X2 As Double
        Dim Y2 As Double
        Dim Z2 As Double
        Dim Codice As String
        Dim Congela As Integer
    End Structure

    Public CerchioTot As Long
    Public Cerchio(1000) As A_Cerchio

    Public Structure A_Cerchio
        Dim X1 As Double
        Dim Y1 As Double
        Dim Z1 As Double
        Dim Raggio As Double
        Dim Codice As String
        Dim Congela As Integer
    End Structure

    Public ArcoTot As Long
    Public Arco(1000) As A_Arco

    Public Structure A_Arco
        Dim X1 As Double
        Dim Y1 As Double
        Dim Z1 As Double
        Dim Raggio As Double
        Dim Inizio As Single
        Dim Sviluppo As Single
        Dim Codice As String
        Dim Congela As Integer
    End Structure


    Public TestoTot As Long
    Public Testo(1000) As A_Testo

    Public Structure A_Testo
        Dim X1 As Double
        Dim Y1 As Double
        Dim Z1 As Double
        Dim Azimut As Single
        Dim Testo As String
        Dim Font As String
        Dim Codice As String
        Dim Congela As Integer
    End Structure

    Public RasterTot As Integer

    ''' <summary>
    ''' The Primo and Secondo coordinates are the two picked points that the Calcolo constructions
    ''' read.
    ''' </summary>
    Public PrimoPunto As Integer
    Public PrimoPuntoX As Double
    Public PrimoPuntoY As Double
    Public PrimoPuntoZ As Double
    Public SecondoPuntoX As Double
    Public SecondoPuntoY As Double
    Public SecondoPuntoZ As Double
    Public TERZOPuntoX As Double
    Public TERZOPuntoY As Double
    Public TERZOPuntoZ As Double
    Public QUARTOPuntoX As Double
    Public QUARTOPuntoY As Double
    Public QUARTOPuntoZ As Double


    Public Sub IncrementaNuovoNome()

        Dim Sostituzione As String
        Dim Indice1 As Long
        Dim ELE As New List(Of String)


        ' With no points stored the list below is empty, so the result is Str(2), which is " 2"
        ' because Str puts a leading space before positive values.
        If PuntoTot < 1 Then
            Configura.NuovoNomePunto = "1"
        End If

        ' controlla se ha cifre sfuse libere e le utilizza
        ELE.Clear()
        For Indice1 = 0 To PuntoTot - 1
            ' Left-padding each name with spaces to 16 characters makes the string sort follow
            ' numeric order for plain numeric names, for example " 9" before "10".
            ELE.Add(Right("                       " & Punto(Indice1).Nome, 16))
        Next
        ELE.Sort()
        ' Example: names 1, 2, 3, 5 and NuovoNomePunto "2" start the proposal at " 3". It is
        ' bumped to " 4" at name 3 and stays there because 5 differs.
        Sostituzione = Str(Val(Configura.NuovoNomePunto) + 1)
        ' The names are in ascending order and each one equal to the proposed name moves it on, so
        ' the next name is the first free number after the one just used.
        For Indice1 = 0 To ELE.Count - 1
            If Val(Sostituzione) = Val(ELE.Item(Indice1)) Then Sostituzione = Str(Val(Sostituzione) + 1)
        Next
        Configura.NuovoNomePunto = Sostituzione
    End Sub

    ''' <summary>
    ''' Works as a shared scratch record. Nome, X, Y, Z and Des carry the point being built or
    ''' snapped, and D, AZ and AZCent hold the last distance and azimuth from CARPO (AZ in radians,
    ''' AZCent in gon).
    ''' </summary>
    Public Structure A_Configura
        Dim Incrementa As Integer
        Dim NuovoNomePunto As String
        Dim NuovaDescrizione As String
        Dim ToponimiSiNo As Integer
        Dim GraffaSiNo As Integer
        Dim HNomi As Double
        Dim HSimboli As Double
        Dim D As Double
        Dim D1 As Double
        Dim D2 As Double
        Dim D3 As Double
        Dim AZ As Double
        Dim AZCent As Double
        Dim Distanza1 As Double
        Dim PuntiSiNo As Integer


        Dim Nome As String
        Dim X As Double
        Dim Y As Double
        Dim Z As Double
        Dim Des As String

        Dim Nome1 As String
        Dim X1 As Double
        Dim Y1 As Double
        Dim Z1 As Double
        Dim Des1 As String

        Dim Nome2 As String
        Dim X2 As Double
        Dim Y2 As Double
        Dim Z2 As Double
        Dim Des2 As String

        Dim Nome3 As String
        Dim X3 As Double
        Dim Y3 As Double
        Dim Z3 As Double
        Dim Des3 As String

        Dim Nome4 As String
        Dim X4 As Double
        Dim Y4 As Double
        Dim Z4 As Double
        Dim Des4 As String

        Dim Nome5 As String
        Dim X5 As Double
        Dim Y5 As Double
        Dim Z5 As Double
        Dim Des5 As String

        Dim Nome6 As String
        Dim X6 As Double
        Dim Y6 As Double
        Dim Z6 As Double
        Dim Des6 As String


        Dim GrigliaSiNo As Integer


    End Structure

End Module
