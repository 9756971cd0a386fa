Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.ListBox2 = New System.Windows.Forms.ListBox()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.ToolStripContainer1 = New System.Windows.Forms.ToolStripContainer()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel4 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ToolStrip5 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton32 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripDropDownButton3 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.PuntoToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PuntoMedioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PuntoAllineatoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PuntoSquadroToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripDropDownButton2 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.DistanzaToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ElencoDistanzeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem24 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem25 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AreeToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MisurateDaUnPFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PuntoToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ElencoPuntiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GuidaOKGeoVisualizzaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VersioneToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripButton35 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton36 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton37 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton38 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton39 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton40 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton41 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton42 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton22 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton43 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton20 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton8 = New System.Windows.Forms.ToolStripButton()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem22 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PNEQDToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PENQDToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem16 = New System.Windows.Forms.ToolStripMenuItem()
        Me.StampaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StampaRasterEStrattoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DuplicaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalvaUnaCopiaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChiudiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InfoEstrattoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem15 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ScadenzaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DitteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ParticelleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EMPToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MisurateToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.PropostaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CodiciPuntiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PuntiViciniToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ParticelleAdiacentiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EsportaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DXFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem14 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CSVToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CSVDioptraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CongelaScongelaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopiaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SchermoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VettorialeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GraficaRasterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImmaginePNGToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton17 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton18 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripTextBox2 = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton11 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton12 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton13 = New System.Windows.Forms.ToolStripButton()
        Me.MenuStrip2 = New System.Windows.Forms.MenuStrip()
        Me.ZoomToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TuttoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RasterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZoomToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZoomToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ComandiDaTastieraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Numerico8SpostaSuToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Numerico2spostaGiùToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Numerico4spostaSinistraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Numerico6spostaDestraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Numerico5zoomTuttoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem18 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CtrlFrecciaSuspostaSuToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CtrlFrecciaGiùspostaGiùToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CtrlFrecciaSinistraspostaSinistraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CtrlFrecciaDestraspostaDestraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TastozoomToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TastozoomMenoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PulsanteDestroMousePANDinamicoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ESCInterrompeIlComandoAttivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CentraSuPuntoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GeorefToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ScalaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.INFOIMMAGINEToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ScalaGraficaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ScalaRasterEstrattoManualeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InquadramentoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InquadramentoRasterEstrattoManualeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SpostaRasterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.FinestraXCartiglioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.EsportaDXFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.VisualizzaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AffiancaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AffiancaVerticaleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AffiancaStep2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AffiancaStep3ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.DALVOLIXWebArchiveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ArchiviaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem17 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GestioneToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EsportaDXFToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AffiancaOrizzontaleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AffiancaOrizzontaleToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AffiancaVerticaleToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AffiancaStep2ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AffiancaStep3ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.VettorizzaEstrattoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DisegnaPuntoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem19 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem20 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DisegnaContornoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem23 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.AnnullaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem21 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.SalvaModificheToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InterrompiComandoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton19 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton7 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripTextBox1 = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton9 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton10 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStripContainer1.BottomToolStripPanel.SuspendLayout()
        Me.ToolStripContainer1.ContentPanel.SuspendLayout()
        Me.ToolStripContainer1.RightToolStripPanel.SuspendLayout()
        Me.ToolStripContainer1.TopToolStripPanel.SuspendLayout()
        Me.ToolStripContainer1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip5.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip3.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.MenuStrip2.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ListBox2
        '
        Me.ListBox2.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListBox2.FormattingEnabled = True
        Me.ListBox2.ItemHeight = 14
        Me.ListBox2.Location = New System.Drawing.Point(646, 152)
        Me.ListBox2.Name = "ListBox2"
        Me.ListBox2.Size = New System.Drawing.Size(318, 186)
        Me.ListBox2.Sorted = True
        Me.ListBox2.TabIndex = 7
        Me.ListBox2.Visible = False
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.Location = New System.Drawing.Point(572, 40)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(317, 316)
        Me.ListBox1.TabIndex = 9
        Me.ListBox1.Visible = False
        '
        'PictureBox5
        '
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(53, 379)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(15, 15)
        Me.PictureBox5.TabIndex = 10
        Me.PictureBox5.TabStop = False
        Me.PictureBox5.Visible = False
        '
        'ToolStripContainer1
        '
        '
        'ToolStripContainer1.BottomToolStripPanel
        '
        Me.ToolStripContainer1.BottomToolStripPanel.Controls.Add(Me.StatusStrip1)
        '
        'ToolStripContainer1.ContentPanel
        '
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.ListBox1)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.ListBox2)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.Label1)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.PictureBox1)
        Me.ToolStripContainer1.ContentPanel.Size = New System.Drawing.Size(1072, 449)
        Me.ToolStripContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStripContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripContainer1.Name = "ToolStripContainer1"
        '
        'ToolStripContainer1.RightToolStripPanel
        '
        Me.ToolStripContainer1.RightToolStripPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ToolStripContainer1.RightToolStripPanel.Controls.Add(Me.ToolStrip5)
        Me.ToolStripContainer1.Size = New System.Drawing.Size(1222, 554)
        Me.ToolStripContainer1.TabIndex = 11
        Me.ToolStripContainer1.Text = "ToolStripContainer1"
        '
        'ToolStripContainer1.TopToolStripPanel
        '
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.MenuStrip1)
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.ToolStrip3)
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.ToolStrip2)
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.MenuStrip2)
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.ToolStrip1)
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel2, Me.ToolStripStatusLabel3, Me.ToolStripStatusLabel4})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 0)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1222, 22)
        Me.StatusStrip1.TabIndex = 0
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.AutoSize = False
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(119, 17)
        Me.ToolStripStatusLabel1.Text = "ToolStripStatusLabel1"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.AutoSize = False
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(119, 17)
        Me.ToolStripStatusLabel2.Text = "ToolStripStatusLabel2"
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.AutoSize = False
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(119, 17)
        Me.ToolStripStatusLabel3.Text = "ToolStripStatusLabel3"
        '
        'ToolStripStatusLabel4
        '
        Me.ToolStripStatusLabel4.Name = "ToolStripStatusLabel4"
        Me.ToolStripStatusLabel4.Size = New System.Drawing.Size(119, 17)
        Me.ToolStripStatusLabel4.Text = "ToolStripStatusLabel4"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Enabled = False
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(239, 201)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(57, 18)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Label1"
        Me.Label1.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(1072, 449)
        Me.PictureBox1.TabIndex = 5
        Me.PictureBox1.TabStop = False
        '
        'ToolStrip5
        '
        Me.ToolStrip5.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip5.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton32, Me.ToolStripDropDownButton3, Me.ToolStripDropDownButton2, Me.ToolStripButton35, Me.ToolStripButton36, Me.ToolStripButton37, Me.ToolStripButton38, Me.ToolStripButton39, Me.ToolStripButton40, Me.ToolStripButton41, Me.ToolStripButton42, Me.ToolStripButton22, Me.ToolStripButton43, Me.ToolStripButton20, Me.ToolStripButton8})
        Me.ToolStrip5.Location = New System.Drawing.Point(0, 3)
        Me.ToolStrip5.Name = "ToolStrip5"
        Me.ToolStrip5.Size = New System.Drawing.Size(150, 327)
        Me.ToolStrip5.TabIndex = 1
        '
        'ToolStripButton32
        '
        Me.ToolStripButton32.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton32.Image = CType(resources.GetObject("ToolStripButton32.Image"), System.Drawing.Image)
        Me.ToolStripButton32.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton32.Name = "ToolStripButton32"
        Me.ToolStripButton32.Size = New System.Drawing.Size(148, 20)
        Me.ToolStripButton32.Text = "Aggiungimi al Desktop"
        '
        'ToolStripDropDownButton3
        '
        Me.ToolStripDropDownButton3.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PuntoToolStripMenuItem3, Me.PuntoMedioToolStripMenuItem, Me.PuntoAllineatoToolStripMenuItem, Me.PuntoSquadroToolStripMenuItem})
        Me.ToolStripDropDownButton3.Image = CType(resources.GetObject("ToolStripDropDownButton3.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripDropDownButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton3.Name = "ToolStripDropDownButton3"
        Me.ToolStripDropDownButton3.Size = New System.Drawing.Size(148, 20)
        Me.ToolStripDropDownButton3.Text = "Disegna"
        Me.ToolStripDropDownButton3.Visible = False
        '
        'PuntoToolStripMenuItem3
        '
        Me.PuntoToolStripMenuItem3.Image = CType(resources.GetObject("PuntoToolStripMenuItem3.Image"), System.Drawing.Image)
        Me.PuntoToolStripMenuItem3.Name = "PuntoToolStripMenuItem3"
        Me.PuntoToolStripMenuItem3.Size = New System.Drawing.Size(156, 22)
        Me.PuntoToolStripMenuItem3.Tag = "Disegnapuntotop"
        Me.PuntoToolStripMenuItem3.Text = "Punto"
        '
        'PuntoMedioToolStripMenuItem
        '
        Me.PuntoMedioToolStripMenuItem.Name = "PuntoMedioToolStripMenuItem"
        Me.PuntoMedioToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.PuntoMedioToolStripMenuItem.Tag = "PuntoMedio"
        Me.PuntoMedioToolStripMenuItem.Text = "Punto Medio"
        '
        'PuntoAllineatoToolStripMenuItem
        '
        Me.PuntoAllineatoToolStripMenuItem.Name = "PuntoAllineatoToolStripMenuItem"
        Me.PuntoAllineatoToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.PuntoAllineatoToolStripMenuItem.Tag = "Puntoallineato"
        Me.PuntoAllineatoToolStripMenuItem.Text = "Punto Allineato"
        '
        'PuntoSquadroToolStripMenuItem
        '
        Me.PuntoSquadroToolStripMenuItem.Name = "PuntoSquadroToolStripMenuItem"
        Me.PuntoSquadroToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.PuntoSquadroToolStripMenuItem.Tag = "puntosquadro"
        Me.PuntoSquadroToolStripMenuItem.Text = "Punto Squadro"
        '
        'ToolStripDropDownButton2
        '
        Me.ToolStripDropDownButton2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DistanzaToolStripMenuItem1, Me.ElencoDistanzeToolStripMenuItem, Me.ToolStripMenuItem24, Me.ToolStripMenuItem25, Me.AreeToolStripMenuItem1, Me.MisurateDaUnPFToolStripMenuItem, Me.PuntoToolStripMenuItem2, Me.ElencoPuntiToolStripMenuItem, Me.GuidaOKGeoVisualizzaToolStripMenuItem, Me.VersioneToolStripMenuItem})
        Me.ToolStripDropDownButton2.Image = CType(resources.GetObject("ToolStripDropDownButton2.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripDropDownButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton2.Name = "ToolStripDropDownButton2"
        Me.ToolStripDropDownButton2.Size = New System.Drawing.Size(148, 20)
        Me.ToolStripDropDownButton2.Text = "Info"
        '
        'DistanzaToolStripMenuItem1
        '
        Me.DistanzaToolStripMenuItem1.Image = CType(resources.GetObject("DistanzaToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.DistanzaToolStripMenuItem1.Name = "DistanzaToolStripMenuItem1"
        Me.DistanzaToolStripMenuItem1.Size = New System.Drawing.Size(200, 22)
        Me.DistanzaToolStripMenuItem1.Tag = "Infodistanza"
        Me.DistanzaToolStripMenuItem1.Text = "Distanza"
        Me.DistanzaToolStripMenuItem1.ToolTipText = "Misura Distanza tra 2 Punti"
        '
        'ElencoDistanzeToolStripMenuItem
        '
        Me.ElencoDistanzeToolStripMenuItem.Image = CType(resources.GetObject("ElencoDistanzeToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ElencoDistanzeToolStripMenuItem.Name = "ElencoDistanzeToolStripMenuItem"
        Me.ElencoDistanzeToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.ElencoDistanzeToolStripMenuItem.Text = "Lista Distanze"
        '
        'ToolStripMenuItem24
        '
        Me.ToolStripMenuItem24.Image = CType(resources.GetObject("ToolStripMenuItem24.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem24.Name = "ToolStripMenuItem24"
        Me.ToolStripMenuItem24.Size = New System.Drawing.Size(200, 22)
        Me.ToolStripMenuItem24.Text = "AREA"
        '
        'ToolStripMenuItem25
        '
        Me.ToolStripMenuItem25.Image = CType(resources.GetObject("ToolStripMenuItem25.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem25.Name = "ToolStripMenuItem25"
        Me.ToolStripMenuItem25.Size = New System.Drawing.Size(200, 22)
        Me.ToolStripMenuItem25.Text = "Aree Grafiche SG"
        '
        'AreeToolStripMenuItem1
        '
        Me.AreeToolStripMenuItem1.Image = CType(resources.GetObject("AreeToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.AreeToolStripMenuItem1.Name = "AreeToolStripMenuItem1"
        Me.AreeToolStripMenuItem1.Size = New System.Drawing.Size(200, 22)
        Me.AreeToolStripMenuItem1.Text = "Aree Particelle SN/SR"
        '
        'MisurateDaUnPFToolStripMenuItem
        '
        Me.MisurateDaUnPFToolStripMenuItem.Image = CType(resources.GetObject("MisurateDaUnPFToolStripMenuItem.Image"), System.Drawing.Image)
        Me.MisurateDaUnPFToolStripMenuItem.Name = "MisurateDaUnPFToolStripMenuItem"
        Me.MisurateDaUnPFToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.MisurateDaUnPFToolStripMenuItem.Text = "Misurate da un PF"
        Me.MisurateDaUnPFToolStripMenuItem.Visible = False
        '
        'PuntoToolStripMenuItem2
        '
        Me.PuntoToolStripMenuItem2.Image = CType(resources.GetObject("PuntoToolStripMenuItem2.Image"), System.Drawing.Image)
        Me.PuntoToolStripMenuItem2.Name = "PuntoToolStripMenuItem2"
        Me.PuntoToolStripMenuItem2.Size = New System.Drawing.Size(200, 22)
        Me.PuntoToolStripMenuItem2.Tag = "Infopunto"
        Me.PuntoToolStripMenuItem2.Text = "Punto"
        Me.PuntoToolStripMenuItem2.Visible = False
        '
        'ElencoPuntiToolStripMenuItem
        '
        Me.ElencoPuntiToolStripMenuItem.Enabled = False
        Me.ElencoPuntiToolStripMenuItem.Image = CType(resources.GetObject("ElencoPuntiToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ElencoPuntiToolStripMenuItem.Name = "ElencoPuntiToolStripMenuItem"
        Me.ElencoPuntiToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.ElencoPuntiToolStripMenuItem.Tag = "elencopunti"
        Me.ElencoPuntiToolStripMenuItem.Text = "Elenco Punti"
        '
        'GuidaOKGeoVisualizzaToolStripMenuItem
        '
        Me.GuidaOKGeoVisualizzaToolStripMenuItem.Image = CType(resources.GetObject("GuidaOKGeoVisualizzaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.GuidaOKGeoVisualizzaToolStripMenuItem.Name = "GuidaOKGeoVisualizzaToolStripMenuItem"
        Me.GuidaOKGeoVisualizzaToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.GuidaOKGeoVisualizzaToolStripMenuItem.Text = "Guida OK_GeoVisualizza"
        '
        'VersioneToolStripMenuItem
        '
        Me.VersioneToolStripMenuItem.Image = CType(resources.GetObject("VersioneToolStripMenuItem.Image"), System.Drawing.Image)
        Me.VersioneToolStripMenuItem.Name = "VersioneToolStripMenuItem"
        Me.VersioneToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.VersioneToolStripMenuItem.Text = "Versione"
        '
        'ToolStripButton35
        '
        Me.ToolStripButton35.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton35.Image = CType(resources.GetObject("ToolStripButton35.Image"), System.Drawing.Image)
        Me.ToolStripButton35.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton35.Name = "ToolStripButton35"
        Me.ToolStripButton35.Size = New System.Drawing.Size(148, 19)
        Me.ToolStripButton35.Tag = "PuntiSiNo"
        Me.ToolStripButton35.Text = "Punti S/N"
        Me.ToolStripButton35.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton35.ToolTipText = "Punti SI/NO"
        '
        'ToolStripButton36
        '
        Me.ToolStripButton36.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton36.Image = CType(resources.GetObject("ToolStripButton36.Image"), System.Drawing.Image)
        Me.ToolStripButton36.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton36.Name = "ToolStripButton36"
        Me.ToolStripButton36.Size = New System.Drawing.Size(148, 19)
        Me.ToolStripButton36.Tag = "MAPPASINO"
        Me.ToolStripButton36.Text = "Mappa PNG S/N"
        Me.ToolStripButton36.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton36.ToolTipText = "Mappa SI/NO"
        '
        'ToolStripButton37
        '
        Me.ToolStripButton37.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton37.Image = CType(resources.GetObject("ToolStripButton37.Image"), System.Drawing.Image)
        Me.ToolStripButton37.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton37.Name = "ToolStripButton37"
        Me.ToolStripButton37.Size = New System.Drawing.Size(148, 19)
        Me.ToolStripButton37.Tag = "ESTRATTOSINO"
        Me.ToolStripButton37.Text = "Estratto EMP S/N"
        Me.ToolStripButton37.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton37.ToolTipText = "Estratto SI/NO"
        '
        'ToolStripButton38
        '
        Me.ToolStripButton38.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton38.Image = CType(resources.GetObject("ToolStripButton38.Image"), System.Drawing.Image)
        Me.ToolStripButton38.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton38.Name = "ToolStripButton38"
        Me.ToolStripButton38.Size = New System.Drawing.Size(148, 19)
        Me.ToolStripButton38.Tag = "Misuratesino"
        Me.ToolStripButton38.Text = "Misurate S/N"
        Me.ToolStripButton38.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton38.ToolTipText = "Misurate SI/NO"
        '
        'ToolStripButton39
        '
        Me.ToolStripButton39.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton39.Image = CType(resources.GetObject("ToolStripButton39.Image"), System.Drawing.Image)
        Me.ToolStripButton39.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton39.Name = "ToolStripButton39"
        Me.ToolStripButton39.Size = New System.Drawing.Size(148, 19)
        Me.ToolStripButton39.Tag = "propostasino"
        Me.ToolStripButton39.Text = "Proposta S/N"
        Me.ToolStripButton39.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton39.ToolTipText = "Proposta SI/NO"
        '
        'ToolStripButton40
        '
        Me.ToolStripButton40.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton40.Image = CType(resources.GetObject("ToolStripButton40.Image"), System.Drawing.Image)
        Me.ToolStripButton40.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton40.Name = "ToolStripButton40"
        Me.ToolStripButton40.Size = New System.Drawing.Size(148, 19)
        Me.ToolStripButton40.Tag = "MostraAreeParticelle"
        Me.ToolStripButton40.Text = "Mostra Aree Particelle S/N"
        Me.ToolStripButton40.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton40.ToolTipText = "Particelle Costituite"
        '
        'ToolStripButton41
        '
        Me.ToolStripButton41.Image = CType(resources.GetObject("ToolStripButton41.Image"), System.Drawing.Image)
        Me.ToolStripButton41.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton41.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton41.Name = "ToolStripButton41"
        Me.ToolStripButton41.Size = New System.Drawing.Size(148, 20)
        Me.ToolStripButton41.Tag = "ANTIALIASING"
        Me.ToolStripButton41.Text = "Antialiasing S/N"
        Me.ToolStripButton41.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton41.ToolTipText = "Visualizza Antialiasing"
        '
        'ToolStripButton42
        '
        Me.ToolStripButton42.Image = CType(resources.GetObject("ToolStripButton42.Image"), System.Drawing.Image)
        Me.ToolStripButton42.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton42.Name = "ToolStripButton42"
        Me.ToolStripButton42.Size = New System.Drawing.Size(148, 20)
        Me.ToolStripButton42.Tag = "CONTORNOMAPPA"
        Me.ToolStripButton42.Text = "Contorno Mappa S/N"
        Me.ToolStripButton42.ToolTipText = "Contorno Mappa SI/NO"
        '
        'ToolStripButton22
        '
        Me.ToolStripButton22.Image = CType(resources.GetObject("ToolStripButton22.Image"), System.Drawing.Image)
        Me.ToolStripButton22.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton22.Name = "ToolStripButton22"
        Me.ToolStripButton22.Size = New System.Drawing.Size(148, 20)
        Me.ToolStripButton22.Tag = "ingombroDisegno"
        Me.ToolStripButton22.Text = "Ingombro Disegno S/N"
        '
        'ToolStripButton43
        '
        Me.ToolStripButton43.Image = CType(resources.GetObject("ToolStripButton43.Image"), System.Drawing.Image)
        Me.ToolStripButton43.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton43.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton43.Name = "ToolStripButton43"
        Me.ToolStripButton43.Size = New System.Drawing.Size(148, 20)
        Me.ToolStripButton43.Tag = "Intornopiu"
        Me.ToolStripButton43.Text = "Intorno +"
        Me.ToolStripButton43.ToolTipText = "Intorno + Per Ricerca"
        '
        'ToolStripButton20
        '
        Me.ToolStripButton20.Image = CType(resources.GetObject("ToolStripButton20.Image"), System.Drawing.Image)
        Me.ToolStripButton20.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton20.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton20.Name = "ToolStripButton20"
        Me.ToolStripButton20.Size = New System.Drawing.Size(148, 20)
        Me.ToolStripButton20.Tag = "iNTORNOMENO"
        Me.ToolStripButton20.Text = "Intorno -"
        Me.ToolStripButton20.ToolTipText = "Intorno - Per Ricerca"
        '
        'ToolStripButton8
        '
        Me.ToolStripButton8.Image = CType(resources.GetObject("ToolStripButton8.Image"), System.Drawing.Image)
        Me.ToolStripButton8.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton8.Name = "ToolStripButton8"
        Me.ToolStripButton8.Size = New System.Drawing.Size(148, 20)
        Me.ToolStripButton8.Text = "Rifare"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.White
        Me.MenuStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.MenuStrip1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.InfoEstrattoToolStripMenuItem, Me.EsportaToolStripMenuItem, Me.CongelaScongelaToolStripMenuItem, Me.CopiaToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1222, 29)
        Me.MenuStrip1.TabIndex = 6
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem22, Me.ToolStripMenuItem2, Me.ToolStripMenuItem4, Me.ToolStripMenuItem7, Me.ToolStripMenuItem9, Me.ToolStripMenuItem10, Me.ToolStripMenuItem8, Me.ToolStripMenuItem11, Me.ToolStripMenuItem12, Me.ToolStripMenuItem5, Me.ToolStripMenuItem16, Me.StampaToolStripMenuItem, Me.DuplicaToolStripMenuItem, Me.SalvaUnaCopiaToolStripMenuItem, Me.ToolStripSeparator3, Me.ToolStripMenuItem3, Me.ChiudiToolStripMenuItem})
        Me.FileToolStripMenuItem.Image = CType(resources.GetObject("FileToolStripMenuItem.Image"), System.Drawing.Image)
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(62, 25)
        Me.FileToolStripMenuItem.Text = "File"
        Me.FileToolStripMenuItem.ToolTipText = "Apre e Visualizza"
        '
        'ToolStripMenuItem22
        '
        Me.ToolStripMenuItem22.Name = "ToolStripMenuItem22"
        Me.ToolStripMenuItem22.Size = New System.Drawing.Size(293, 26)
        Me.ToolStripMenuItem22.Text = "Apri Lavoro TeamGeo"
        Me.ToolStripMenuItem22.Visible = False
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Image = CType(resources.GetObject("ToolStripMenuItem2.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(293, 26)
        Me.ToolStripMenuItem2.Text = "Apri Estratto"
        Me.ToolStripMenuItem2.ToolTipText = "Visualizza Estratto di Mappa (EMP+PNG)"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Image = CType(resources.GetObject("ToolStripMenuItem4.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(293, 26)
        Me.ToolStripMenuItem4.Text = "Apri Modulistica.PDF"
        Me.ToolStripMenuItem4.ToolTipText = "Visualizza Proposta di Aggiornamento in Modulistica.PDF di Pregeo"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(293, 26)
        Me.ToolStripMenuItem7.Text = "Apri file XYZ di Pregeo"
        Me.ToolStripMenuItem7.ToolTipText = "Visualizza file XYZ di Pregeo"
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PNEQDToolStripMenuItem, Me.PENQDToolStripMenuItem})
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(293, 26)
        Me.ToolStripMenuItem9.Text = "Apri file CSV /TXT"
        Me.ToolStripMenuItem9.ToolTipText = "Visualizza file CSV PNEQ"
        '
        'PNEQDToolStripMenuItem
        '
        Me.PNEQDToolStripMenuItem.Name = "PNEQDToolStripMenuItem"
        Me.PNEQDToolStripMenuItem.Size = New System.Drawing.Size(146, 26)
        Me.PNEQDToolStripMenuItem.Text = "(PNEQ) D"
        '
        'PENQDToolStripMenuItem
        '
        Me.PENQDToolStripMenuItem.Name = "PENQDToolStripMenuItem"
        Me.PENQDToolStripMenuItem.Size = New System.Drawing.Size(146, 26)
        Me.PENQDToolStripMenuItem.Text = "(PENQ) D"
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(293, 26)
        Me.ToolStripMenuItem10.Text = "Incolla da Foglio di Calcolo"
        Me.ToolStripMenuItem10.ToolTipText = "Incolla copia tabella PNEQ da Foglio di Calcolo"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(293, 26)
        Me.ToolStripMenuItem8.Text = "Apri file AGG di Pregeo"
        Me.ToolStripMenuItem8.ToolTipText = "Visualizza file AGG di Pregeo"
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(293, 26)
        Me.ToolStripMenuItem11.Text = "Apri Estratto SMP di Pregeo"
        Me.ToolStripMenuItem11.ToolTipText = "Visualizza Stralcio SMP di Pregeo"
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        Me.ToolStripMenuItem12.Size = New System.Drawing.Size(293, 26)
        Me.ToolStripMenuItem12.Text = "Apri Estratto XMP di Pregeo"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Image = CType(resources.GetObject("ToolStripMenuItem5.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(293, 26)
        Me.ToolStripMenuItem5.Text = "Apri Libretto.DAT con Proposta"
        Me.ToolStripMenuItem5.ToolTipText = "Estrae Proposta di Aggiornamento da Libretto DAT"
        '
        'ToolStripMenuItem16
        '
        Me.ToolStripMenuItem16.Name = "ToolStripMenuItem16"
        Me.ToolStripMenuItem16.Size = New System.Drawing.Size(293, 26)
        Me.ToolStripMenuItem16.Text = "Apri Nuvola"
        Me.ToolStripMenuItem16.Visible = False
        '
        'StampaToolStripMenuItem
        '
        Me.StampaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StampaRasterEStrattoToolStripMenuItem})
        Me.StampaToolStripMenuItem.Image = CType(resources.GetObject("StampaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.StampaToolStripMenuItem.Name = "StampaToolStripMenuItem"
        Me.StampaToolStripMenuItem.Size = New System.Drawing.Size(293, 26)
        Me.StampaToolStripMenuItem.Text = "Stampa"
        '
        'StampaRasterEStrattoToolStripMenuItem
        '
        Me.StampaRasterEStrattoToolStripMenuItem.Name = "StampaRasterEStrattoToolStripMenuItem"
        Me.StampaRasterEStrattoToolStripMenuItem.Size = New System.Drawing.Size(237, 26)
        Me.StampaRasterEStrattoToolStripMenuItem.Text = "Stampa Raster Estratto"
        '
        'DuplicaToolStripMenuItem
        '
        Me.DuplicaToolStripMenuItem.Enabled = False
        Me.DuplicaToolStripMenuItem.Image = CType(resources.GetObject("DuplicaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DuplicaToolStripMenuItem.Name = "DuplicaToolStripMenuItem"
        Me.DuplicaToolStripMenuItem.Size = New System.Drawing.Size(293, 26)
        Me.DuplicaToolStripMenuItem.Text = "Duplica"
        Me.DuplicaToolStripMenuItem.Visible = False
        '
        'SalvaUnaCopiaToolStripMenuItem
        '
        Me.SalvaUnaCopiaToolStripMenuItem.Image = CType(resources.GetObject("SalvaUnaCopiaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SalvaUnaCopiaToolStripMenuItem.Name = "SalvaUnaCopiaToolStripMenuItem"
        Me.SalvaUnaCopiaToolStripMenuItem.Size = New System.Drawing.Size(293, 26)
        Me.SalvaUnaCopiaToolStripMenuItem.Text = "Salva una Copia Estratto"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(290, 6)
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Image = CType(resources.GetObject("ToolStripMenuItem3.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(293, 26)
        Me.ToolStripMenuItem3.Text = "Torna a OK_GeoMappa"
        '
        'ChiudiToolStripMenuItem
        '
        Me.ChiudiToolStripMenuItem.Image = CType(resources.GetObject("ChiudiToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ChiudiToolStripMenuItem.Name = "ChiudiToolStripMenuItem"
        Me.ChiudiToolStripMenuItem.Size = New System.Drawing.Size(293, 26)
        Me.ChiudiToolStripMenuItem.Text = "Chiudi"
        '
        'InfoEstrattoToolStripMenuItem
        '
        Me.InfoEstrattoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ToolStripMenuItem15, Me.ScadenzaToolStripMenuItem, Me.DitteToolStripMenuItem, Me.PFToolStripMenuItem, Me.ParticelleToolStripMenuItem, Me.EMPToolStripMenuItem1, Me.MisurateToolStripMenuItem1, Me.ToolStripSeparator1, Me.PropostaToolStripMenuItem, Me.CodiciPuntiToolStripMenuItem, Me.PuntiViciniToolStripMenuItem, Me.ParticelleAdiacentiToolStripMenuItem})
        Me.InfoEstrattoToolStripMenuItem.Image = CType(resources.GetObject("InfoEstrattoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.InfoEstrattoToolStripMenuItem.Name = "InfoEstrattoToolStripMenuItem"
        Me.InfoEstrattoToolStripMenuItem.Size = New System.Drawing.Size(122, 25)
        Me.InfoEstrattoToolStripMenuItem.Text = "Info Estratto"
        Me.InfoEstrattoToolStripMenuItem.ToolTipText = "Mostra informazioni sul file aperto"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(265, 26)
        Me.ToolStripMenuItem1.Text = "Estratto EMP"
        '
        'ToolStripMenuItem15
        '
        Me.ToolStripMenuItem15.Name = "ToolStripMenuItem15"
        Me.ToolStripMenuItem15.Size = New System.Drawing.Size(265, 26)
        Me.ToolStripMenuItem15.Text = "Modifiche"
        '
        'ScadenzaToolStripMenuItem
        '
        Me.ScadenzaToolStripMenuItem.Image = CType(resources.GetObject("ScadenzaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ScadenzaToolStripMenuItem.Name = "ScadenzaToolStripMenuItem"
        Me.ScadenzaToolStripMenuItem.Size = New System.Drawing.Size(265, 26)
        Me.ScadenzaToolStripMenuItem.Text = "Scadenza"
        '
        'DitteToolStripMenuItem
        '
        Me.DitteToolStripMenuItem.Image = CType(resources.GetObject("DitteToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DitteToolStripMenuItem.Name = "DitteToolStripMenuItem"
        Me.DitteToolStripMenuItem.Size = New System.Drawing.Size(265, 26)
        Me.DitteToolStripMenuItem.Text = "Ditte"
        '
        'PFToolStripMenuItem
        '
        Me.PFToolStripMenuItem.Image = CType(resources.GetObject("PFToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PFToolStripMenuItem.Name = "PFToolStripMenuItem"
        Me.PFToolStripMenuItem.Size = New System.Drawing.Size(265, 26)
        Me.PFToolStripMenuItem.Text = "PF"
        '
        'ParticelleToolStripMenuItem
        '
        Me.ParticelleToolStripMenuItem.Image = CType(resources.GetObject("ParticelleToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ParticelleToolStripMenuItem.Name = "ParticelleToolStripMenuItem"
        Me.ParticelleToolStripMenuItem.Size = New System.Drawing.Size(265, 26)
        Me.ParticelleToolStripMenuItem.Text = "Particelle"
        '
        'EMPToolStripMenuItem1
        '
        Me.EMPToolStripMenuItem1.Image = CType(resources.GetObject("EMPToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.EMPToolStripMenuItem1.Name = "EMPToolStripMenuItem1"
        Me.EMPToolStripMenuItem1.Size = New System.Drawing.Size(265, 26)
        Me.EMPToolStripMenuItem1.Text = "Libretto + EMP"
        '
        'MisurateToolStripMenuItem1
        '
        Me.MisurateToolStripMenuItem1.Image = CType(resources.GetObject("MisurateToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.MisurateToolStripMenuItem1.Name = "MisurateToolStripMenuItem1"
        Me.MisurateToolStripMenuItem1.Size = New System.Drawing.Size(265, 26)
        Me.MisurateToolStripMenuItem1.Text = "Misurate"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(262, 6)
        '
        'PropostaToolStripMenuItem
        '
        Me.PropostaToolStripMenuItem.Image = CType(resources.GetObject("PropostaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PropostaToolStripMenuItem.Name = "PropostaToolStripMenuItem"
        Me.PropostaToolStripMenuItem.Size = New System.Drawing.Size(265, 26)
        Me.PropostaToolStripMenuItem.Text = "Proposta"
        '
        'CodiciPuntiToolStripMenuItem
        '
        Me.CodiciPuntiToolStripMenuItem.Image = CType(resources.GetObject("CodiciPuntiToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CodiciPuntiToolStripMenuItem.Name = "CodiciPuntiToolStripMenuItem"
        Me.CodiciPuntiToolStripMenuItem.Size = New System.Drawing.Size(265, 26)
        Me.CodiciPuntiToolStripMenuItem.Text = "Codici Punti"
        '
        'PuntiViciniToolStripMenuItem
        '
        Me.PuntiViciniToolStripMenuItem.Name = "PuntiViciniToolStripMenuItem"
        Me.PuntiViciniToolStripMenuItem.Size = New System.Drawing.Size(265, 26)
        Me.PuntiViciniToolStripMenuItem.Text = "Punti Vicini"
        '
        'ParticelleAdiacentiToolStripMenuItem
        '
        Me.ParticelleAdiacentiToolStripMenuItem.Name = "ParticelleAdiacentiToolStripMenuItem"
        Me.ParticelleAdiacentiToolStripMenuItem.Size = New System.Drawing.Size(265, 26)
        Me.ParticelleAdiacentiToolStripMenuItem.Text = "Verifica Particelle Adiacenti"
        '
        'EsportaToolStripMenuItem
        '
        Me.EsportaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DXFToolStripMenuItem, Me.ToolStripMenuItem14, Me.ToolStripMenuItem13, Me.CSVToolStripMenuItem, Me.CSVDioptraToolStripMenuItem})
        Me.EsportaToolStripMenuItem.Name = "EsportaToolStripMenuItem"
        Me.EsportaToolStripMenuItem.Size = New System.Drawing.Size(74, 25)
        Me.EsportaToolStripMenuItem.Text = "Esporta"
        '
        'DXFToolStripMenuItem
        '
        Me.DXFToolStripMenuItem.Image = CType(resources.GetObject("DXFToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DXFToolStripMenuItem.Name = "DXFToolStripMenuItem"
        Me.DXFToolStripMenuItem.Size = New System.Drawing.Size(186, 26)
        Me.DXFToolStripMenuItem.Text = "Disegno in DXF"
        '
        'ToolStripMenuItem14
        '
        Me.ToolStripMenuItem14.Image = CType(resources.GetObject("ToolStripMenuItem14.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem14.Name = "ToolStripMenuItem14"
        Me.ToolStripMenuItem14.Size = New System.Drawing.Size(186, 26)
        Me.ToolStripMenuItem14.Text = "Estratto in DXF"
        Me.ToolStripMenuItem14.ToolTipText = "Esporta l'estratto di Mappa originale solo se presente nel Libretto DAT"
        '
        'ToolStripMenuItem13
        '
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        Me.ToolStripMenuItem13.Size = New System.Drawing.Size(186, 26)
        Me.ToolStripMenuItem13.Text = "Libretto DAT"
        '
        'CSVToolStripMenuItem
        '
        Me.CSVToolStripMenuItem.Enabled = False
        Me.CSVToolStripMenuItem.Image = CType(resources.GetObject("CSVToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CSVToolStripMenuItem.Name = "CSVToolStripMenuItem"
        Me.CSVToolStripMenuItem.Size = New System.Drawing.Size(186, 26)
        Me.CSVToolStripMenuItem.Text = "Punti in CSV"
        Me.CSVToolStripMenuItem.Visible = False
        '
        'CSVDioptraToolStripMenuItem
        '
        Me.CSVDioptraToolStripMenuItem.Enabled = False
        Me.CSVDioptraToolStripMenuItem.Image = CType(resources.GetObject("CSVDioptraToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CSVDioptraToolStripMenuItem.Name = "CSVDioptraToolStripMenuItem"
        Me.CSVDioptraToolStripMenuItem.Size = New System.Drawing.Size(186, 26)
        Me.CSVDioptraToolStripMenuItem.Text = "CSV Dioptra"
        Me.CSVDioptraToolStripMenuItem.Visible = False
        '
        'CongelaScongelaToolStripMenuItem
        '
        Me.CongelaScongelaToolStripMenuItem.AutoToolTip = True
        Me.CongelaScongelaToolStripMenuItem.Image = CType(resources.GetObject("CongelaScongelaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CongelaScongelaToolStripMenuItem.Name = "CongelaScongelaToolStripMenuItem"
        Me.CongelaScongelaToolStripMenuItem.Size = New System.Drawing.Size(107, 25)
        Me.CongelaScongelaToolStripMenuItem.Text = "Configura"
        '
        'CopiaToolStripMenuItem
        '
        Me.CopiaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SchermoToolStripMenuItem, Me.VettorialeToolStripMenuItem, Me.GraficaRasterToolStripMenuItem, Me.ImmaginePNGToolStripMenuItem})
        Me.CopiaToolStripMenuItem.Image = CType(resources.GetObject("CopiaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CopiaToolStripMenuItem.Name = "CopiaToolStripMenuItem"
        Me.CopiaToolStripMenuItem.Size = New System.Drawing.Size(78, 25)
        Me.CopiaToolStripMenuItem.Text = "Copia"
        '
        'SchermoToolStripMenuItem
        '
        Me.SchermoToolStripMenuItem.Image = CType(resources.GetObject("SchermoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SchermoToolStripMenuItem.Name = "SchermoToolStripMenuItem"
        Me.SchermoToolStripMenuItem.Size = New System.Drawing.Size(186, 26)
        Me.SchermoToolStripMenuItem.Text = "Schermo "
        '
        'VettorialeToolStripMenuItem
        '
        Me.VettorialeToolStripMenuItem.Image = CType(resources.GetObject("VettorialeToolStripMenuItem.Image"), System.Drawing.Image)
        Me.VettorialeToolStripMenuItem.Name = "VettorialeToolStripMenuItem"
        Me.VettorialeToolStripMenuItem.Size = New System.Drawing.Size(186, 26)
        Me.VettorialeToolStripMenuItem.Text = "Vettoriale EMP"
        '
        'GraficaRasterToolStripMenuItem
        '
        Me.GraficaRasterToolStripMenuItem.Name = "GraficaRasterToolStripMenuItem"
        Me.GraficaRasterToolStripMenuItem.Size = New System.Drawing.Size(186, 26)
        Me.GraficaRasterToolStripMenuItem.Text = "Grafica Raster"
        '
        'ImmaginePNGToolStripMenuItem
        '
        Me.ImmaginePNGToolStripMenuItem.Name = "ImmaginePNGToolStripMenuItem"
        Me.ImmaginePNGToolStripMenuItem.Size = New System.Drawing.Size(186, 26)
        Me.ImmaginePNGToolStripMenuItem.Text = "Immagine PNG"
        '
        'ToolStrip3
        '
        Me.ToolStrip3.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton17, Me.ToolStripButton18, Me.ToolStripTextBox2})
        Me.ToolStrip3.Location = New System.Drawing.Point(3, 24)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.Size = New System.Drawing.Size(323, 39)
        Me.ToolStrip3.TabIndex = 7
        Me.ToolStrip3.Visible = False
        '
        'ToolStripButton17
        '
        Me.ToolStripButton17.Image = CType(resources.GetObject("ToolStripButton17.Image"), System.Drawing.Image)
        Me.ToolStripButton17.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton17.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton17.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton17.Name = "ToolStripButton17"
        Me.ToolStripButton17.Size = New System.Drawing.Size(120, 36)
        Me.ToolStripButton17.Text = "Disegna Punto"
        '
        'ToolStripButton18
        '
        Me.ToolStripButton18.Image = CType(resources.GetObject("ToolStripButton18.Image"), System.Drawing.Image)
        Me.ToolStripButton18.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton18.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton18.Name = "ToolStripButton18"
        Me.ToolStripButton18.Size = New System.Drawing.Size(139, 36)
        Me.ToolStripButton18.Text = "Disegna Contorno"
        '
        'ToolStripTextBox2
        '
        Me.ToolStripTextBox2.Name = "ToolStripTextBox2"
        Me.ToolStripTextBox2.Size = New System.Drawing.Size(50, 39)
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton11, Me.ToolStripButton12, Me.ToolStripButton13})
        Me.ToolStrip2.Location = New System.Drawing.Point(6, 24)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(81, 25)
        Me.ToolStrip2.TabIndex = 0
        Me.ToolStrip2.Visible = False
        '
        'ToolStripButton11
        '
        Me.ToolStripButton11.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton11.Image = CType(resources.GetObject("ToolStripButton11.Image"), System.Drawing.Image)
        Me.ToolStripButton11.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton11.Name = "ToolStripButton11"
        Me.ToolStripButton11.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton11.Text = "ToolStripButton11"
        '
        'ToolStripButton12
        '
        Me.ToolStripButton12.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton12.Image = CType(resources.GetObject("ToolStripButton12.Image"), System.Drawing.Image)
        Me.ToolStripButton12.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton12.Name = "ToolStripButton12"
        Me.ToolStripButton12.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton12.Text = "ToolStripButton12"
        '
        'ToolStripButton13
        '
        Me.ToolStripButton13.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton13.Image = CType(resources.GetObject("ToolStripButton13.Image"), System.Drawing.Image)
        Me.ToolStripButton13.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton13.Name = "ToolStripButton13"
        Me.ToolStripButton13.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton13.Text = "ToolStripButton13"
        '
        'MenuStrip2
        '
        Me.MenuStrip2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.MenuStrip2.BackColor = System.Drawing.Color.White
        Me.MenuStrip2.Dock = System.Windows.Forms.DockStyle.None
        Me.MenuStrip2.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ZoomToolStripMenuItem, Me.GeorefToolStripMenuItem, Me.ToolStripMenuItem17, Me.VettorizzaEstrattoToolStripMenuItem, Me.InterrompiComandoToolStripMenuItem})
        Me.MenuStrip2.Location = New System.Drawing.Point(0, 29)
        Me.MenuStrip2.Name = "MenuStrip2"
        Me.MenuStrip2.Size = New System.Drawing.Size(1222, 29)
        Me.MenuStrip2.TabIndex = 1
        Me.MenuStrip2.Text = "MenuStrip2"
        '
        'ZoomToolStripMenuItem
        '
        Me.ZoomToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TuttoToolStripMenuItem, Me.RasterToolStripMenuItem, Me.ZoomToolStripMenuItem1, Me.ZoomToolStripMenuItem2, Me.ComandiDaTastieraToolStripMenuItem, Me.CentraSuPuntoToolStripMenuItem})
        Me.ZoomToolStripMenuItem.Name = "ZoomToolStripMenuItem"
        Me.ZoomToolStripMenuItem.Size = New System.Drawing.Size(95, 25)
        Me.ZoomToolStripMenuItem.Text = "   Zoom     "
        '
        'TuttoToolStripMenuItem
        '
        Me.TuttoToolStripMenuItem.Image = CType(resources.GetObject("TuttoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.TuttoToolStripMenuItem.Name = "TuttoToolStripMenuItem"
        Me.TuttoToolStripMenuItem.Size = New System.Drawing.Size(220, 26)
        Me.TuttoToolStripMenuItem.Text = "Tutto"
        '
        'RasterToolStripMenuItem
        '
        Me.RasterToolStripMenuItem.Image = CType(resources.GetObject("RasterToolStripMenuItem.Image"), System.Drawing.Image)
        Me.RasterToolStripMenuItem.Name = "RasterToolStripMenuItem"
        Me.RasterToolStripMenuItem.Size = New System.Drawing.Size(220, 26)
        Me.RasterToolStripMenuItem.Text = "Raster"
        '
        'ZoomToolStripMenuItem1
        '
        Me.ZoomToolStripMenuItem1.Image = CType(resources.GetObject("ZoomToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.ZoomToolStripMenuItem1.Name = "ZoomToolStripMenuItem1"
        Me.ZoomToolStripMenuItem1.Size = New System.Drawing.Size(220, 26)
        Me.ZoomToolStripMenuItem1.Text = "Zoom +"
        '
        'ZoomToolStripMenuItem2
        '
        Me.ZoomToolStripMenuItem2.Image = CType(resources.GetObject("ZoomToolStripMenuItem2.Image"), System.Drawing.Image)
        Me.ZoomToolStripMenuItem2.Name = "ZoomToolStripMenuItem2"
        Me.ZoomToolStripMenuItem2.Size = New System.Drawing.Size(220, 26)
        Me.ZoomToolStripMenuItem2.Text = "Zoom -"
        '
        'ComandiDaTastieraToolStripMenuItem
        '
        Me.ComandiDaTastieraToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Numerico8SpostaSuToolStripMenuItem, Me.Numerico2spostaGiùToolStripMenuItem, Me.Numerico4spostaSinistraToolStripMenuItem, Me.Numerico6spostaDestraToolStripMenuItem, Me.Numerico5zoomTuttoToolStripMenuItem, Me.ToolStripMenuItem18, Me.CtrlFrecciaSuspostaSuToolStripMenuItem, Me.CtrlFrecciaGiùspostaGiùToolStripMenuItem, Me.CtrlFrecciaSinistraspostaSinistraToolStripMenuItem, Me.CtrlFrecciaDestraspostaDestraToolStripMenuItem, Me.TastozoomToolStripMenuItem, Me.TastozoomMenoToolStripMenuItem, Me.PulsanteDestroMousePANDinamicoToolStripMenuItem, Me.ESCInterrompeIlComandoAttivoToolStripMenuItem})
        Me.ComandiDaTastieraToolStripMenuItem.Image = CType(resources.GetObject("ComandiDaTastieraToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ComandiDaTastieraToolStripMenuItem.Name = "ComandiDaTastieraToolStripMenuItem"
        Me.ComandiDaTastieraToolStripMenuItem.Size = New System.Drawing.Size(220, 26)
        Me.ComandiDaTastieraToolStripMenuItem.Text = "Comandi da Tastiera"
        '
        'Numerico8SpostaSuToolStripMenuItem
        '
        Me.Numerico8SpostaSuToolStripMenuItem.Image = CType(resources.GetObject("Numerico8SpostaSuToolStripMenuItem.Image"), System.Drawing.Image)
        Me.Numerico8SpostaSuToolStripMenuItem.Name = "Numerico8SpostaSuToolStripMenuItem"
        Me.Numerico8SpostaSuToolStripMenuItem.Size = New System.Drawing.Size(364, 26)
        Me.Numerico8SpostaSuToolStripMenuItem.Text = "Numerico 8 (sposta su)"
        '
        'Numerico2spostaGiùToolStripMenuItem
        '
        Me.Numerico2spostaGiùToolStripMenuItem.Image = CType(resources.GetObject("Numerico2spostaGiùToolStripMenuItem.Image"), System.Drawing.Image)
        Me.Numerico2spostaGiùToolStripMenuItem.Name = "Numerico2spostaGiùToolStripMenuItem"
        Me.Numerico2spostaGiùToolStripMenuItem.Size = New System.Drawing.Size(364, 26)
        Me.Numerico2spostaGiùToolStripMenuItem.Text = "Numerico 2 (sposta giù)"
        '
        'Numerico4spostaSinistraToolStripMenuItem
        '
        Me.Numerico4spostaSinistraToolStripMenuItem.Image = CType(resources.GetObject("Numerico4spostaSinistraToolStripMenuItem.Image"), System.Drawing.Image)
        Me.Numerico4spostaSinistraToolStripMenuItem.Name = "Numerico4spostaSinistraToolStripMenuItem"
        Me.Numerico4spostaSinistraToolStripMenuItem.Size = New System.Drawing.Size(364, 26)
        Me.Numerico4spostaSinistraToolStripMenuItem.Text = "Numerico 4 (sposta sinistra)"
        '
        'Numerico6spostaDestraToolStripMenuItem
        '
        Me.Numerico6spostaDestraToolStripMenuItem.Image = CType(resources.GetObject("Numerico6spostaDestraToolStripMenuItem.Image"), System.Drawing.Image)
        Me.Numerico6spostaDestraToolStripMenuItem.Name = "Numerico6spostaDestraToolStripMenuItem"
        Me.Numerico6spostaDestraToolStripMenuItem.Size = New System.Drawing.Size(364, 26)
        Me.Numerico6spostaDestraToolStripMenuItem.Text = "Numerico 6 (sposta destra)"
        '
        'Numerico5zoomTuttoToolStripMenuItem
        '
        Me.Numerico5zoomTuttoToolStripMenuItem.Image = CType(resources.GetObject("Numerico5zoomTuttoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.Numerico5zoomTuttoToolStripMenuItem.Name = "Numerico5zoomTuttoToolStripMenuItem"
        Me.Numerico5zoomTuttoToolStripMenuItem.Size = New System.Drawing.Size(364, 26)
        Me.Numerico5zoomTuttoToolStripMenuItem.Text = "Numerico 5 (zoom Tutto)"
        '
        'ToolStripMenuItem18
        '
        Me.ToolStripMenuItem18.Name = "ToolStripMenuItem18"
        Me.ToolStripMenuItem18.Size = New System.Drawing.Size(364, 26)
        Me.ToolStripMenuItem18.Text = "Numeroco 0 (zoom su PNG Estratto)"
        '
        'CtrlFrecciaSuspostaSuToolStripMenuItem
        '
        Me.CtrlFrecciaSuspostaSuToolStripMenuItem.Image = CType(resources.GetObject("CtrlFrecciaSuspostaSuToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CtrlFrecciaSuspostaSuToolStripMenuItem.Name = "CtrlFrecciaSuspostaSuToolStripMenuItem"
        Me.CtrlFrecciaSuspostaSuToolStripMenuItem.Size = New System.Drawing.Size(364, 26)
        Me.CtrlFrecciaSuspostaSuToolStripMenuItem.Text = "Ctrl +Freccia su (sposta su)"
        '
        'CtrlFrecciaGiùspostaGiùToolStripMenuItem
        '
        Me.CtrlFrecciaGiùspostaGiùToolStripMenuItem.Image = CType(resources.GetObject("CtrlFrecciaGiùspostaGiùToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CtrlFrecciaGiùspostaGiùToolStripMenuItem.Name = "CtrlFrecciaGiùspostaGiùToolStripMenuItem"
        Me.CtrlFrecciaGiùspostaGiùToolStripMenuItem.Size = New System.Drawing.Size(364, 26)
        Me.CtrlFrecciaGiùspostaGiùToolStripMenuItem.Text = "Ctrl + Freccia giù (sposta giù)"
        '
        'CtrlFrecciaSinistraspostaSinistraToolStripMenuItem
        '
        Me.CtrlFrecciaSinistraspostaSinistraToolStripMenuItem.Image = CType(resources.GetObject("CtrlFrecciaSinistraspostaSinistraToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CtrlFrecciaSinistraspostaSinistraToolStripMenuItem.Name = "CtrlFrecciaSinistraspostaSinistraToolStripMenuItem"
        Me.CtrlFrecciaSinistraspostaSinistraToolStripMenuItem.Size = New System.Drawing.Size(364, 26)
        Me.CtrlFrecciaSinistraspostaSinistraToolStripMenuItem.Text = "Ctrl + Freccia sinistra (sposta sinistra)"
        '
        'CtrlFrecciaDestraspostaDestraToolStripMenuItem
        '
        Me.CtrlFrecciaDestraspostaDestraToolStripMenuItem.Image = CType(resources.GetObject("CtrlFrecciaDestraspostaDestraToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CtrlFrecciaDestraspostaDestraToolStripMenuItem.Name = "CtrlFrecciaDestraspostaDestraToolStripMenuItem"
        Me.CtrlFrecciaDestraspostaDestraToolStripMenuItem.Size = New System.Drawing.Size(364, 26)
        Me.CtrlFrecciaDestraspostaDestraToolStripMenuItem.Text = "Ctrl + Freccia destra (sposta destra)"
        '
        'TastozoomToolStripMenuItem
        '
        Me.TastozoomToolStripMenuItem.Image = CType(resources.GetObject("TastozoomToolStripMenuItem.Image"), System.Drawing.Image)
        Me.TastozoomToolStripMenuItem.Name = "TastozoomToolStripMenuItem"
        Me.TastozoomToolStripMenuItem.Size = New System.Drawing.Size(364, 26)
        Me.TastozoomToolStripMenuItem.Text = "Tasto + (zoom +)"
        '
        'TastozoomMenoToolStripMenuItem
        '
        Me.TastozoomMenoToolStripMenuItem.Image = CType(resources.GetObject("TastozoomMenoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.TastozoomMenoToolStripMenuItem.Name = "TastozoomMenoToolStripMenuItem"
        Me.TastozoomMenoToolStripMenuItem.Size = New System.Drawing.Size(364, 26)
        Me.TastozoomMenoToolStripMenuItem.Text = "Tasto - (zoom meno)"
        '
        'PulsanteDestroMousePANDinamicoToolStripMenuItem
        '
        Me.PulsanteDestroMousePANDinamicoToolStripMenuItem.Name = "PulsanteDestroMousePANDinamicoToolStripMenuItem"
        Me.PulsanteDestroMousePANDinamicoToolStripMenuItem.Size = New System.Drawing.Size(364, 26)
        Me.PulsanteDestroMousePANDinamicoToolStripMenuItem.Text = "Pulsante - Destro Mouse (PAN Dinamico)"
        '
        'ESCInterrompeIlComandoAttivoToolStripMenuItem
        '
        Me.ESCInterrompeIlComandoAttivoToolStripMenuItem.Name = "ESCInterrompeIlComandoAttivoToolStripMenuItem"
        Me.ESCInterrompeIlComandoAttivoToolStripMenuItem.Size = New System.Drawing.Size(364, 26)
        Me.ESCInterrompeIlComandoAttivoToolStripMenuItem.Text = "ESC - Interrmompe il Comando Attivo"
        '
        'CentraSuPuntoToolStripMenuItem
        '
        Me.CentraSuPuntoToolStripMenuItem.Name = "CentraSuPuntoToolStripMenuItem"
        Me.CentraSuPuntoToolStripMenuItem.Size = New System.Drawing.Size(220, 26)
        Me.CentraSuPuntoToolStripMenuItem.Text = "Centra su Punto"
        '
        'GeorefToolStripMenuItem
        '
        Me.GeorefToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem6, Me.ToolStripSeparator6, Me.ScalaToolStripMenuItem, Me.INFOIMMAGINEToolStripMenuItem, Me.ScalaGraficaToolStripMenuItem, Me.ScalaRasterEstrattoManualeToolStripMenuItem, Me.InquadramentoToolStripMenuItem, Me.InquadramentoRasterEstrattoManualeToolStripMenuItem, Me.SpostaRasterToolStripMenuItem, Me.ToolStripSeparator9, Me.FinestraXCartiglioToolStripMenuItem, Me.ToolStripSeparator7, Me.EsportaDXFToolStripMenuItem, Me.ToolStripSeparator8, Me.VisualizzaToolStripMenuItem, Me.ToolStripSeparator10, Me.DALVOLIXWebArchiveToolStripMenuItem, Me.ArchiviaToolStripMenuItem})
        Me.GeorefToolStripMenuItem.Name = "GeorefToolStripMenuItem"
        Me.GeorefToolStripMenuItem.Size = New System.Drawing.Size(70, 25)
        Me.GeorefToolStripMenuItem.Text = "Mappe"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Image = CType(resources.GetObject("ToolStripMenuItem6.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(240, 26)
        Me.ToolStripMenuItem6.Text = "Gestione"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(237, 6)
        '
        'ScalaToolStripMenuItem
        '
        Me.ScalaToolStripMenuItem.Image = CType(resources.GetObject("ScalaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ScalaToolStripMenuItem.Name = "ScalaToolStripMenuItem"
        Me.ScalaToolStripMenuItem.Size = New System.Drawing.Size(240, 26)
        Me.ScalaToolStripMenuItem.Text = "Georeferenzia"
        Me.ScalaToolStripMenuItem.ToolTipText = "Imposta la scala dell'Immagine Raster"
        '
        'INFOIMMAGINEToolStripMenuItem
        '
        Me.INFOIMMAGINEToolStripMenuItem.Image = CType(resources.GetObject("INFOIMMAGINEToolStripMenuItem.Image"), System.Drawing.Image)
        Me.INFOIMMAGINEToolStripMenuItem.Name = "INFOIMMAGINEToolStripMenuItem"
        Me.INFOIMMAGINEToolStripMenuItem.Size = New System.Drawing.Size(240, 26)
        Me.INFOIMMAGINEToolStripMenuItem.Text = "Info Mappa"
        '
        'ScalaGraficaToolStripMenuItem
        '
        Me.ScalaGraficaToolStripMenuItem.Image = CType(resources.GetObject("ScalaGraficaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ScalaGraficaToolStripMenuItem.Name = "ScalaGraficaToolStripMenuItem"
        Me.ScalaGraficaToolStripMenuItem.Size = New System.Drawing.Size(240, 26)
        Me.ScalaGraficaToolStripMenuItem.Text = "Scala su 2 Punti"
        Me.ScalaGraficaToolStripMenuItem.ToolTipText = "Calcola la Scala dell'Immagine Raster"
        '
        'ScalaRasterEstrattoManualeToolStripMenuItem
        '
        Me.ScalaRasterEstrattoManualeToolStripMenuItem.Enabled = False
        Me.ScalaRasterEstrattoManualeToolStripMenuItem.Image = CType(resources.GetObject("ScalaRasterEstrattoManualeToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ScalaRasterEstrattoManualeToolStripMenuItem.Name = "ScalaRasterEstrattoManualeToolStripMenuItem"
        Me.ScalaRasterEstrattoManualeToolStripMenuItem.Size = New System.Drawing.Size(240, 26)
        Me.ScalaRasterEstrattoManualeToolStripMenuItem.Text = "Calibrazione Scala"
        Me.ScalaRasterEstrattoManualeToolStripMenuItem.Visible = False
        '
        'InquadramentoToolStripMenuItem
        '
        Me.InquadramentoToolStripMenuItem.Image = CType(resources.GetObject("InquadramentoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.InquadramentoToolStripMenuItem.Name = "InquadramentoToolStripMenuItem"
        Me.InquadramentoToolStripMenuItem.Size = New System.Drawing.Size(240, 26)
        Me.InquadramentoToolStripMenuItem.Text = "Sposta con Punto Noto"
        Me.InquadramentoToolStripMenuItem.ToolTipText = "Sposta l'Immagine Raster in posizione assoluta"
        '
        'InquadramentoRasterEstrattoManualeToolStripMenuItem
        '
        Me.InquadramentoRasterEstrattoManualeToolStripMenuItem.Image = CType(resources.GetObject("InquadramentoRasterEstrattoManualeToolStripMenuItem.Image"), System.Drawing.Image)
        Me.InquadramentoRasterEstrattoManualeToolStripMenuItem.Name = "InquadramentoRasterEstrattoManualeToolStripMenuItem"
        Me.InquadramentoRasterEstrattoManualeToolStripMenuItem.Size = New System.Drawing.Size(240, 26)
        Me.InquadramentoRasterEstrattoManualeToolStripMenuItem.Text = "Sposta Manuale"
        '
        'SpostaRasterToolStripMenuItem
        '
        Me.SpostaRasterToolStripMenuItem.Image = CType(resources.GetObject("SpostaRasterToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SpostaRasterToolStripMenuItem.Name = "SpostaRasterToolStripMenuItem"
        Me.SpostaRasterToolStripMenuItem.Size = New System.Drawing.Size(240, 26)
        Me.SpostaRasterToolStripMenuItem.Tag = "SpostaRaster2P"
        Me.SpostaRasterToolStripMenuItem.Text = "Sposta tra 2 Punti"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(237, 6)
        '
        'FinestraXCartiglioToolStripMenuItem
        '
        Me.FinestraXCartiglioToolStripMenuItem.Image = CType(resources.GetObject("FinestraXCartiglioToolStripMenuItem.Image"), System.Drawing.Image)
        Me.FinestraXCartiglioToolStripMenuItem.Name = "FinestraXCartiglioToolStripMenuItem"
        Me.FinestraXCartiglioToolStripMenuItem.Size = New System.Drawing.Size(240, 26)
        Me.FinestraXCartiglioToolStripMenuItem.Tag = "CORNICE"
        Me.FinestraXCartiglioToolStripMenuItem.Text = "Elimina Cartiglio"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(237, 6)
        '
        'EsportaDXFToolStripMenuItem
        '
        Me.EsportaDXFToolStripMenuItem.Image = CType(resources.GetObject("EsportaDXFToolStripMenuItem.Image"), System.Drawing.Image)
        Me.EsportaDXFToolStripMenuItem.Name = "EsportaDXFToolStripMenuItem"
        Me.EsportaDXFToolStripMenuItem.Size = New System.Drawing.Size(240, 26)
        Me.EsportaDXFToolStripMenuItem.Text = "Esporta DXF"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(237, 6)
        '
        'VisualizzaToolStripMenuItem
        '
        Me.VisualizzaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AffiancaToolStripMenuItem, Me.AffiancaVerticaleToolStripMenuItem, Me.AffiancaStep2ToolStripMenuItem, Me.AffiancaStep3ToolStripMenuItem})
        Me.VisualizzaToolStripMenuItem.Name = "VisualizzaToolStripMenuItem"
        Me.VisualizzaToolStripMenuItem.Size = New System.Drawing.Size(240, 26)
        Me.VisualizzaToolStripMenuItem.Text = "Visualizza"
        '
        'AffiancaToolStripMenuItem
        '
        Me.AffiancaToolStripMenuItem.Name = "AffiancaToolStripMenuItem"
        Me.AffiancaToolStripMenuItem.Size = New System.Drawing.Size(219, 26)
        Me.AffiancaToolStripMenuItem.Text = "Affianca Orizzontale"
        '
        'AffiancaVerticaleToolStripMenuItem
        '
        Me.AffiancaVerticaleToolStripMenuItem.Name = "AffiancaVerticaleToolStripMenuItem"
        Me.AffiancaVerticaleToolStripMenuItem.Size = New System.Drawing.Size(219, 26)
        Me.AffiancaVerticaleToolStripMenuItem.Text = "Affianca Verticale"
        '
        'AffiancaStep2ToolStripMenuItem
        '
        Me.AffiancaStep2ToolStripMenuItem.Name = "AffiancaStep2ToolStripMenuItem"
        Me.AffiancaStep2ToolStripMenuItem.Size = New System.Drawing.Size(219, 26)
        Me.AffiancaStep2ToolStripMenuItem.Text = "Affianca Step 2"
        '
        'AffiancaStep3ToolStripMenuItem
        '
        Me.AffiancaStep3ToolStripMenuItem.Name = "AffiancaStep3ToolStripMenuItem"
        Me.AffiancaStep3ToolStripMenuItem.Size = New System.Drawing.Size(219, 26)
        Me.AffiancaStep3ToolStripMenuItem.Text = "Affianca Step 3"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(237, 6)
        '
        'DALVOLIXWebArchiveToolStripMenuItem
        '
        Me.DALVOLIXWebArchiveToolStripMenuItem.Name = "DALVOLIXWebArchiveToolStripMenuItem"
        Me.DALVOLIXWebArchiveToolStripMenuItem.Size = New System.Drawing.Size(240, 26)
        Me.DALVOLIXWebArchiveToolStripMenuItem.Text = "DALVOLIX Web Archive"
        Me.DALVOLIXWebArchiveToolStripMenuItem.ToolTipText = "Archivio Storico Estratti di Mappa"
        '
        'ArchiviaToolStripMenuItem
        '
        Me.ArchiviaToolStripMenuItem.Name = "ArchiviaToolStripMenuItem"
        Me.ArchiviaToolStripMenuItem.Size = New System.Drawing.Size(240, 26)
        Me.ArchiviaToolStripMenuItem.Text = "Archivia"
        Me.ArchiviaToolStripMenuItem.Visible = False
        '
        'ToolStripMenuItem17
        '
        Me.ToolStripMenuItem17.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GestioneToolStripMenuItem, Me.EsportaDXFToolStripMenuItem1, Me.AffiancaOrizzontaleToolStripMenuItem})
        Me.ToolStripMenuItem17.Name = "ToolStripMenuItem17"
        Me.ToolStripMenuItem17.Size = New System.Drawing.Size(101, 25)
        Me.ToolStripMenuItem17.Text = "Planimetrie"
        '
        'GestioneToolStripMenuItem
        '
        Me.GestioneToolStripMenuItem.Name = "GestioneToolStripMenuItem"
        Me.GestioneToolStripMenuItem.Size = New System.Drawing.Size(180, 26)
        Me.GestioneToolStripMenuItem.Text = "Gestione"
        '
        'EsportaDXFToolStripMenuItem1
        '
        Me.EsportaDXFToolStripMenuItem1.Image = CType(resources.GetObject("EsportaDXFToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.EsportaDXFToolStripMenuItem1.Name = "EsportaDXFToolStripMenuItem1"
        Me.EsportaDXFToolStripMenuItem1.Size = New System.Drawing.Size(180, 26)
        Me.EsportaDXFToolStripMenuItem1.Text = "Esporta DXF"
        '
        'AffiancaOrizzontaleToolStripMenuItem
        '
        Me.AffiancaOrizzontaleToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AffiancaOrizzontaleToolStripMenuItem1, Me.AffiancaVerticaleToolStripMenuItem1, Me.AffiancaStep2ToolStripMenuItem1, Me.AffiancaStep3ToolStripMenuItem1})
        Me.AffiancaOrizzontaleToolStripMenuItem.Name = "AffiancaOrizzontaleToolStripMenuItem"
        Me.AffiancaOrizzontaleToolStripMenuItem.Size = New System.Drawing.Size(180, 26)
        Me.AffiancaOrizzontaleToolStripMenuItem.Text = "Visualizza"
        '
        'AffiancaOrizzontaleToolStripMenuItem1
        '
        Me.AffiancaOrizzontaleToolStripMenuItem1.Name = "AffiancaOrizzontaleToolStripMenuItem1"
        Me.AffiancaOrizzontaleToolStripMenuItem1.Size = New System.Drawing.Size(219, 26)
        Me.AffiancaOrizzontaleToolStripMenuItem1.Text = "Affianca Orizzontale"
        '
        'AffiancaVerticaleToolStripMenuItem1
        '
        Me.AffiancaVerticaleToolStripMenuItem1.Name = "AffiancaVerticaleToolStripMenuItem1"
        Me.AffiancaVerticaleToolStripMenuItem1.Size = New System.Drawing.Size(219, 26)
        Me.AffiancaVerticaleToolStripMenuItem1.Text = "Affianca Verticale"
        '
        'AffiancaStep2ToolStripMenuItem1
        '
        Me.AffiancaStep2ToolStripMenuItem1.Name = "AffiancaStep2ToolStripMenuItem1"
        Me.AffiancaStep2ToolStripMenuItem1.Size = New System.Drawing.Size(219, 26)
        Me.AffiancaStep2ToolStripMenuItem1.Text = "Affianca Step 2"
        '
        'AffiancaStep3ToolStripMenuItem1
        '
        Me.AffiancaStep3ToolStripMenuItem1.Name = "AffiancaStep3ToolStripMenuItem1"
        Me.AffiancaStep3ToolStripMenuItem1.Size = New System.Drawing.Size(219, 26)
        Me.AffiancaStep3ToolStripMenuItem1.Text = "Affianca Step 3"
        '
        'VettorizzaEstrattoToolStripMenuItem
        '
        Me.VettorizzaEstrattoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DisegnaPuntoToolStripMenuItem, Me.ToolStripMenuItem19, Me.ToolStripMenuItem20, Me.DisegnaContornoToolStripMenuItem, Me.ToolStripMenuItem23, Me.ToolStripSeparator12, Me.AnnullaToolStripMenuItem, Me.ToolStripMenuItem21, Me.ToolStripSeparator13, Me.SalvaModificheToolStripMenuItem})
        Me.VettorizzaEstrattoToolStripMenuItem.Name = "VettorizzaEstrattoToolStripMenuItem"
        Me.VettorizzaEstrattoToolStripMenuItem.Size = New System.Drawing.Size(139, 25)
        Me.VettorizzaEstrattoToolStripMenuItem.Text = "Modifica Estratto"
        '
        'DisegnaPuntoToolStripMenuItem
        '
        Me.DisegnaPuntoToolStripMenuItem.Image = CType(resources.GetObject("DisegnaPuntoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DisegnaPuntoToolStripMenuItem.Name = "DisegnaPuntoToolStripMenuItem"
        Me.DisegnaPuntoToolStripMenuItem.Size = New System.Drawing.Size(298, 26)
        Me.DisegnaPuntoToolStripMenuItem.Tag = "DISEGNAPUNTOestratto"
        Me.DisegnaPuntoToolStripMenuItem.Text = "Inserisci Punto"
        '
        'ToolStripMenuItem19
        '
        Me.ToolStripMenuItem19.Image = CType(resources.GetObject("ToolStripMenuItem19.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem19.Name = "ToolStripMenuItem19"
        Me.ToolStripMenuItem19.Size = New System.Drawing.Size(298, 26)
        Me.ToolStripMenuItem19.Tag = "DISEGNA_PUNTO_SU_CONTORNO"
        Me.ToolStripMenuItem19.Text = "Inserisci Punto su Contorno P/F"
        Me.ToolStripMenuItem19.ToolTipText = "Inserisce un Punto su un Lato di Particella/e"
        '
        'ToolStripMenuItem20
        '
        Me.ToolStripMenuItem20.Image = CType(resources.GetObject("ToolStripMenuItem20.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem20.Name = "ToolStripMenuItem20"
        Me.ToolStripMenuItem20.Size = New System.Drawing.Size(298, 26)
        Me.ToolStripMenuItem20.Tag = "SpostapuntoEstratto"
        Me.ToolStripMenuItem20.Text = "Sposta Punto Estratto"
        '
        'DisegnaContornoToolStripMenuItem
        '
        Me.DisegnaContornoToolStripMenuItem.Image = CType(resources.GetObject("DisegnaContornoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DisegnaContornoToolStripMenuItem.Name = "DisegnaContornoToolStripMenuItem"
        Me.DisegnaContornoToolStripMenuItem.Size = New System.Drawing.Size(298, 26)
        Me.DisegnaContornoToolStripMenuItem.Tag = "DISEGNACONTORNO"
        Me.DisegnaContornoToolStripMenuItem.Text = "Vettorizza Particella/Fabbricato"
        Me.DisegnaContornoToolStripMenuItem.ToolTipText = "Disegna un Contorno Chiuso"
        '
        'ToolStripMenuItem23
        '
        Me.ToolStripMenuItem23.Image = CType(resources.GetObject("ToolStripMenuItem23.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem23.Name = "ToolStripMenuItem23"
        Me.ToolStripMenuItem23.Size = New System.Drawing.Size(298, 26)
        Me.ToolStripMenuItem23.Text = "Elimina Punto (%)"
        Me.ToolStripMenuItem23.ToolTipText = "Elimina un Punto dall'EStratto"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(295, 6)
        '
        'AnnullaToolStripMenuItem
        '
        Me.AnnullaToolStripMenuItem.Image = CType(resources.GetObject("AnnullaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AnnullaToolStripMenuItem.Name = "AnnullaToolStripMenuItem"
        Me.AnnullaToolStripMenuItem.Size = New System.Drawing.Size(298, 26)
        Me.AnnullaToolStripMenuItem.Text = "Annulla"
        Me.AnnullaToolStripMenuItem.ToolTipText = "Annulla ultima modifica"
        '
        'ToolStripMenuItem21
        '
        Me.ToolStripMenuItem21.Image = CType(resources.GetObject("ToolStripMenuItem21.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem21.Name = "ToolStripMenuItem21"
        Me.ToolStripMenuItem21.Size = New System.Drawing.Size(298, 26)
        Me.ToolStripMenuItem21.Text = "Ripristina"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(295, 6)
        '
        'SalvaModificheToolStripMenuItem
        '
        Me.SalvaModificheToolStripMenuItem.Image = CType(resources.GetObject("SalvaModificheToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SalvaModificheToolStripMenuItem.Name = "SalvaModificheToolStripMenuItem"
        Me.SalvaModificheToolStripMenuItem.Size = New System.Drawing.Size(298, 26)
        Me.SalvaModificheToolStripMenuItem.Text = "Salva Modifiche EMP"
        '
        'InterrompiComandoToolStripMenuItem
        '
        Me.InterrompiComandoToolStripMenuItem.Image = CType(resources.GetObject("InterrompiComandoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.InterrompiComandoToolStripMenuItem.Name = "InterrompiComandoToolStripMenuItem"
        Me.InterrompiComandoToolStripMenuItem.Size = New System.Drawing.Size(225, 25)
        Me.InterrompiComandoToolStripMenuItem.Text = "Interrompi Comando (ESC)"
        Me.InterrompiComandoToolStripMenuItem.ToolTipText = "Interrompi Comando [ESC]"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ToolStrip1.BackColor = System.Drawing.Color.White
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripButton2, Me.ToolStripSeparator4, Me.ToolStripButton3, Me.ToolStripButton19, Me.ToolStripSeparator2, Me.ToolStripButton4, Me.ToolStripButton5, Me.ToolStripButton6, Me.ToolStripButton7, Me.ToolStripTextBox1, Me.ToolStripSeparator5, Me.ToolStripButton9, Me.ToolStripButton10, Me.ToolStripSeparator11})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 58)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1222, 25)
        Me.ToolStrip1.Stretch = True
        Me.ToolStrip1.TabIndex = 0
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.BackColor = System.Drawing.Color.White
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton1.ToolTipText = "Zoom +"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.BackColor = System.Drawing.Color.White
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton2.ToolTipText = "Zoom -"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.BackColor = System.Drawing.Color.White
        Me.ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton3.Image = CType(resources.GetObject("ToolStripButton3.Image"), System.Drawing.Image)
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton3.ToolTipText = "Zoom Tutto"
        '
        'ToolStripButton19
        '
        Me.ToolStripButton19.BackColor = System.Drawing.Color.White
        Me.ToolStripButton19.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton19.Image = CType(resources.GetObject("ToolStripButton19.Image"), System.Drawing.Image)
        Me.ToolStripButton19.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton19.Name = "ToolStripButton19"
        Me.ToolStripButton19.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton19.ToolTipText = "Zoom su Immagine Estratto"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.BackColor = System.Drawing.Color.White
        Me.ToolStripButton4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton4.Image = CType(resources.GetObject("ToolStripButton4.Image"), System.Drawing.Image)
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton4.ToolTipText = "Sposta Sinistra"
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.BackColor = System.Drawing.Color.White
        Me.ToolStripButton5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton5.Image = CType(resources.GetObject("ToolStripButton5.Image"), System.Drawing.Image)
        Me.ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton5.ToolTipText = "Sposta Destra"
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.BackColor = System.Drawing.Color.White
        Me.ToolStripButton6.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton6.Image = CType(resources.GetObject("ToolStripButton6.Image"), System.Drawing.Image)
        Me.ToolStripButton6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton6.ToolTipText = "Sposta Su"
        '
        'ToolStripButton7
        '
        Me.ToolStripButton7.BackColor = System.Drawing.Color.White
        Me.ToolStripButton7.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton7.Image = CType(resources.GetObject("ToolStripButton7.Image"), System.Drawing.Image)
        Me.ToolStripButton7.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton7.Name = "ToolStripButton7"
        Me.ToolStripButton7.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton7.ToolTipText = "Sposta Giù"
        '
        'ToolStripTextBox1
        '
        Me.ToolStripTextBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ToolStripTextBox1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripTextBox1.Name = "ToolStripTextBox1"
        Me.ToolStripTextBox1.Size = New System.Drawing.Size(50, 25)
        Me.ToolStripTextBox1.Text = "20"
        Me.ToolStripTextBox1.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolStripTextBox1.ToolTipText = "Intorno per cattura Punti"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton9
        '
        Me.ToolStripButton9.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton9.Image = CType(resources.GetObject("ToolStripButton9.Image"), System.Drawing.Image)
        Me.ToolStripButton9.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton9.Name = "ToolStripButton9"
        Me.ToolStripButton9.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton9.Text = "ToolStripButton9"
        '
        'ToolStripButton10
        '
        Me.ToolStripButton10.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton10.Image = CType(resources.GetObject("ToolStripButton10.Image"), System.Drawing.Image)
        Me.ToolStripButton10.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton10.Name = "ToolStripButton10"
        Me.ToolStripButton10.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton10.Text = "ToolStripButton10"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(6, 25)
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Form1
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1222, 554)
        Me.Controls.Add(Me.ToolStripContainer1)
        Me.Controls.Add(Me.PictureBox5)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip2
        Me.Name = "Form1"
        Me.Text = "OK_GeoVisualizza"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStripContainer1.BottomToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer1.BottomToolStripPanel.PerformLayout()
        Me.ToolStripContainer1.ContentPanel.ResumeLayout(False)
        Me.ToolStripContainer1.ContentPanel.PerformLayout()
        Me.ToolStripContainer1.RightToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer1.RightToolStripPanel.PerformLayout()
        Me.ToolStripContainer1.TopToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.PerformLayout()
        Me.ToolStripContainer1.ResumeLayout(False)
        Me.ToolStripContainer1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip5.ResumeLayout(False)
        Me.ToolStrip5.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.MenuStrip2.ResumeLayout(False)
        Me.MenuStrip2.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
