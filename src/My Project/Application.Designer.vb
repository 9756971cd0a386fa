Namespace My
    ' Avvio: il compilatore fornisce My.Application; qui si indica solo la finestra principale.
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.OK_GeoVisualizzaAnteprima.Form1
        End Sub
    End Class
End Namespace
