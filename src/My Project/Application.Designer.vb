Namespace My
    ' Startup: the compiler provides My.Application; only the main form is set here.
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.OK_GeoVisualizzaAnteprima.Form1
        End Sub
    End Class
End Namespace
