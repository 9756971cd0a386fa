<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' All three names share the one As clause, so each is a String, and each is Nothing until some
    ''' code assigns it. Being Public, they can be set from outside the form, so reads should allow
    ''' for Nothing.
    ''' </summary>
    Public CartellaOK_GeoRisorse, ArchivioDitte, ComandoTAG As String

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each WithEvents field is a property, so assigning a new control rewires every Handles clause
    ''' that names it, and assigning Nothing detaches them. Renaming a field breaks those Handles
    ''' clauses and the designer's references together.
    ''' </summary>
    Friend WithEvents ListBox2 As System.Windows.Forms.ListBox
    ''' <summary>
    ''' ListBox.SelectedIndex is -1 and SelectedItem is Nothing while no item is selected, so code
    ''' that reads the selection has to check for that before indexing Items. IndexOf on Items
    ''' returns the first match when the same value was added twice.
    ''' </summary>
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    ''' <summary>
    ''' A PictureBox does not dispose an Image that is replaced through its Image property, so
    ''' whatever code swaps images here is responsible for disposing the old one.
    ''' </summary>
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' A ToolStripContainer has four side panels and a ContentPanel. Tool strips in the side panels
    ''' can be dragged between them at run time, so their final position is not fixed by the
    ''' designer.
    ''' </summary>
    Friend WithEvents ToolStripContainer1 As System.Windows.Forms.ToolStripContainer
    ''' <summary>
    ''' The form's MainMenuStrip property decides which MenuStrip gets Alt-key activation and MDI
    ''' merging. With MenuStrip1 and MenuStrip2 both declared, only the one assigned there is
    ''' treated as the main menu.
    ''' </summary>
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    ''' <summary>
    ''' A menu item that owns DropDownItems still raises its own Click when it is clicked, so a
    ''' handler attached to a parent item runs as well as the submenu opening.
    ''' </summary>
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A numbered item name says nothing about where the item appears. Its place comes only from
    ''' which Items or DropDownItems collection holds it and at what index.
    ''' </summary>
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem11 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem12 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StampaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DuplicaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SalvaUnaCopiaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Separators raise no click events of their own and need no handler.
    ''' </summary>
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ChiudiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InfoEstrattoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ScadenzaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DitteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PFToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ParticelleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EMPToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MisurateToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PropostaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CodiciPuntiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EsportaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DXFToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CSVToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CSVDioptraToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CongelaScongelaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopiaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SchermoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VettorialeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A StatusStrip docks to the bottom and lays its labels out left to right. A label with Spring
    ''' set to True takes whatever width the other labels leave.
    ''' </summary>
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    ''' <summary>
    ''' Updating Text from a thread other than the UI thread is not allowed. A ToolStripItem has no
    ''' InvokeRequired of its own, so a cross-thread update has to be marshalled through the owning
    ''' StatusStrip or the form.
    ''' </summary>
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripMenuItem14 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem13 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The dialog's settings persist on this one field between uses, so each caller should set the
    ''' filter, title and file name it needs before showing it.
    ''' </summary>
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripMenuItem16 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A ToolStripButton raises Click once per press. When CheckOnClick is True, Checked is flipped
    ''' before Click is raised, so a handler on such a button already sees the new state.
    ''' </summary>
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton6 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton7 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton11 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton12 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton13 As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' An ampersand in Label text makes the next character a mnemonic and is not shown unless
    ''' UseMnemonic is False. This matters if Text is filled from data that may contain one.
    ''' </summary>
    Friend WithEvents Label1 As System.Windows.Forms.Label
    ''' <summary>
    ''' A ToolStripTextBox hosts a TextBox that its TextBox property exposes. A number typed here
    ''' reaches the code as text, so parsing it has to cope with empty or non-numeric input.
    ''' </summary>
    Friend WithEvents ToolStripTextBox1 As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStrip3 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton17 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton18 As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' A ToolStripTextBox raises no Click for Enter. A command confirmed with Enter arrives through
    ''' KeyDown or KeyPress, with the key checked against Keys.Enter.
    ''' </summary>
    Friend WithEvents ToolStripTextBox2 As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents MenuStrip2 As System.Windows.Forms.MenuStrip
    Friend WithEvents ToolStripButton19 As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' One handler's Handles clause can list the Click of several items, so items that repeat the
    ''' same command in different menus can share a single method.
    ''' </summary>
    Friend WithEvents ZoomToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TuttoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RasterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ZoomToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ZoomToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' ShortcutKeyDisplayString only changes the text shown beside a menu item. A key combination
    ''' acts only through ShortcutKeys or the form's own key handling, so items that merely list
    ''' keys run nothing when those keys are pressed.
    ''' </summary>
    Friend WithEvents ComandiDaTastieraToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Numerico8SpostaSuToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Numerico2spostaGiùToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Numerico4spostaSinistraToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Numerico6spostaDestraToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Numerico5zoomTuttoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CtrlFrecciaSuspostaSuToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CtrlFrecciaGiùspostaGiùToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CtrlFrecciaSinistraspostaSinistraToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CtrlFrecciaDestraspostaDestraToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TastozoomToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TastozoomMenoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PulsanteDestroMousePANDinamicoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GeorefToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ScalaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InquadramentoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VettorizzaEstrattoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DisegnaPuntoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DisegnaContornoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AnnullaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents GraficaRasterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ScalaGraficaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ESCInterrompeIlComandoAttivoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InterrompiComandoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImmaginePNGToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ScalaRasterEstrattoManualeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InquadramentoRasterEstrattoManualeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem18 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StampaRasterEStrattoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PNEQDToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PENQDToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' When CanOverflow is True, buttons that do not fit move into the overflow drop-down, where
    ''' they still raise the same Click.
    ''' </summary>
    Friend WithEvents ToolStrip5 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton32 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton35 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton36 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton37 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton38 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton39 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton40 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton41 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton42 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton43 As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' Clicking a ToolStripDropDownButton opens its drop-down. The choice arrives through each
    ''' item's Click, or through DropDownItemClicked on the button, where ClickedItem identifies the
    ''' item.
    ''' </summary>
    Friend WithEvents ToolStripDropDownButton2 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents DistanzaToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ElencoDistanzeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AreeToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MisurateDaUnPFToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButton20 As System.Windows.Forms.ToolStripButton
    Friend WithEvents PuntoToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButton22 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripMenuItem22 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ElencoPuntiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripDropDownButton3 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents PuntoToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PuntoMedioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PuntoAllineatoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' MouseEventArgs coordinates are in the PictureBox's client pixels, not in the image's pixels.
    ''' Mapping one to the other depends on SizeMode and on any scaling or offset the drawing code
    ''' applies.
    ''' </summary>
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PuntoSquadroToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PuntiViciniToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ParticelleAdiacentiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GuidaOKGeoVisualizzaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VersioneToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CentraSuPuntoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SpostaRasterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FinestraXCartiglioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EsportaDXFToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VisualizzaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AffiancaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AffiancaVerticaleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AffiancaStep2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AffiancaStep3ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SalvaModificheToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripStatusLabel4 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents DALVOLIXWebArchiveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ArchiviaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents INFOIMMAGINEToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem15 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButton8 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripMenuItem17 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GestioneToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EsportaDXFToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Items with and without the numeric suffix are separate fields, and each needs its own
    ''' Handles entry to respond to clicks.
    ''' </summary>
    Friend WithEvents AffiancaOrizzontaleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AffiancaOrizzontaleToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AffiancaVerticaleToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AffiancaStep2ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AffiancaStep3ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem19 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem20 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' An item with Enabled set to False raises no Click. Visible set to False also takes the item
    ''' out of layout, so neighbouring items shift into its place.
    ''' </summary>
    Friend WithEvents ToolStripButton9 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton10 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem21 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem23 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem24 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Each item also lives in the Items or DropDownItems collection it was added to. Setting its
    ''' field to Nothing removes the event wiring but leaves the item in the menu until it is
    ''' removed from that collection.
    ''' </summary>
    Friend WithEvents ToolStripMenuItem25 As System.Windows.Forms.ToolStripMenuItem

End Class
