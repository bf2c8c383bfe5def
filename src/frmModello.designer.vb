<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmModello
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice sorgente.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmModello))
        Dim rptcRighe_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Me.smallImageListStandard = New System.Windows.Forms.ImageList(Me.components)
        Me.uiCommandManagerStandard = New Janus.Windows.UI.CommandBars.UICommandManager(Me.components)
        Me.BottomRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        Me.UiCommandBarMenu = New Janus.Windows.UI.CommandBars.UICommandBar()
        Me.File1 = New Janus.Windows.UI.CommandBars.UICommand("File")
        Me.Lista1 = New Janus.Windows.UI.CommandBars.UICommand("Lista")
        Me.MenuAbout1 = New Janus.Windows.UI.CommandBars.UICommand("MenuAbout")
        Me.UiCommandBarBottoni = New Janus.Windows.UI.CommandBars.UICommandBar()
        Me.cmdCambiaModello2 = New Janus.Windows.UI.CommandBars.UICommand("cmdCambiaModello")
        Me.Separator5 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.cmdSalva2 = New Janus.Windows.UI.CommandBars.UICommand("cmdSalva")
        Me.cmdInviaFile1 = New Janus.Windows.UI.CommandBars.UICommand("cmdInviaFile")
        Me.cmdEliminaDichiarazioni1 = New Janus.Windows.UI.CommandBars.UICommand("cmdEliminaModello")
        Me.Separator1 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.cmdInserisci1 = New Janus.Windows.UI.CommandBars.UICommand("cmdInserisci")
        Me.cmdModifica1 = New Janus.Windows.UI.CommandBars.UICommand("cmdModifica")
        Me.cmdElimina2 = New Janus.Windows.UI.CommandBars.UICommand("cmdElimina")
        Me.cmdStampaGenerale1 = New Janus.Windows.UI.CommandBars.UICommand("cmdStampaGenerale")
        Me.File = New Janus.Windows.UI.CommandBars.UICommand("File")
        Me.cmdCambiaModello1 = New Janus.Windows.UI.CommandBars.UICommand("cmdCambiaModello")
        Me.Separator4 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.cmdSalva1 = New Janus.Windows.UI.CommandBars.UICommand("cmdSalva")
        Me.cmdInviaFile2 = New Janus.Windows.UI.CommandBars.UICommand("cmdInviaFile")
        Me.cmdEliminaDichiarazioni2 = New Janus.Windows.UI.CommandBars.UICommand("cmdEliminaModello")
        Me.Separator2 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.Lista = New Janus.Windows.UI.CommandBars.UICommand("Lista")
        Me.cmdInserisci2 = New Janus.Windows.UI.CommandBars.UICommand("cmdInserisci")
        Me.cmdModifica2 = New Janus.Windows.UI.CommandBars.UICommand("cmdModifica")
        Me.cmdElimina1 = New Janus.Windows.UI.CommandBars.UICommand("cmdElimina")
        Me.Separator3 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.cmdEliminaQuadro1 = New Janus.Windows.UI.CommandBars.UICommand("cmdEliminaQuadro")
        Me.Separator6 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.cmdStampaGenerale2 = New Janus.Windows.UI.CommandBars.UICommand("cmdStampaGenerale")
        Me.UiCommand9 = New Janus.Windows.UI.CommandBars.UICommand("Importa Elenchi da File CSV")
        Me.cmdExportCSV1 = New Janus.Windows.UI.CommandBars.UICommand("cmdExportCSV")
        Me.cmdSalva = New Janus.Windows.UI.CommandBars.UICommand("cmdSalva")
        Me.cmdAnnulla = New Janus.Windows.UI.CommandBars.UICommand("cmdAnnulla")
        Me.cmdElimina = New Janus.Windows.UI.CommandBars.UICommand("cmdElimina")
        Me.cmdInserisci = New Janus.Windows.UI.CommandBars.UICommand("cmdInserisci")
        Me.cmdModifica = New Janus.Windows.UI.CommandBars.UICommand("cmdModifica")
        Me.cmdCambiaModello = New Janus.Windows.UI.CommandBars.UICommand("cmdCambiaModello")
        Me.cmdEliminaModello = New Janus.Windows.UI.CommandBars.UICommand("cmdEliminaModello")
        Me.UiCommand1 = New Janus.Windows.UI.CommandBars.UICommand("Informazioni Su...")
        Me.MenuAbout = New Janus.Windows.UI.CommandBars.UICommand("MenuAbout")
        Me.UiCommand3 = New Janus.Windows.UI.CommandBars.UICommand("Informazioni Su...")
        Me.cmdControllaAggiornamenti1 = New Janus.Windows.UI.CommandBars.UICommand("Controlla Aggiornamenti")
        Me.cmdControllaAggiornamenti = New Janus.Windows.UI.CommandBars.UICommand("Controlla Aggiornamenti")
        Me.cmdInviaFile = New Janus.Windows.UI.CommandBars.UICommand("cmdInviaFile")
        Me.UiCommand8 = New Janus.Windows.UI.CommandBars.UICommand("Importa Elenchi da File CSV")
        Me.cmdStampaLista = New Janus.Windows.UI.CommandBars.UICommand("cmdStampaLista")
        Me.cmdStampaGenerale = New Janus.Windows.UI.CommandBars.UICommand("cmdStampaGenerale")
        Me.cmdStampaModello1 = New Janus.Windows.UI.CommandBars.UICommand("cmdStampaModello")
        Me.cmdStampaLista3 = New Janus.Windows.UI.CommandBars.UICommand("cmdStampaLista")
        Me.cmdStampaModello = New Janus.Windows.UI.CommandBars.UICommand("cmdStampaModello")
        Me.cmdExportCSV = New Janus.Windows.UI.CommandBars.UICommand("cmdExportCSV")
        Me.cmdEliminaQuadro = New Janus.Windows.UI.CommandBars.UICommand("cmdEliminaQuadro")
        Me.UiContextMenuRighi = New Janus.Windows.UI.CommandBars.UIContextMenu()
        Me.cmdInserisci3 = New Janus.Windows.UI.CommandBars.UICommand("cmdInserisci")
        Me.cmdModifica3 = New Janus.Windows.UI.CommandBars.UICommand("cmdModifica")
        Me.cmdElimina3 = New Janus.Windows.UI.CommandBars.UICommand("cmdElimina")
        Me.cmdStampaLista1 = New Janus.Windows.UI.CommandBars.UICommand("cmdStampaLista")
        Me.LeftRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        Me.RightRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        Me.TopRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        Me.rptcRighe = New Janus.Windows.GridEX.GridEX()
        Me.printDocument = New Janus.Windows.GridEX.GridEXPrintDocument()
        Me.ttGriglie = New System.Windows.Forms.ToolTip(Me.components)
        Me.stbModello = New Janus.Windows.Ribbon.RibbonStatusBar()
        Me.stbPanelLeft = New Janus.Windows.Ribbon.LabelCommand()
        Me.stbPanelLeftAna = New Janus.Windows.Ribbon.LabelCommand()
        Me.stbPanelLeftTempo = New Janus.Windows.Ribbon.ContainerControlCommand()
        Me.pgbTempo = New System.Windows.Forms.ProgressBar()
        Me.stbPanelRight = New Janus.Windows.Ribbon.LabelCommand()
        Me.File2 = New Janus.Windows.UI.CommandBars.UICommand("File")
        Me.GridEXExporterQuadro = New Janus.Windows.GridEX.Export.GridEXExporter(Me.components)
        Me.UiGroupBox1 = New Janus.Windows.EditControls.UIGroupBox()
        Me.UiGroupBox24 = New Janus.Windows.EditControls.UIGroupBox()
        Me.optTIPO_IMPEGNO_2 = New Janus.Windows.EditControls.UIRadioButton()
        Me.optTIPO_IMPEGNO_1 = New Janus.Windows.EditControls.UIRadioButton()
        Me.lblINTERMEDIARIOCF = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.UiGroupBox5 = New Janus.Windows.EditControls.UIGroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblCodiceFiscale = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblRagioneSociale = New System.Windows.Forms.Label()
        Me.lblANNO = New System.Windows.Forms.Label()
        Me.grpTipoModello = New Janus.Windows.EditControls.UIGroupBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.lblPROTOCOLLO_SOST_ANN = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.lblTIPOINVIO_2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblTIPOINVIO_1 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.lblTIPOINVIO_0 = New System.Windows.Forms.Label()
        Me.lblID = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.grpDettaglio1 = New Janus.Windows.EditControls.UIGroupBox()
        CType(Me.uiCommandManagerStandard, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BottomRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UiCommandBarMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UiCommandBarBottoni, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UiContextMenuRighi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LeftRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RightRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TopRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TopRebar1.SuspendLayout()
        CType(Me.rptcRighe, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox1.SuspendLayout()
        CType(Me.UiGroupBox24, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox24.SuspendLayout()
        CType(Me.UiGroupBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox5.SuspendLayout()
        CType(Me.grpTipoModello, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpTipoModello.SuspendLayout()
        CType(Me.grpDettaglio1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpDettaglio1.SuspendLayout()
        Me.SuspendLayout()
        '
        'smallImageListStandard
        '
        Me.smallImageListStandard.ImageStream = CType(resources.GetObject("smallImageListStandard.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.smallImageListStandard.TransparentColor = System.Drawing.Color.Transparent
        Me.smallImageListStandard.Images.SetKeyName(0, "save.ico")
        Me.smallImageListStandard.Images.SetKeyName(1, "undo.ico")
        Me.smallImageListStandard.Images.SetKeyName(2, "delete.ico")
        Me.smallImageListStandard.Images.SetKeyName(3, "print.ico")
        Me.smallImageListStandard.Images.SetKeyName(4, "exit.ico")
        Me.smallImageListStandard.Images.SetKeyName(5, "filter.ico")
        Me.smallImageListStandard.Images.SetKeyName(6, "grid row insert.ico")
        Me.smallImageListStandard.Images.SetKeyName(7, "edit.ico")
        Me.smallImageListStandard.Images.SetKeyName(8, "eu1.jpg")
        Me.smallImageListStandard.Images.SetKeyName(9, "cambia_Modello.jpg")
        Me.smallImageListStandard.Images.SetKeyName(10, "grid row delete-2.ico")
        Me.smallImageListStandard.Images.SetKeyName(11, "db previous.ico")
        Me.smallImageListStandard.Images.SetKeyName(12, "invio.jpg")
        Me.smallImageListStandard.Images.SetKeyName(13, "save as pdf.ico")
        Me.smallImageListStandard.Images.SetKeyName(14, "Abaco4.ico")
        Me.smallImageListStandard.Images.SetKeyName(15, "excel.ico")
        Me.smallImageListStandard.Images.SetKeyName(16, "clear.ico")
        Me.smallImageListStandard.Images.SetKeyName(17, "zoom-2.ico")
        '
        'uiCommandManagerStandard
        '
        Me.uiCommandManagerStandard.BottomRebar = Me.BottomRebar1
        Me.uiCommandManagerStandard.BuiltInTextsData = "<LocalizableData ID=""LocalizableStrings"" Collection=""true""><AddRemoveButtons>Ag" & _
    "giungi Rimuovi bottoni</AddRemoveButtons></LocalizableData>"
        Me.uiCommandManagerStandard.CommandBars.AddRange(New Janus.Windows.UI.CommandBars.UICommandBar() {Me.UiCommandBarMenu, Me.UiCommandBarBottoni})
        Me.uiCommandManagerStandard.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.File, Me.Lista, Me.cmdSalva, Me.cmdAnnulla, Me.cmdElimina, Me.cmdInserisci, Me.cmdModifica, Me.cmdCambiaModello, Me.cmdEliminaModello, Me.UiCommand1, Me.MenuAbout, Me.cmdInviaFile, Me.UiCommand8, Me.cmdStampaLista, Me.cmdStampaGenerale, Me.cmdStampaModello, Me.cmdExportCSV, Me.cmdEliminaQuadro, Me.cmdControllaAggiornamenti})
        Me.uiCommandManagerStandard.ContainerControl = Me
        Me.uiCommandManagerStandard.ContextMenus.AddRange(New Janus.Windows.UI.CommandBars.UIContextMenu() {Me.UiContextMenuRighi})
        Me.uiCommandManagerStandard.EditContextMenu.Key = ""
        Me.uiCommandManagerStandard.Id = New System.Guid("a954a9b9-f7a5-4b1d-b682-7a2f90c2b978")
        Me.uiCommandManagerStandard.ImageList = Me.smallImageListStandard
        Me.uiCommandManagerStandard.LeftRebar = Me.LeftRebar1
        Me.uiCommandManagerStandard.RightRebar = Me.RightRebar1
        Me.uiCommandManagerStandard.TopRebar = Me.TopRebar1
        Me.uiCommandManagerStandard.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'BottomRebar1
        '
        Me.BottomRebar1.CommandManager = Me.uiCommandManagerStandard
        Me.BottomRebar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.BottomRebar1.Location = New System.Drawing.Point(0, 0)
        Me.BottomRebar1.Name = "BottomRebar1"
        Me.BottomRebar1.Size = New System.Drawing.Size(0, 0)
        '
        'UiCommandBarMenu
        '
        Me.UiCommandBarMenu.CommandBarType = Janus.Windows.UI.CommandBars.CommandBarType.MenuBar
        Me.UiCommandBarMenu.CommandManager = Me.uiCommandManagerStandard
        Me.UiCommandBarMenu.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.File1, Me.Lista1, Me.MenuAbout1})
        Me.UiCommandBarMenu.FullRow = True
        Me.UiCommandBarMenu.Key = "Menu"
        Me.UiCommandBarMenu.Location = New System.Drawing.Point(0, 0)
        Me.UiCommandBarMenu.LockCommandBar = Janus.Windows.UI.InheritableBoolean.[True]
        Me.UiCommandBarMenu.Name = "UiCommandBarMenu"
        Me.UiCommandBarMenu.RowIndex = 0
        Me.UiCommandBarMenu.ShowAddRemoveButton = Janus.Windows.UI.InheritableBoolean.[False]
        Me.UiCommandBarMenu.ShowCustomizeButton = Janus.Windows.UI.InheritableBoolean.[False]
        Me.UiCommandBarMenu.ShowToolTips = Janus.Windows.UI.InheritableBoolean.[True]
        Me.UiCommandBarMenu.Size = New System.Drawing.Size(774, 22)
        Me.UiCommandBarMenu.Text = "Menù"
        '
        'File1
        '
        Me.File1.Key = "File"
        Me.File1.Name = "File1"
        '
        'Lista1
        '
        Me.Lista1.Key = "Lista"
        Me.Lista1.Name = "Lista1"
        Me.Lista1.Text = "&Elenco"
        '
        'MenuAbout1
        '
        Me.MenuAbout1.Key = "MenuAbout"
        Me.MenuAbout1.Name = "MenuAbout1"
        '
        'UiCommandBarBottoni
        '
        Me.UiCommandBarBottoni.AllowClose = Janus.Windows.UI.InheritableBoolean.[False]
        Me.UiCommandBarBottoni.Animation = Janus.Windows.UI.DropDownAnimation.System
        Me.UiCommandBarBottoni.CommandManager = Me.uiCommandManagerStandard
        Me.UiCommandBarBottoni.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.cmdCambiaModello2, Me.Separator5, Me.cmdSalva2, Me.cmdInviaFile1, Me.cmdEliminaDichiarazioni1, Me.Separator1, Me.cmdInserisci1, Me.cmdModifica1, Me.cmdElimina2, Me.cmdStampaGenerale1})
        Me.UiCommandBarBottoni.CommandsStyle = Janus.Windows.UI.CommandBars.CommandStyle.ImageAndText
        Me.UiCommandBarBottoni.Key = "Bottoni"
        Me.UiCommandBarBottoni.Location = New System.Drawing.Point(0, 22)
        Me.UiCommandBarBottoni.Name = "UiCommandBarBottoni"
        Me.UiCommandBarBottoni.RowIndex = 1
        Me.UiCommandBarBottoni.Size = New System.Drawing.Size(219, 28)
        Me.UiCommandBarBottoni.Text = "Bottoni"
        Me.UiCommandBarBottoni.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'cmdCambiaModello2
        '
        Me.cmdCambiaModello2.Key = "cmdCambiaModello"
        Me.cmdCambiaModello2.Name = "cmdCambiaModello2"
        Me.cmdCambiaModello2.ToolTipText = "Cambia modello"
        '
        'Separator5
        '
        Me.Separator5.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator5.Key = "Separator"
        Me.Separator5.Name = "Separator5"
        '
        'cmdSalva2
        '
        Me.cmdSalva2.Key = "cmdSalva"
        Me.cmdSalva2.Name = "cmdSalva2"
        Me.cmdSalva2.ToolTipText = "Salva Modello"
        '
        'cmdInviaFile1
        '
        Me.cmdInviaFile1.Key = "cmdInviaFile"
        Me.cmdInviaFile1.Name = "cmdInviaFile1"
        Me.cmdInviaFile1.ToolTipText = "Crea telematico"
        '
        'cmdEliminaDichiarazioni1
        '
        Me.cmdEliminaDichiarazioni1.Key = "cmdEliminaModello"
        Me.cmdEliminaDichiarazioni1.Name = "cmdEliminaDichiarazioni1"
        Me.cmdEliminaDichiarazioni1.ToolTipText = "Elimina modello"
        '
        'Separator1
        '
        Me.Separator1.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator1.Key = "Separator"
        Me.Separator1.Name = "Separator1"
        '
        'cmdInserisci1
        '
        Me.cmdInserisci1.Key = "cmdInserisci"
        Me.cmdInserisci1.Name = "cmdInserisci1"
        Me.cmdInserisci1.Shortcut = System.Windows.Forms.Shortcut.Ins
        Me.cmdInserisci1.ToolTipText = "Inserisci rigo (Ins)"
        '
        'cmdModifica1
        '
        Me.cmdModifica1.Key = "cmdModifica"
        Me.cmdModifica1.Name = "cmdModifica1"
        Me.cmdModifica1.Shortcut = System.Windows.Forms.Shortcut.CtrlIns
        Me.cmdModifica1.ToolTipText = "Modifica Rigo (Ctrl+Ins)"
        '
        'cmdElimina2
        '
        Me.cmdElimina2.Key = "cmdElimina"
        Me.cmdElimina2.Name = "cmdElimina2"
        Me.cmdElimina2.ToolTipText = "Elimina rigo (Canc)"
        '
        'cmdStampaGenerale1
        '
        Me.cmdStampaGenerale1.Key = "cmdStampaGenerale"
        Me.cmdStampaGenerale1.Name = "cmdStampaGenerale1"
        '
        'File
        '
        Me.File.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.cmdCambiaModello1, Me.Separator4, Me.cmdSalva1, Me.cmdInviaFile2, Me.cmdEliminaDichiarazioni2, Me.Separator2})
        Me.File.Key = "File"
        Me.File.Name = "File"
        Me.File.Text = "&File"
        '
        'cmdCambiaModello1
        '
        Me.cmdCambiaModello1.Key = "cmdCambiaModello"
        Me.cmdCambiaModello1.Name = "cmdCambiaModello1"
        '
        'Separator4
        '
        Me.Separator4.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator4.Key = "Separator"
        Me.Separator4.Name = "Separator4"
        '
        'cmdSalva1
        '
        Me.cmdSalva1.Key = "cmdSalva"
        Me.cmdSalva1.Name = "cmdSalva1"
        '
        'cmdInviaFile2
        '
        Me.cmdInviaFile2.Key = "cmdInviaFile"
        Me.cmdInviaFile2.Name = "cmdInviaFile2"
        '
        'cmdEliminaDichiarazioni2
        '
        Me.cmdEliminaDichiarazioni2.Key = "cmdEliminaModello"
        Me.cmdEliminaDichiarazioni2.Name = "cmdEliminaDichiarazioni2"
        '
        'Separator2
        '
        Me.Separator2.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator2.Key = "Separator"
        Me.Separator2.Name = "Separator2"
        '
        'Lista
        '
        Me.Lista.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.cmdInserisci2, Me.cmdModifica2, Me.cmdElimina1, Me.Separator3, Me.cmdEliminaQuadro1, Me.Separator6, Me.cmdStampaGenerale2, Me.UiCommand9, Me.cmdExportCSV1})
        Me.Lista.Key = "Lista"
        Me.Lista.Name = "Lista"
        Me.Lista.Text = "&Lista"
        '
        'cmdInserisci2
        '
        Me.cmdInserisci2.Key = "cmdInserisci"
        Me.cmdInserisci2.Name = "cmdInserisci2"
        '
        'cmdModifica2
        '
        Me.cmdModifica2.Key = "cmdModifica"
        Me.cmdModifica2.Name = "cmdModifica2"
        '
        'cmdElimina1
        '
        Me.cmdElimina1.Key = "cmdElimina"
        Me.cmdElimina1.Name = "cmdElimina1"
        '
        'Separator3
        '
        Me.Separator3.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator3.Key = "Separator"
        Me.Separator3.Name = "Separator3"
        '
        'cmdEliminaQuadro1
        '
        Me.cmdEliminaQuadro1.Key = "cmdEliminaQuadro"
        Me.cmdEliminaQuadro1.Name = "cmdEliminaQuadro1"
        '
        'Separator6
        '
        Me.Separator6.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator6.Key = "Separator"
        Me.Separator6.Name = "Separator6"
        '
        'cmdStampaGenerale2
        '
        Me.cmdStampaGenerale2.Key = "cmdStampaGenerale"
        Me.cmdStampaGenerale2.Name = "cmdStampaGenerale2"
        '
        'UiCommand9
        '
        Me.UiCommand9.Key = "Importa Elenchi da File CSV"
        Me.UiCommand9.Name = "UiCommand9"
        '
        'cmdExportCSV1
        '
        Me.cmdExportCSV1.Key = "cmdExportCSV"
        Me.cmdExportCSV1.Name = "cmdExportCSV1"
        '
        'cmdSalva
        '
        Me.cmdSalva.ImageIndex = 0
        Me.cmdSalva.Key = "cmdSalva"
        Me.cmdSalva.Name = "cmdSalva"
        Me.cmdSalva.Text = "&Salva"
        '
        'cmdAnnulla
        '
        Me.cmdAnnulla.ImageIndex = 1
        Me.cmdAnnulla.Key = "cmdAnnulla"
        Me.cmdAnnulla.Name = "cmdAnnulla"
        Me.cmdAnnulla.Text = "&Annulla"
        '
        'cmdElimina
        '
        Me.cmdElimina.ImageIndex = 10
        Me.cmdElimina.Key = "cmdElimina"
        Me.cmdElimina.Name = "cmdElimina"
        Me.cmdElimina.Shortcut = System.Windows.Forms.Shortcut.Del
        Me.cmdElimina.Text = "&Elimina Rigo"
        '
        'cmdInserisci
        '
        Me.cmdInserisci.ImageIndex = 6
        Me.cmdInserisci.Key = "cmdInserisci"
        Me.cmdInserisci.Name = "cmdInserisci"
        Me.cmdInserisci.Shortcut = System.Windows.Forms.Shortcut.Ins
        Me.cmdInserisci.Text = "&Nuovo Rigo"
        '
        'cmdModifica
        '
        Me.cmdModifica.ImageIndex = 7
        Me.cmdModifica.Key = "cmdModifica"
        Me.cmdModifica.Name = "cmdModifica"
        Me.cmdModifica.Shortcut = System.Windows.Forms.Shortcut.CtrlIns
        Me.cmdModifica.Text = "&Modifica Rigo"
        '
        'cmdCambiaModello
        '
        Me.cmdCambiaModello.ImageIndex = 11
        Me.cmdCambiaModello.Key = "cmdCambiaModello"
        Me.cmdCambiaModello.Name = "cmdCambiaModello"
        Me.cmdCambiaModello.Text = "Torna alla scelta comunicazionei."
        '
        'cmdEliminaModello
        '
        Me.cmdEliminaModello.ImageIndex = 2
        Me.cmdEliminaModello.Key = "cmdEliminaModello"
        Me.cmdEliminaModello.Name = "cmdEliminaModello"
        Me.cmdEliminaModello.Text = "&Elimina comunicazione"
        '
        'UiCommand1
        '
        Me.UiCommand1.Key = "Informazioni Su..."
        Me.UiCommand1.Name = "UiCommand1"
        Me.UiCommand1.Text = "Informazioni Su..."
        '
        'MenuAbout
        '
        Me.MenuAbout.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.UiCommand3, Me.cmdControllaAggiornamenti1})
        Me.MenuAbout.Key = "MenuAbout"
        Me.MenuAbout.Name = "MenuAbout"
        Me.MenuAbout.Text = "&?"
        '
        'UiCommand3
        '
        Me.UiCommand3.Key = "Informazioni Su..."
        Me.UiCommand3.Name = "UiCommand3"
        '
        'cmdControllaAggiornamenti1
        '
        Me.cmdControllaAggiornamenti1.Key = "Controlla Aggiornamenti"
        Me.cmdControllaAggiornamenti1.Name = "cmdControllaAggiornamenti1"
        '
        'cmdControllaAggiornamenti
        '
        Me.cmdControllaAggiornamenti.Key = "Controlla Aggiornamenti"
        Me.cmdControllaAggiornamenti.Name = "cmdControllaAggiornamenti"
        Me.cmdControllaAggiornamenti.Text = "Controlla Aggiornamenti"
        '
        'cmdInviaFile
        '
        Me.cmdInviaFile.ImageIndex = 12
        Me.cmdInviaFile.Key = "cmdInviaFile"
        Me.cmdInviaFile.Name = "cmdInviaFile"
        Me.cmdInviaFile.Text = "Invia file"
        '
        'UiCommand8
        '
        Me.UiCommand8.Key = "Importa Elenchi da File CSV"
        Me.UiCommand8.Name = "UiCommand8"
        Me.UiCommand8.Text = "Importa Elenchi da File CSV"
        '
        'cmdStampaLista
        '
        Me.cmdStampaLista.ImageIndex = 3
        Me.cmdStampaLista.Key = "cmdStampaLista"
        Me.cmdStampaLista.Name = "cmdStampaLista"
        Me.cmdStampaLista.Text = "&Stampa elenco"
        '
        'cmdStampaGenerale
        '
        Me.cmdStampaGenerale.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.cmdStampaModello1, Me.cmdStampaLista3})
        Me.cmdStampaGenerale.CommandType = Janus.Windows.UI.CommandBars.CommandType.PopupMenuCommand
        Me.cmdStampaGenerale.ImageIndex = 3
        Me.cmdStampaGenerale.Key = "cmdStampaGenerale"
        Me.cmdStampaGenerale.Name = "cmdStampaGenerale"
        Me.cmdStampaGenerale.Text = "Stampe"
        '
        'cmdStampaModello1
        '
        Me.cmdStampaModello1.Key = "cmdStampaModello"
        Me.cmdStampaModello1.Name = "cmdStampaModello1"
        '
        'cmdStampaLista3
        '
        Me.cmdStampaLista3.Key = "cmdStampaLista"
        Me.cmdStampaLista3.Name = "cmdStampaLista3"
        '
        'cmdStampaModello
        '
        Me.cmdStampaModello.ImageIndex = 13
        Me.cmdStampaModello.Key = "cmdStampaModello"
        Me.cmdStampaModello.Name = "cmdStampaModello"
        Me.cmdStampaModello.Text = "Stampa Comunicazione"
        '
        'cmdExportCSV
        '
        Me.cmdExportCSV.ImageIndex = 15
        Me.cmdExportCSV.Key = "cmdExportCSV"
        Me.cmdExportCSV.Name = "cmdExportCSV"
        Me.cmdExportCSV.Text = "Esporta elenco per foglio di calcolo"
        '
        'cmdEliminaQuadro
        '
        Me.cmdEliminaQuadro.ImageIndex = 16
        Me.cmdEliminaQuadro.Key = "cmdEliminaQuadro"
        Me.cmdEliminaQuadro.Name = "cmdEliminaQuadro"
        Me.cmdEliminaQuadro.Text = "Cancella elenco"
        '
        'UiContextMenuRighi
        '
        Me.UiContextMenuRighi.CommandManager = Me.uiCommandManagerStandard
        Me.UiContextMenuRighi.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.cmdInserisci3, Me.cmdModifica3, Me.cmdElimina3, Me.cmdStampaLista1})
        Me.UiContextMenuRighi.Key = "ContextMenuRighi"
        Me.UiContextMenuRighi.View = Janus.Windows.UI.CommandBars.View.Office2007
        Me.UiContextMenuRighi.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'cmdInserisci3
        '
        Me.cmdInserisci3.Enabled = Janus.Windows.UI.InheritableBoolean.[True]
        Me.cmdInserisci3.Key = "cmdInserisci"
        Me.cmdInserisci3.Name = "cmdInserisci3"
        '
        'cmdModifica3
        '
        Me.cmdModifica3.Enabled = Janus.Windows.UI.InheritableBoolean.[True]
        Me.cmdModifica3.Key = "cmdModifica"
        Me.cmdModifica3.Name = "cmdModifica3"
        '
        'cmdElimina3
        '
        Me.cmdElimina3.Enabled = Janus.Windows.UI.InheritableBoolean.[True]
        Me.cmdElimina3.Key = "cmdElimina"
        Me.cmdElimina3.Name = "cmdElimina3"
        '
        'cmdStampaLista1
        '
        Me.cmdStampaLista1.Key = "cmdStampaLista"
        Me.cmdStampaLista1.Name = "cmdStampaLista1"
        '
        'LeftRebar1
        '
        Me.LeftRebar1.CommandManager = Me.uiCommandManagerStandard
        Me.LeftRebar1.Dock = System.Windows.Forms.DockStyle.Left
        Me.LeftRebar1.Location = New System.Drawing.Point(0, 0)
        Me.LeftRebar1.Name = "LeftRebar1"
        Me.LeftRebar1.Size = New System.Drawing.Size(0, 0)
        '
        'RightRebar1
        '
        Me.RightRebar1.CommandManager = Me.uiCommandManagerStandard
        Me.RightRebar1.Dock = System.Windows.Forms.DockStyle.Right
        Me.RightRebar1.Location = New System.Drawing.Point(0, 0)
        Me.RightRebar1.Name = "RightRebar1"
        Me.RightRebar1.Size = New System.Drawing.Size(0, 0)
        '
        'TopRebar1
        '
        Me.TopRebar1.CommandBars.AddRange(New Janus.Windows.UI.CommandBars.UICommandBar() {Me.UiCommandBarMenu, Me.UiCommandBarBottoni})
        Me.TopRebar1.CommandManager = Me.uiCommandManagerStandard
        Me.TopRebar1.Controls.Add(Me.UiCommandBarMenu)
        Me.TopRebar1.Controls.Add(Me.UiCommandBarBottoni)
        Me.TopRebar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TopRebar1.Location = New System.Drawing.Point(0, 0)
        Me.TopRebar1.Name = "TopRebar1"
        Me.TopRebar1.Size = New System.Drawing.Size(774, 50)
        Me.TopRebar1.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'rptcRighe
        '
        Me.rptcRighe.AllowColumnDrag = False
        Me.rptcRighe.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.[True]
        Me.rptcRighe.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.[False]
        Me.rptcRighe.AlternatingColors = True
        Me.rptcRighe.BuiltInTextsData = "<LocalizableData ID=""LocalizableStrings"" Collection=""true""><EmptyGridInfo>Tasto" & _
    " destro del mouse per iniziare</EmptyGridInfo></LocalizableData>"
        Me.rptcRighe.CenterSingleCard = False
        Me.rptcRighe.ColumnAutoResize = True
        Me.uiCommandManagerStandard.SetContextMenu(Me.rptcRighe, Me.UiContextMenuRighi)
        rptcRighe_DesignTimeLayout.LayoutString = resources.GetString("rptcRighe_DesignTimeLayout.LayoutString")
        Me.rptcRighe.DesignTimeLayout = rptcRighe_DesignTimeLayout
        Me.rptcRighe.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rptcRighe.DynamicFiltering = True
        Me.rptcRighe.FilterRowButtonStyle = Janus.Windows.GridEX.FilterRowButtonStyle.ConditionOperatorDropDown
        Me.rptcRighe.FilterRowUpdateMode = Janus.Windows.GridEX.FilterRowUpdateMode.WhenValueChanges
        Me.rptcRighe.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.rptcRighe.GroupByBoxVisible = False
        Me.rptcRighe.GroupTotals = Janus.Windows.GridEX.GroupTotals.ExpandedOnly
        Me.rptcRighe.Location = New System.Drawing.Point(3, 8)
        Me.rptcRighe.Name = "rptcRighe"
        Me.rptcRighe.RecordNavigator = True
        Me.rptcRighe.SettingsKey = "rptcFA"
        Me.rptcRighe.Size = New System.Drawing.Size(749, 197)
        Me.rptcRighe.TabIndex = 16
        Me.ttGriglie.SetToolTip(Me.rptcRighe, "Doppio click per modificare un rigo" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Ins  - Nuovo rigo" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Ctrl+Ins  - Modifica rigo" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Del - El" & _
        "imina rigo ")
        Me.rptcRighe.UseCompatibleTextRendering = True
        Me.rptcRighe.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'printDocument
        '
        Me.printDocument.PrintCellBackground = False
        '
        'ttGriglie
        '
        Me.ttGriglie.ShowAlways = True
        Me.ttGriglie.ToolTipTitle = "Gestione sezioni"
        '
        'stbModello
        '
        Me.stbModello.ImageList = Me.smallImageListStandard
        Me.stbModello.LeftPanelCommands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.stbPanelLeft, Me.stbPanelLeftAna, Me.stbPanelLeftTempo})
        Me.stbModello.Location = New System.Drawing.Point(0, 550)
        Me.stbModello.Name = "stbModello"
        Me.stbModello.RightPanelCommands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.stbPanelRight})
        Me.stbModello.ShowToolTips = False
        Me.stbModello.Size = New System.Drawing.Size(774, 22)
        Me.stbModello.SuperTipComponent.AutoPopDelay = 2000
        Me.stbModello.SuperTipComponent.ImageList = Nothing
        Me.stbModello.TabIndex = 1
        Me.stbModello.UseCompatibleTextRendering = False
        Me.stbModello.VisualStyle = Janus.Windows.Ribbon.VisualStyle.Office2010
        '
        'stbPanelLeft
        '
        Me.stbPanelLeft.Key = "stbPanelLeft"
        Me.stbPanelLeft.Name = "stbPanelLeft"
        '
        'stbPanelLeftAna
        '
        Me.stbPanelLeftAna.Key = "stbPanelLeftAna"
        Me.stbPanelLeftAna.Name = "stbPanelLeftAna"
        '
        'stbPanelLeftTempo
        '
        Me.stbPanelLeftTempo.Control = Me.pgbTempo
        Me.stbPanelLeftTempo.ControlWidth = 300
        Me.stbPanelLeftTempo.Key = "ContainerControlCommand1"
        Me.stbPanelLeftTempo.Name = "stbPanelLeftTempo"
        Me.stbPanelLeftTempo.Visible = False
        '
        'pgbTempo
        '
        Me.pgbTempo.Location = New System.Drawing.Point(48, 5)
        Me.pgbTempo.Name = "pgbTempo"
        Me.pgbTempo.Size = New System.Drawing.Size(300, 14)
        Me.pgbTempo.TabIndex = 5
        Me.pgbTempo.Visible = False
        '
        'stbPanelRight
        '
        Me.stbPanelRight.Key = "stbPanelRight"
        Me.stbPanelRight.Name = "stbPanelRight"
        '
        'File2
        '
        Me.File2.Key = "File"
        Me.File2.Name = "File2"
        '
        'UiGroupBox1
        '
        Me.UiGroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UiGroupBox1.Controls.Add(Me.UiGroupBox24)
        Me.UiGroupBox1.Controls.Add(Me.UiGroupBox5)
        Me.UiGroupBox1.Controls.Add(Me.lblANNO)
        Me.UiGroupBox1.Controls.Add(Me.grpTipoModello)
        Me.UiGroupBox1.Controls.Add(Me.lblID)
        Me.UiGroupBox1.Controls.Add(Me.Label2)
        Me.UiGroupBox1.Location = New System.Drawing.Point(7, 52)
        Me.UiGroupBox1.Name = "UiGroupBox1"
        Me.UiGroupBox1.Size = New System.Drawing.Size(752, 271)
        Me.UiGroupBox1.TabIndex = 2
        Me.UiGroupBox1.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2007
        '
        'UiGroupBox24
        '
        Me.UiGroupBox24.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UiGroupBox24.Controls.Add(Me.optTIPO_IMPEGNO_2)
        Me.UiGroupBox24.Controls.Add(Me.optTIPO_IMPEGNO_1)
        Me.UiGroupBox24.Controls.Add(Me.lblINTERMEDIARIOCF)
        Me.UiGroupBox24.Controls.Add(Me.Label30)
        Me.UiGroupBox24.Location = New System.Drawing.Point(6, 180)
        Me.UiGroupBox24.Name = "UiGroupBox24"
        Me.UiGroupBox24.Size = New System.Drawing.Size(730, 81)
        Me.UiGroupBox24.TabIndex = 26
        Me.UiGroupBox24.Text = "DATI DEL SOGGETTO CHE ASSUME L'IMPEGNO ALLA TRASMISSIONE TELEMATICA"
        Me.UiGroupBox24.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2007
        '
        'optTIPO_IMPEGNO_2
        '
        Me.optTIPO_IMPEGNO_2.Location = New System.Drawing.Point(426, 50)
        Me.optTIPO_IMPEGNO_2.Name = "optTIPO_IMPEGNO_2"
        Me.optTIPO_IMPEGNO_2.Size = New System.Drawing.Size(217, 18)
        Me.optTIPO_IMPEGNO_2.TabIndex = 28
        Me.optTIPO_IMPEGNO_2.Text = "(2) Com. predisposta da chi effettua l'invio"
        Me.optTIPO_IMPEGNO_2.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'optTIPO_IMPEGNO_1
        '
        Me.optTIPO_IMPEGNO_1.Checked = True
        Me.optTIPO_IMPEGNO_1.Location = New System.Drawing.Point(174, 50)
        Me.optTIPO_IMPEGNO_1.Name = "optTIPO_IMPEGNO_1"
        Me.optTIPO_IMPEGNO_1.Size = New System.Drawing.Size(246, 18)
        Me.optTIPO_IMPEGNO_1.TabIndex = 27
        Me.optTIPO_IMPEGNO_1.TabStop = True
        Me.optTIPO_IMPEGNO_1.Text = "(1) Comunicazione predisposta dal contribuente"
        Me.optTIPO_IMPEGNO_1.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'lblINTERMEDIARIOCF
        '
        Me.lblINTERMEDIARIOCF.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblINTERMEDIARIOCF.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblINTERMEDIARIOCF.Location = New System.Drawing.Point(7, 48)
        Me.lblINTERMEDIARIOCF.Name = "lblINTERMEDIARIOCF"
        Me.lblINTERMEDIARIOCF.Size = New System.Drawing.Size(155, 20)
        Me.lblINTERMEDIARIOCF.TabIndex = 9
        Me.lblINTERMEDIARIOCF.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(6, 26)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(156, 13)
        Me.Label30.TabIndex = 0
        Me.Label30.Text = "Codice fiscale dell'intermediario:"
        '
        'UiGroupBox5
        '
        Me.UiGroupBox5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UiGroupBox5.Controls.Add(Me.Label5)
        Me.UiGroupBox5.Controls.Add(Me.lblCodiceFiscale)
        Me.UiGroupBox5.Controls.Add(Me.Label10)
        Me.UiGroupBox5.Controls.Add(Me.lblRagioneSociale)
        Me.UiGroupBox5.Location = New System.Drawing.Point(8, 87)
        Me.UiGroupBox5.Name = "UiGroupBox5"
        Me.UiGroupBox5.Size = New System.Drawing.Size(728, 87)
        Me.UiGroupBox5.TabIndex = 5
        Me.UiGroupBox5.Text = "SOGGETTO OBBLIGATO"
        Me.UiGroupBox5.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2007
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(76, 13)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Codice fiscale:"
        '
        'lblCodiceFiscale
        '
        Me.lblCodiceFiscale.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblCodiceFiscale.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCodiceFiscale.Location = New System.Drawing.Point(88, 16)
        Me.lblCodiceFiscale.Name = "lblCodiceFiscale"
        Me.lblCodiceFiscale.Size = New System.Drawing.Size(387, 20)
        Me.lblCodiceFiscale.TabIndex = 8
        Me.lblCodiceFiscale.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(6, 40)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(261, 13)
        Me.Label10.TabIndex = 7
        Me.Label10.Text = "Cognome e Nome o Denominazione/Ragione sociale:"
        '
        'lblRagioneSociale
        '
        Me.lblRagioneSociale.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblRagioneSociale.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblRagioneSociale.Location = New System.Drawing.Point(9, 53)
        Me.lblRagioneSociale.Name = "lblRagioneSociale"
        Me.lblRagioneSociale.Size = New System.Drawing.Size(700, 20)
        Me.lblRagioneSociale.TabIndex = 6
        Me.lblRagioneSociale.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblANNO
        '
        Me.lblANNO.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblANNO.Location = New System.Drawing.Point(120, 15)
        Me.lblANNO.Name = "lblANNO"
        Me.lblANNO.Size = New System.Drawing.Size(43, 16)
        Me.lblANNO.TabIndex = 3
        Me.lblANNO.Text = "2017"
        Me.lblANNO.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'grpTipoModello
        '
        Me.grpTipoModello.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpTipoModello.Controls.Add(Me.Label39)
        Me.grpTipoModello.Controls.Add(Me.lblPROTOCOLLO_SOST_ANN)
        Me.grpTipoModello.Controls.Add(Me.Label37)
        Me.grpTipoModello.Controls.Add(Me.lblTIPOINVIO_2)
        Me.grpTipoModello.Controls.Add(Me.Label1)
        Me.grpTipoModello.Controls.Add(Me.lblTIPOINVIO_1)
        Me.grpTipoModello.Controls.Add(Me.Label35)
        Me.grpTipoModello.Controls.Add(Me.lblTIPOINVIO_0)
        Me.grpTipoModello.Location = New System.Drawing.Point(6, 38)
        Me.grpTipoModello.Name = "grpTipoModello"
        Me.grpTipoModello.Size = New System.Drawing.Size(730, 43)
        Me.grpTipoModello.TabIndex = 2
        Me.grpTipoModello.Text = "TIPO COMUNICAZIONE"
        Me.grpTipoModello.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2007
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(349, 10)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(128, 26)
        Me.Label39.TabIndex = 13
        Me.Label39.Text = "Protocollo comunicazione" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "da sostituire/annullare"
        '
        'lblPROTOCOLLO_SOST_ANN
        '
        Me.lblPROTOCOLLO_SOST_ANN.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblPROTOCOLLO_SOST_ANN.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPROTOCOLLO_SOST_ANN.Location = New System.Drawing.Point(483, 16)
        Me.lblPROTOCOLLO_SOST_ANN.Name = "lblPROTOCOLLO_SOST_ANN"
        Me.lblPROTOCOLLO_SOST_ANN.Size = New System.Drawing.Size(101, 20)
        Me.lblPROTOCOLLO_SOST_ANN.TabIndex = 12
        Me.lblPROTOCOLLO_SOST_ANN.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(203, 19)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(71, 13)
        Me.Label37.TabIndex = 11
        Me.Label37.Text = "Annullamento"
        '
        'lblTIPOINVIO_2
        '
        Me.lblTIPOINVIO_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblTIPOINVIO_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTIPOINVIO_2.Location = New System.Drawing.Point(280, 15)
        Me.lblTIPOINVIO_2.Name = "lblTIPOINVIO_2"
        Me.lblTIPOINVIO_2.Size = New System.Drawing.Size(20, 20)
        Me.lblTIPOINVIO_2.TabIndex = 10
        Me.lblTIPOINVIO_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(112, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 13)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Sostitutiva"
        '
        'lblTIPOINVIO_1
        '
        Me.lblTIPOINVIO_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblTIPOINVIO_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTIPOINVIO_1.Location = New System.Drawing.Point(174, 16)
        Me.lblTIPOINVIO_1.Name = "lblTIPOINVIO_1"
        Me.lblTIPOINVIO_1.Size = New System.Drawing.Size(20, 20)
        Me.lblTIPOINVIO_1.TabIndex = 8
        Me.lblTIPOINVIO_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(11, 19)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(49, 13)
        Me.Label35.TabIndex = 7
        Me.Label35.Text = "Ordinaria"
        '
        'lblTIPOINVIO_0
        '
        Me.lblTIPOINVIO_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblTIPOINVIO_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTIPOINVIO_0.Location = New System.Drawing.Point(64, 15)
        Me.lblTIPOINVIO_0.Name = "lblTIPOINVIO_0"
        Me.lblTIPOINVIO_0.Size = New System.Drawing.Size(20, 20)
        Me.lblTIPOINVIO_0.TabIndex = 6
        Me.lblTIPOINVIO_0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblID
        '
        Me.lblID.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblID.Location = New System.Drawing.Point(177, 13)
        Me.lblID.Name = "lblID"
        Me.lblID.Size = New System.Drawing.Size(67, 18)
        Me.lblID.TabIndex = 5
        Me.lblID.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblID.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(17, 17)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(97, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Anno di riferimento:"
        '
        'grpDettaglio1
        '
        Me.grpDettaglio1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpDettaglio1.Controls.Add(Me.rptcRighe)
        Me.grpDettaglio1.Location = New System.Drawing.Point(7, 329)
        Me.grpDettaglio1.Name = "grpDettaglio1"
        Me.grpDettaglio1.Size = New System.Drawing.Size(755, 208)
        Me.grpDettaglio1.TabIndex = 17
        Me.grpDettaglio1.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2007
        '
        'frmModello
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(774, 572)
        Me.Controls.Add(Me.grpDettaglio1)
        Me.Controls.Add(Me.UiGroupBox1)
        Me.Controls.Add(Me.stbModello)
        Me.Controls.Add(Me.TopRebar1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(782, 600)
        Me.Name = "frmModello"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Comunicazione Rette Asili Nido 2017"
        CType(Me.uiCommandManagerStandard, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BottomRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UiCommandBarMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UiCommandBarBottoni, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UiContextMenuRighi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LeftRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RightRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TopRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TopRebar1.ResumeLayout(False)
        CType(Me.rptcRighe, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox1.ResumeLayout(False)
        Me.UiGroupBox1.PerformLayout()
        CType(Me.UiGroupBox24, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox24.ResumeLayout(False)
        Me.UiGroupBox24.PerformLayout()
        CType(Me.UiGroupBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox5.ResumeLayout(False)
        Me.UiGroupBox5.PerformLayout()
        CType(Me.grpTipoModello, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpTipoModello.ResumeLayout(False)
        Me.grpTipoModello.PerformLayout()
        CType(Me.grpDettaglio1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpDettaglio1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents smallImageListStandard As System.Windows.Forms.ImageList
    Friend WithEvents uiCommandManagerStandard As Janus.Windows.UI.CommandBars.UICommandManager
    Friend WithEvents BottomRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents UiCommandBarMenu As Janus.Windows.UI.CommandBars.UICommandBar
    Friend WithEvents UiCommandBarBottoni As Janus.Windows.UI.CommandBars.UICommandBar
    Friend WithEvents TopRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents LeftRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents RightRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents File1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Lista1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdSalva2 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents File As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdSalva1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Lista As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdSalva As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdAnnulla As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdElimina As Janus.Windows.UI.CommandBars.UICommand
    Protected WithEvents printDocument As Janus.Windows.GridEX.GridEXPrintDocument
    Friend WithEvents ttGriglie As System.Windows.Forms.ToolTip
    Friend WithEvents cmdInserisci As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdInserisci2 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdInserisci1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdModifica1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdElimina2 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdModifica As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdModifica2 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdElimina1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents UiContextMenuRighi As Janus.Windows.UI.CommandBars.UIContextMenu
    Friend WithEvents cmdInserisci3 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdModifica3 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdElimina3 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator3 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator4 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdCambiaModello2 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator5 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdCambiaModello1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdCambiaModello As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents stbModello As Janus.Windows.Ribbon.RibbonStatusBar
    Friend WithEvents stbPanelLeft As Janus.Windows.Ribbon.LabelCommand
    Friend WithEvents stbPanelRight As Janus.Windows.Ribbon.LabelCommand
    Friend WithEvents stbPanelLeftAna As Janus.Windows.Ribbon.LabelCommand
    Friend WithEvents cmdEliminaDichiarazioni1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdEliminaDichiarazioni2 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdEliminaModello As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents UiCommand1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents MenuAbout1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents MenuAbout As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents UiCommand3 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdControllaAggiornamenti1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdControllaAggiornamenti As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdInviaFile1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdInviaFile2 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdInviaFile As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents File2 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents UiCommand9 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents UiCommand8 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdStampaLista As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdStampaLista1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdStampaGenerale As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdStampaGenerale1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdStampaGenerale2 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdStampaLista3 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents pgbTempo As System.Windows.Forms.ProgressBar
    Friend WithEvents stbPanelLeftTempo As Janus.Windows.Ribbon.ContainerControlCommand
    Friend WithEvents cmdStampaModello1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdStampaModello As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator2 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdExportCSV As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdExportCSV1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdEliminaQuadro1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator6 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdEliminaQuadro As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents GridEXExporterQuadro As Janus.Windows.GridEX.Export.GridEXExporter
    Friend WithEvents grpDettaglio1 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents rptcRighe As Janus.Windows.GridEX.GridEX
    Friend WithEvents UiGroupBox1 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents UiGroupBox24 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents optTIPO_IMPEGNO_2 As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents optTIPO_IMPEGNO_1 As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents lblINTERMEDIARIOCF As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents UiGroupBox5 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblCodiceFiscale As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblRagioneSociale As System.Windows.Forms.Label
    Friend WithEvents lblANNO As System.Windows.Forms.Label
    Friend WithEvents grpTipoModello As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents lblPROTOCOLLO_SOST_ANN As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents lblTIPOINVIO_2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblTIPOINVIO_1 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents lblTIPOINVIO_0 As System.Windows.Forms.Label
    Friend WithEvents lblID As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
