Imports System.Threading
Imports System.Runtime.ExceptionServices
Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Every test runs on the UI thread, where Form1 (default instance) lives as in the program.
''' Modal windows (MsgBox, InputBox, file dialogs) get the answers queued with Rispondi, which the
''' thread's timer hands to the window that opens.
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

    ''' <summary>One answer per modal window: a MsgBoxResult, a text for InputBox or a path for
    ''' the file dialogs, an Action(Of Form) that fills in and closes a program window, Nothing to
    ''' cancel.</summary>
    Public Sub Rispondi(ParamArray Valori() As Object)
        For Each V In Valori
            Risposte.Enqueue(V)
        Next
    End Sub

    ''' <summary>An answer that passes Annota the message box's text (the title for other
    ''' windows) and closes it with OK.</summary>
    Public Function LeggiMessaggio(Annota As Action(Of String)) As Action(Of Form)
        Return Sub(f)
                   Dim C = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                   Annota(If(C Is Nothing, f.Text, C.GetValue(f)))
                   f.DialogResult = DialogResult.OK
               End Sub
    End Function

    ''' <summary>Raises C's protected event Nome (OnMouseDown, OnClick...) as the user would.</summary>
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
                                   ' Form1 is not shown: its Load would read the runner's command line.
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
