Imports System.Threading
Imports System.Runtime.ExceptionServices
Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Ogni prova gira sul filo dell'interfaccia, dove vive Form1 (istanza predefinita) come nel
''' programma. Le finestre modali (MsgBox, InputBox, dialoghi dei file) ricevono le risposte messe
''' in coda con Rispondi, che il timer del filo consegna alla finestra che si apre.
''' </summary>
Friend Module Ambiente

    Private Ponte As Control
    Private ReadOnly Risposte As New Queue(Of Object)
    Public Cartella As String

    Public Sub Esegui(Azione As Action)
        If Ponte Is Nothing Then Avvia()
        Dim Errore As Exception = Nothing
        Ponte.Invoke(Sub()
                         Try
                             Azione()
                         Catch ex As Exception
                             Errore = ex
                         End Try
                     End Sub)
        Risposte.Clear()
        If Errore IsNot Nothing Then ExceptionDispatchInfo.Capture(Errore).Throw()
    End Sub

    ''' <summary>Una risposta per finestra modale: un MsgBoxResult, un testo per InputBox o un
    ''' percorso per i dialoghi dei file, un Action(Of Form) che compila e chiude una finestra del
    ''' programma, Nothing per annullare.</summary>
    Public Sub Rispondi(ParamArray Valori() As Object)
        For Each V In Valori
            Risposte.Enqueue(V)
        Next
    End Sub

    ''' <summary>Una risposta che passa ad Annota il testo della finestra di messaggio (il titolo
    ''' per le altre finestre) e la chiude con OK.</summary>
    Public Function LeggiMessaggio(Annota As Action(Of String)) As Action(Of Form)
        Return Sub(f)
                   Dim C = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                   Annota(If(C Is Nothing, f.Text, C.GetValue(f)))
                   f.DialogResult = DialogResult.OK
               End Sub
    End Function

    ''' <summary>Solleva l'evento protetto Nome (OnMouseDown, OnClick...) di C come farebbe l'utente.</summary>
    Public Sub Evento(C As Control, Nome As String, Argomenti As EventArgs)
        GetType(Control).GetMethod(Nome, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(C, {Argomenti})
    End Sub

    Public ReadOnly Property Principale As OK_GeoVisualizzaAnteprima.Form1
        Get
            Return OK_GeoVisualizzaAnteprima.My.MyProject.Forms.Form1
        End Get
    End Property

    Private Sub Avvia()
        Dim Pronto As New ManualResetEvent(False)
        Dim Filo As New Thread(Sub()
                                   Ponte = New Control()
                                   Ponte.CreateControl()
                                   Dim T As New System.Windows.Forms.Timer With {.Interval = 150}
                                   AddHandler T.Tick, AddressOf Consegna
                                   T.Start()
                                   ' Form1 non si mostra: il suo Load leggerebbe la riga di comando del runner.
                                   OK_GeoVisualizzaAnteprima.My.MyProject.Forms.Form1.CreateControl()
                                   OK_GeoVisualizzaAnteprima.OK_Geo.CreaCartellaOK_Geo()
                                   Pronto.Set()
                                   Application.Run()
                               End Sub)
        Filo.IsBackground = True
        Filo.SetApartmentState(ApartmentState.STA)
        Filo.Start()
        Pronto.WaitOne()
        Cartella = OK_GeoVisualizzaAnteprima.OK_Geo.CartellaOK_Geo
    End Sub

    Private Sub Consegna(sender As Object, e As EventArgs)
        For Each Finestra As Form In Application.OpenForms
            If Not Finestra.Modal Then Continue For
            Dim V As Object = If(Risposte.Count > 0, Risposte.Dequeue(), Nothing)
            If TypeOf V Is Action(Of Form) Then
                CType(V, Action(Of Form))(Finestra)
            ElseIf TypeOf V Is MsgBoxResult Then
                Finestra.DialogResult = CType(V, DialogResult)
            ElseIf TypeOf V Is String Then
                Scrivi(Finestra, V)
            Else
                Finestra.DialogResult = DialogResult.Cancel
            End If
            Return
        Next
    End Sub

    Private Sub Scrivi(Finestra As Form, Testo As String)
        For Each C As Control In Tutti(Finestra)
            If TypeOf C Is TextBox OrElse TypeOf C Is ComboBox Then C.Text = Testo
        Next
        For Each C As Control In Tutti(Finestra)
            If TypeOf C Is Button AndAlso (C.Text.Replace("&", "") = "OK" OrElse C.Text.Replace("&", "") = "Open" OrElse C.Text.Replace("&", "") = "Save") Then
                CType(C, Button).PerformClick()
                Return
            End If
        Next
    End Sub

    Private Iterator Function Tutti(C As Control) As IEnumerable(Of Control)
        For Each Figlio As Control In C.Controls
            Yield Figlio
            For Each Nipote In Tutti(Figlio)
                Yield Nipote
            Next
        Next
    End Function

End Module
