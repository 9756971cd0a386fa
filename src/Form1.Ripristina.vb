' Event handlers for the main form. Two toolbar buttons scale the number in a toolbar text box up
' or down by ten percent. One menu item steps forward through a stored list of extract states,
' resetting counters and reloading and redrawing the chosen state while keeping the view centre.
' Other items either set a command tag and run it or show area information. Dragged files are
' accepted as a copy, and Dispose releases the component container before the base form.
Partial Public Class Form1

    Private Sub ToolStripButton9_Click(sender As Object, e As EventArgs) Handles ToolStripButton9.Click
        ' Val only reads a dot as the decimal separator, so a comma from a culture-formatted
        ' result is turned back into a dot to keep the value readable on the next click.
        ToolStripTextBox1.Text = (Val(ToolStripTextBox1.Text) * 1.1).ToString.Replace(",", ".")
    End Sub

    Private Sub ToolStripButton10_Click(sender As Object, e As EventArgs) Handles ToolStripButton10.Click
        ToolStripTextBox1.Text = (Val(ToolStripTextBox1.Text) * 0.9).ToString.Replace(",", ".")
    End Sub
    Private Sub UndoToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ToolStripMenuItem21_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem21.Click
        ' The index only moves forward while it is below the last stored state; at the last state
        ' it stays put and a message is shown instead.
        If ArchivioEntita.StatiAnnullaIndice < ArchivioEntita.StatiAnnullaCount - 1 Then
            ArchivioEntita.StatiAnnullaIndice += 1
            NumeroParticelle = 0
            PuntoNumero = 0
            ' Counters and text buffers are cleared so the reload rebuilds them from the selected
            ' state rather than adding to old values.
            NumeroFabb = 0 : NumeroLinee = 0 : NumeroLineeTrat = 0 : NumeroMisurate = 0 : NumeroSchema = 0 : NumeroLineeTrat = 0 : NumeroLineeP = 0
            Proposta = "" : Libretto = ""
            Pregeo.LibrettoSplit.Estratto = ArchivioEntita.StatiAnnulla(ArchivioEntita.StatiAnnullaIndice)
            EMP = Pregeo.LibrettoSplit.Estratto

            ' The centre is saved here and written back after loading, so the view position
            ' survives the reload.
            Dim X = CentroX, Y = CentroY
            CaricaEstrattoOriginale()
            CentroX = X
            CentroY = Y
            Ridisegna.Ridisegna2()
        Else
            MsgBox("Ciucco!")
        End If
    End Sub


    Private Sub ToolStripMenuItem23_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem23.Click

        ComandoTAG = "Elimina_punto_EStratto"
        EseguiComandoTAG() : Exit Sub

    End Sub

    Private Sub ToolStripMenuItem24_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem24.Click
        ComandoTAG = "Info_Area"
        EseguiComandoTAG() : Exit Sub
    End Sub

    Private Sub ToolStripMenuItem25_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem25.Click
        InfoAree()
    End Sub

    Private Sub Form1_DragEnter(sender As Object, e As DragEventArgs) Handles Me.DragEnter

        ' Allow the drop when files are dragged onto the form
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        End If
    End Sub

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are disposed only on an explicit dispose call and only if the container
            ' exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
