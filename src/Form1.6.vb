Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Esegue il passo del comando di disegno attivo (Comando_Disegno) sul punto cliccato
    ''' IncrocioXX/IncrocioYY.
    ''' </summary>
    Public Sub EseguiClick()
    End Sub

End Class
