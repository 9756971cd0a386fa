Partial Public Class Form1

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Under Mono the right-hand bar stays horizontal and the top panel is sized wrongly,
        ' covering the menus: the bar stacks vertically and the panel keeps the height of its rows.
        ToolStrip5.LayoutStyle = ToolStripLayoutStyle.VerticalStackWithOverflow
        ToolStripContainer1.TopToolStripPanel.AutoSize = False
        ' The focus sits on the top panel, which takes the arrows as dialog keys: they go on to Form1_KeyDown.
        AddHandler ToolStripContainer1.TopToolStripPanel.PreviewKeyDown, Sub(s, a) If a.KeyCode >= Keys.Left And a.KeyCode <= Keys.Down Then a.IsInputKey = True
        CreaCartellaOK_Geo()
        ' The other S/N views start from their modules' values; points start visible, so the
        ' first Punti S/N hides them and point-only files (XYZ, CSV, AGG) show their points.
        Configura.PuntiSiNo = 1
    End Sub

    Private Sub Form1_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' A file on the command line opens as from Apri Estratto, without a dialog, once the
        ' view has its size (under Mono it is still 0 wide in Load and Zoom Tutto would give NaN).
        If My.Application.CommandLineArgs.Count > 0 Then
            Commando = My.Application.CommandLineArgs(0)
            ToolStripMenuItem2_Click(sender, e)
        End If
    End Sub

    Private Sub PrimoStatoAnnulla()
        ' The extract just opened is the first state, so the first change can be undone.
        StatiAnnulla.Clear()
        StatiAnnullaCount = 0
        StatiAnnullaIndice = -1
        Salvaundo()
    End Sub

    Private Sub ToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem2.Click
        ApriEstratto()
        If ContinuaSiNo = -1 Then Exit Sub
        CaricaEstrattoOriginale()
        Zoom_Tutto()
        PrimoStatoAnnulla()
    End Sub

    Private Sub ToolStripMenuItem4_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem4.Click
        ApriModulistica()
        PrimoStatoAnnulla()
    End Sub

    Private Sub ToolStripMenuItem7_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem7.Click
        ApriEstrattoXYZ()
        PrimoStatoAnnulla()
    End Sub

    Private Sub ToolStripMenuItem10_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem10.Click
        CreaEstrattodaEXCEL()
        PrimoStatoAnnulla()
    End Sub

    Private Sub ToolStripMenuItem8_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem8.Click
        ApriEstrattoAGG()
        PrimoStatoAnnulla()
    End Sub

    Private Sub ToolStripMenuItem11_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem11.Click
        ApriEstrattoSMP()
        PrimoStatoAnnulla()
    End Sub

    Private Sub ToolStripMenuItem12_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem12.Click
        ApriEstrattoXMP()
        PrimoStatoAnnulla()
    End Sub

    Private Sub ToolStripMenuItem5_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem5.Click
        ApriEstrattoDat()
        CaricaEstrattoOriginale()
        Zoom_Tutto()
        PrimoStatoAnnulla()
    End Sub

    Private Sub ChiudiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ChiudiToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub SchermoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SchermoToolStripMenuItem.Click
        ScattaUnaFoto()
    End Sub

    Private Sub ToolStripMenuItem6_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem6.Click
        IncollaPNG.Show()
    End Sub

    Private Sub INFOIMMAGINEToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles INFOIMMAGINEToolStripMenuItem.Click
        InfoImmagine.Show()
    End Sub

    Private Sub SpostaRasterToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SpostaRasterToolStripMenuItem.Click
        SpostaRaster.Show()
    End Sub

    Private Sub FinestraXCartiglioToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FinestraXCartiglioToolStripMenuItem.Click
        Cartiglio.Show()
    End Sub

    Private Sub AffiancaOrizzontale_Click(sender As Object, e As EventArgs) Handles AffiancaToolStripMenuItem.Click, AffiancaOrizzontaleToolStripMenuItem1.Click
        AffiancaOrizzontale()
    End Sub

    Private Sub AffiancaVerticale_Click(sender As Object, e As EventArgs) Handles AffiancaVerticaleToolStripMenuItem.Click, AffiancaVerticaleToolStripMenuItem1.Click
        AffiancaVerticale()
    End Sub

    Private Sub AffiancaStep2_Click(sender As Object, e As EventArgs) Handles AffiancaStep2ToolStripMenuItem.Click, AffiancaStep2ToolStripMenuItem1.Click
        AffiancaStep2()
    End Sub

    Private Sub AffiancaStep3_Click(sender As Object, e As EventArgs) Handles AffiancaStep3ToolStripMenuItem.Click, AffiancaStep3ToolStripMenuItem1.Click
        AffiancaStep3()
    End Sub

    Private Sub DALVOLIXWebArchiveToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DALVOLIXWebArchiveToolStripMenuItem.Click
        DALVOLIX.Show()
    End Sub

    Private Sub GestioneToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GestioneToolStripMenuItem.Click
        PlanimetrieGestione.Show()
    End Sub

    Private Sub SalvaModificheToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalvaModificheToolStripMenuItem.Click
        SalvaModifiche()
    End Sub

    Private Sub ToolStripMenuItem19_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem19.Click
        ComandoTAG = ToolStripMenuItem19.Tag
        EseguiComandoTAG()
    End Sub

    Private Sub ToolStripMenuItem20_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem20.Click
        ComandoTAG = ToolStripMenuItem20.Tag
        EseguiComandoTAG()
    End Sub

    Private Sub Form1_DragDrop(sender As Object, e As DragEventArgs) Handles Me.DragDrop
        Commando = e.Data.GetData(DataFormats.FileDrop)(0)
        ToolStripMenuItem2_Click(sender, e)
    End Sub

    Private Sub Form1_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        SalvaModificheEstratto()
    End Sub

    Private Sub PictureBox1_Resize(sender As Object, e As EventArgs) Handles PictureBox1.Resize
        ' Before the first drawing there is nothing to redraw; the resizes inside
        ' InitializeComponent come when Form1 does not exist yet.
        If PictureBox1.Image IsNot Nothing Then Ridisegna2()
    End Sub

    Private Sub ToolStripContainer1_MouseWheel(sender As Object, e As MouseEventArgs) Handles ToolStripContainer1.MouseWheel
        ' Under Mono the wheel goes to the focused control, the container: over the view it is passed on.
        Dim P As Point = PictureBox1.PointToClient(Cursor.Position)
        If PictureBox1.ClientRectangle.Contains(P) Then PictureBox1_MouseWheel(PictureBox1, New MouseEventArgs(e.Button, e.Clicks, P.X, P.Y, e.Delta))
    End Sub

    Private Sub PictureBox1_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseDown
        ' Right button drags the view (PAN Dinamico); the left passes the click to the active command.
        PosizMouX = e.X
        PosizMouY = e.Y
        If e.Button = MouseButtons.Left Then
            IncrocioX = e.X
            IncrocioY = e.Y
            IncrocioXX = CentroX + e.X / Scala
            IncrocioYY = CentroY - e.Y / Scala
            EseguiClick()
        End If
    End Sub

    Private Sub PictureBox1_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseMove
        CursoreX = CentroX + e.X / Scala
        CursoreY = CentroY - e.Y / Scala
        ToolStripStatusLabel1.Text = "E " & Replace(Format(CursoreX, "0.000"), ",", ".")
        ToolStripStatusLabel2.Text = "N " & Replace(Format(CursoreY, "0.000"), ",", ".")
        If e.Button = MouseButtons.Right Then
            CentroX = CentroX - (e.X - PosizMouX) / Scala
            CentroY = CentroY + (e.Y - PosizMouY) / Scala
            PosizMouX = e.X
            PosizMouY = e.Y
            Ridisegna2()
        End If
    End Sub

End Class
