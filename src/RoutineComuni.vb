Module RoutineComuni

    Public Sub ScattaUnaFoto()
    End Sub

    Public Sub MakeTrasparent()
    End Sub

    Public Sub SalvaImmagine_SC(I As Integer)
    End Sub

End Module
