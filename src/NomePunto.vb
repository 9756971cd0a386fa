''' <summary>
''' A dialog that edits the new point's name and description kept in Configura. It tells the calling
''' command, through ContinuaSiNo, whether to go on (1) or stop (-1).
''' </summary>
Public Class NomePunto

    Private Sub NomePunto_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TextBox1.Text = Configura.NuovoNomePunto
        TextBox2.Text = Configura.NuovaDescrizione
    End Sub

    Private Sub NomePunto_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' OK passes name and description to the command; closing otherwise means Annulla.
        If Me.DialogResult = DialogResult.OK Then
            Configura.NuovoNomePunto = TextBox1.Text
            Configura.NuovaDescrizione = TextBox2.Text
            ContinuaSiNo = 1
        Else
            ContinuaSiNo = -1
        End If
    End Sub

End Class
