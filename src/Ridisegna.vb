Module Ridisegna

    Public Sub Ridisegna2()
    End Sub

End Module
