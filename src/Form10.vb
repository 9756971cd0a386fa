''' <summary>
''' Lists each distinct Codice of Punto and then Linea once, as layers. The two buttons set Congela
''' on every point and line of the selected layer, -1 to freeze and 0 to thaw, and then redraw;
''' Ridisegna2 skips entities whose Congela is -1.
''' </summary>
Public Class Form10

    Private Sub Form10_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Layers are the Codice values of Punto and Linea.
        ListBox1.Items.Clear()
        For I = 0 To PuntoTot - 1
            If Not ListBox1.Items.Contains(Punto(I).Codice & "") Then ListBox1.Items.Add(Punto(I).Codice & "")
        Next
        For I = 0 To LineaTot - 1
            If Not ListBox1.Items.Contains(Linea(I).Codice & "") Then ListBox1.Items.Add(Linea(I).Codice & "")
        Next
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Congela(-1)
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Congela(0)
    End Sub

    ''' <summary>
    ''' Freezes (-1, not drawn) or thaws (0) the selected layer.
    ''' </summary>
    Private Sub Congela(Valore As Integer)
        ' With no selection Livello is Nothing, which VB compares equal to "", so only entities
        ' with an empty or missing Codice change.
        Dim Livello As String = ListBox1.SelectedItem
        For I = 0 To PuntoTot - 1
            If Punto(I).Codice & "" = Livello Then Punto(I).Congela = Valore
        Next
        For I = 0 To LineaTot - 1
            If Linea(I).Codice & "" = Livello Then Linea(I).Congela = Valore
        Next
        Ridisegna2()
    End Sub

End Class
