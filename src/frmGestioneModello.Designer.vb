<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGestioneModello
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
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGestioneModello))
        Dim UIComboBoxItem1 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UIComboBoxItem2 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UIComboBoxItem3 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Me.cmdModello = New Janus.Windows.EditControls.UIButton()
        Me.cmdCambioAzienda = New Janus.Windows.EditControls.UIButton()
        Me.UiGroupBox8 = New Janus.Windows.EditControls.UIGroupBox()
        Me.txtPROTOCOLLO_SOST_ANN = New Janus.Windows.GridEX.EditControls.NumericEditBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.optTipoInvio_2 = New Janus.Windows.EditControls.UIRadioButton()
        Me.optTipoInvio_1 = New Janus.Windows.EditControls.UIRadioButton()
        Me.optTipoInvio_0 = New Janus.Windows.EditControls.UIRadioButton()
        Me.UiGroupBox1 = New Janus.Windows.EditControls.UIGroupBox()
        Me.txtEMAIL = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmbTIPOSOGGETTO = New Janus.Windows.EditControls.UIComboBox()
        Me.UiGroupBox5 = New Janus.Windows.EditControls.UIGroupBox()
        Me.txtPR = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtCOMUNE = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtRS = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.optPersona2 = New Janus.Windows.EditControls.UIRadioButton()
        Me.UiGroupBox4 = New Janus.Windows.EditControls.UIGroupBox()
        Me.txtDATANASCITA = New Janus.Windows.GridEX.EditControls.MaskedEditBox()
        Me.txtPRNASCITA = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.UiGroupBox3 = New Janus.Windows.EditControls.UIGroupBox()
        Me.optSessoF = New Janus.Windows.EditControls.UIRadioButton()
        Me.optSessoM = New Janus.Windows.EditControls.UIRadioButton()
        Me.txtCOMUNENASCITA = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtNOME = New System.Windows.Forms.TextBox()
        Me.txtCOGNOME = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.optPersona1 = New Janus.Windows.EditControls.UIRadioButton()
        Me.txtCF = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.UiGroupBox11 = New Janus.Windows.EditControls.UIGroupBox()
        Me.txtINTERMEDIARIOCF = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        CType(Me.UiGroupBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox8.SuspendLayout()
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox1.SuspendLayout()
        CType(Me.UiGroupBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox5.SuspendLayout()
        CType(Me.UiGroupBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox4.SuspendLayout()
        CType(Me.UiGroupBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox3.SuspendLayout()
        CType(Me.UiGroupBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox11.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdModello
        '
        Me.cmdModello.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdModello.Image = CType(resources.GetObject("cmdModello.Image"), System.Drawing.Image)
        Me.cmdModello.Location = New System.Drawing.Point(624, 402)
        Me.cmdModello.Name = "cmdModello"
        Me.cmdModello.Size = New System.Drawing.Size(203, 36)
        Me.cmdModello.TabIndex = 3
        Me.cmdModello.Text = "Dettagli Comunicazione"
        Me.cmdModello.ToolTipText = "Gestione modello"
        Me.cmdModello.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'cmdCambioAzienda
        '
        Me.cmdCambioAzienda.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCambioAzienda.Image = CType(resources.GetObject("cmdCambioAzienda.Image"), System.Drawing.Image)
        Me.cmdCambioAzienda.Location = New System.Drawing.Point(624, 444)
        Me.cmdCambioAzienda.Name = "cmdCambioAzienda"
        Me.cmdCambioAzienda.Size = New System.Drawing.Size(203, 36)
        Me.cmdCambioAzienda.TabIndex = 4
        Me.cmdCambioAzienda.Text = "Elenco Aziende"
        Me.cmdCambioAzienda.ToolTipText = "Elenco Aziende"
        Me.cmdCambioAzienda.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'UiGroupBox8
        '
        Me.UiGroupBox8.Controls.Add(Me.txtPROTOCOLLO_SOST_ANN)
        Me.UiGroupBox8.Controls.Add(Me.Label15)
        Me.UiGroupBox8.Controls.Add(Me.optTipoInvio_2)
        Me.UiGroupBox8.Controls.Add(Me.optTipoInvio_1)
        Me.UiGroupBox8.Controls.Add(Me.optTipoInvio_0)
        Me.UiGroupBox8.Location = New System.Drawing.Point(12, 402)
        Me.UiGroupBox8.Name = "UiGroupBox8"
        Me.UiGroupBox8.Size = New System.Drawing.Size(541, 75)
        Me.UiGroupBox8.TabIndex = 2
        Me.UiGroupBox8.Text = "Tipo di comunicazione"
        Me.UiGroupBox8.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2003
        '
        'txtPROTOCOLLO_SOST_ANN
        '
        Me.txtPROTOCOLLO_SOST_ANN.FormatString = "0"
        Me.txtPROTOCOLLO_SOST_ANN.Location = New System.Drawing.Point(253, 42)
        Me.txtPROTOCOLLO_SOST_ANN.MaxLength = 17
        Me.txtPROTOCOLLO_SOST_ANN.Name = "txtPROTOCOLLO_SOST_ANN"
        Me.txtPROTOCOLLO_SOST_ANN.Size = New System.Drawing.Size(110, 20)
        Me.txtPROTOCOLLO_SOST_ANN.TabIndex = 4
        Me.txtPROTOCOLLO_SOST_ANN.Text = "0"
        Me.txtPROTOCOLLO_SOST_ANN.TextAlignment = Janus.Windows.GridEX.TextAlignment.Near
        Me.txtPROTOCOLLO_SOST_ANN.Value = CType(0, Decimal)
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(6, 45)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(220, 19)
        Me.Label15.TabIndex = 3
        Me.Label15.Text = "Protocollo comunic. da sostituire/annullare:"
        '
        'optTipoInvio_2
        '
        Me.optTipoInvio_2.AutoSize = True
        Me.optTipoInvio_2.Location = New System.Drawing.Point(199, 19)
        Me.optTipoInvio_2.Name = "optTipoInvio_2"
        Me.optTipoInvio_2.Size = New System.Drawing.Size(85, 17)
        Me.optTipoInvio_2.TabIndex = 2
        Me.optTipoInvio_2.Text = "Annullamento"
        Me.optTipoInvio_2.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'optTipoInvio_1
        '
        Me.optTipoInvio_1.AutoSize = True
        Me.optTipoInvio_1.Location = New System.Drawing.Point(99, 19)
        Me.optTipoInvio_1.Name = "optTipoInvio_1"
        Me.optTipoInvio_1.Size = New System.Drawing.Size(94, 17)
        Me.optTipoInvio_1.TabIndex = 1
        Me.optTipoInvio_1.Text = "Invio sostitutivo"
        Me.optTipoInvio_1.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'optTipoInvio_0
        '
        Me.optTipoInvio_0.AutoSize = True
        Me.optTipoInvio_0.Checked = True
        Me.optTipoInvio_0.Location = New System.Drawing.Point(6, 19)
        Me.optTipoInvio_0.Name = "optTipoInvio_0"
        Me.optTipoInvio_0.Size = New System.Drawing.Size(87, 17)
        Me.optTipoInvio_0.TabIndex = 0
        Me.optTipoInvio_0.TabStop = True
        Me.optTipoInvio_0.Text = "Invio ordinario"
        Me.optTipoInvio_0.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'UiGroupBox1
        '
        Me.UiGroupBox1.Controls.Add(Me.txtEMAIL)
        Me.UiGroupBox1.Controls.Add(Me.Label6)
        Me.UiGroupBox1.Controls.Add(Me.Label5)
        Me.UiGroupBox1.Controls.Add(Me.cmbTIPOSOGGETTO)
        Me.UiGroupBox1.Controls.Add(Me.UiGroupBox5)
        Me.UiGroupBox1.Controls.Add(Me.optPersona2)
        Me.UiGroupBox1.Controls.Add(Me.UiGroupBox4)
        Me.UiGroupBox1.Controls.Add(Me.optPersona1)
        Me.UiGroupBox1.Controls.Add(Me.txtCF)
        Me.UiGroupBox1.Controls.Add(Me.Label1)
        Me.UiGroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.UiGroupBox1.Name = "UiGroupBox1"
        Me.UiGroupBox1.Size = New System.Drawing.Size(815, 322)
        Me.UiGroupBox1.TabIndex = 0
        Me.UiGroupBox1.Text = "DATI DEL SOGGETTO A CUI SI RIFERISCE LA COMUNICAZIONE"
        Me.UiGroupBox1.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2003
        '
        'txtEMAIL
        '
        Me.txtEMAIL.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtEMAIL.Location = New System.Drawing.Point(108, 45)
        Me.txtEMAIL.MaxLength = 100
        Me.txtEMAIL.Name = "txtEMAIL"
        Me.txtEMAIL.Size = New System.Drawing.Size(701, 20)
        Me.txtEMAIL.TabIndex = 5
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(63, 51)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(39, 13)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "E-Mail:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(269, 22)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(108, 13)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Tipologia di soggetto:"
        '
        'cmbTIPOSOGGETTO
        '
        Me.cmbTIPOSOGGETTO.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        UIComboBoxItem1.FormatStyle.Alpha = 0
        UIComboBoxItem1.IsSeparator = False
        UIComboBoxItem1.Text = "Asili nido pubblici e privati"
        UIComboBoxItem1.Value = CType(0, Short)
        UIComboBoxItem2.FormatStyle.Alpha = 0
        UIComboBoxItem2.IsSeparator = False
        UIComboBoxItem2.Text = "Soggetti diversi dagli asili nido a cui sono versate le rette"
        UIComboBoxItem2.Value = CType(1, Short)
        UIComboBoxItem3.FormatStyle.Alpha = 0
        UIComboBoxItem3.IsSeparator = False
        UIComboBoxItem3.Text = "Soggetti diversi dai precedenti che erogano rimborsi"
        UIComboBoxItem3.Value = CType(2, Short)
        Me.cmbTIPOSOGGETTO.Items.AddRange(New Janus.Windows.EditControls.UIComboBoxItem() {UIComboBoxItem1, UIComboBoxItem2, UIComboBoxItem3})
        Me.cmbTIPOSOGGETTO.Location = New System.Drawing.Point(383, 18)
        Me.cmbTIPOSOGGETTO.Name = "cmbTIPOSOGGETTO"
        Me.cmbTIPOSOGGETTO.Size = New System.Drawing.Size(426, 20)
        Me.cmbTIPOSOGGETTO.TabIndex = 3
        Me.cmbTIPOSOGGETTO.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'UiGroupBox5
        '
        Me.UiGroupBox5.Controls.Add(Me.txtPR)
        Me.UiGroupBox5.Controls.Add(Me.Label2)
        Me.UiGroupBox5.Controls.Add(Me.txtCOMUNE)
        Me.UiGroupBox5.Controls.Add(Me.Label3)
        Me.UiGroupBox5.Controls.Add(Me.txtRS)
        Me.UiGroupBox5.Controls.Add(Me.Label10)
        Me.UiGroupBox5.Location = New System.Drawing.Point(9, 213)
        Me.UiGroupBox5.Name = "UiGroupBox5"
        Me.UiGroupBox5.Size = New System.Drawing.Size(800, 97)
        Me.UiGroupBox5.TabIndex = 9
        Me.UiGroupBox5.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2003
        '
        'txtPR
        '
        Me.txtPR.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPR.Location = New System.Drawing.Point(455, 63)
        Me.txtPR.MaxLength = 2
        Me.txtPR.Name = "txtPR"
        Me.txtPR.Size = New System.Drawing.Size(78, 20)
        Me.txtPR.TabIndex = 5
        Me.txtPR.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(452, 47)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(81, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Provincia (sigla)"
        '
        'txtCOMUNE
        '
        Me.txtCOMUNE.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCOMUNE.Location = New System.Drawing.Point(16, 63)
        Me.txtCOMUNE.MaxLength = 40
        Me.txtCOMUNE.Name = "txtCOMUNE"
        Me.txtCOMUNE.Size = New System.Drawing.Size(433, 20)
        Me.txtCOMUNE.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(13, 47)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(92, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Comune domicilio:"
        '
        'txtRS
        '
        Me.txtRS.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtRS.Enabled = False
        Me.txtRS.Location = New System.Drawing.Point(16, 24)
        Me.txtRS.MaxLength = 60
        Me.txtRS.Name = "txtRS"
        Me.txtRS.Size = New System.Drawing.Size(651, 20)
        Me.txtRS.TabIndex = 1
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(13, 8)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(166, 13)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "Denominazione/Ragione Sociale:"
        '
        'optPersona2
        '
        Me.optPersona2.Location = New System.Drawing.Point(9, 192)
        Me.optPersona2.Name = "optPersona2"
        Me.optPersona2.Size = New System.Drawing.Size(198, 15)
        Me.optPersona2.TabIndex = 8
        Me.optPersona2.Text = "Soggetto diverso da persona fisica"
        Me.optPersona2.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'UiGroupBox4
        '
        Me.UiGroupBox4.Controls.Add(Me.txtDATANASCITA)
        Me.UiGroupBox4.Controls.Add(Me.txtPRNASCITA)
        Me.UiGroupBox4.Controls.Add(Me.Label4)
        Me.UiGroupBox4.Controls.Add(Me.UiGroupBox3)
        Me.UiGroupBox4.Controls.Add(Me.txtCOMUNENASCITA)
        Me.UiGroupBox4.Controls.Add(Me.Label14)
        Me.UiGroupBox4.Controls.Add(Me.Label13)
        Me.UiGroupBox4.Controls.Add(Me.txtNOME)
        Me.UiGroupBox4.Controls.Add(Me.txtCOGNOME)
        Me.UiGroupBox4.Controls.Add(Me.Label11)
        Me.UiGroupBox4.Controls.Add(Me.Label12)
        Me.UiGroupBox4.Location = New System.Drawing.Point(9, 97)
        Me.UiGroupBox4.Name = "UiGroupBox4"
        Me.UiGroupBox4.Size = New System.Drawing.Size(800, 89)
        Me.UiGroupBox4.TabIndex = 7
        Me.UiGroupBox4.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2003
        '
        'txtDATANASCITA
        '
        Me.txtDATANASCITA.Location = New System.Drawing.Point(16, 64)
        Me.txtDATANASCITA.Mask = "00/00/0000"
        Me.txtDATANASCITA.MaxLength = 10
        Me.txtDATANASCITA.Name = "txtDATANASCITA"
        Me.txtDATANASCITA.Numeric = True
        Me.txtDATANASCITA.Size = New System.Drawing.Size(81, 20)
        Me.txtDATANASCITA.TabIndex = 6
        Me.txtDATANASCITA.TextAlignment = Janus.Windows.GridEX.TextAlignment.Center
        Me.txtDATANASCITA.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2010
        '
        'txtPRNASCITA
        '
        Me.txtPRNASCITA.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPRNASCITA.Location = New System.Drawing.Point(547, 64)
        Me.txtPRNASCITA.MaxLength = 2
        Me.txtPRNASCITA.Name = "txtPRNASCITA"
        Me.txtPRNASCITA.Size = New System.Drawing.Size(78, 20)
        Me.txtPRNASCITA.TabIndex = 10
        Me.txtPRNASCITA.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(544, 48)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(81, 13)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Provincia (sigla)"
        '
        'UiGroupBox3
        '
        Me.UiGroupBox3.Controls.Add(Me.optSessoF)
        Me.UiGroupBox3.Controls.Add(Me.optSessoM)
        Me.UiGroupBox3.Location = New System.Drawing.Point(714, 11)
        Me.UiGroupBox3.Name = "UiGroupBox3"
        Me.UiGroupBox3.Size = New System.Drawing.Size(80, 34)
        Me.UiGroupBox3.TabIndex = 4
        Me.UiGroupBox3.Text = "Sesso"
        Me.UiGroupBox3.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2003
        '
        'optSessoF
        '
        Me.optSessoF.Location = New System.Drawing.Point(40, 16)
        Me.optSessoF.Name = "optSessoF"
        Me.optSessoF.Size = New System.Drawing.Size(34, 16)
        Me.optSessoF.TabIndex = 1
        Me.optSessoF.Text = "F"
        Me.optSessoF.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'optSessoM
        '
        Me.optSessoM.Checked = True
        Me.optSessoM.Location = New System.Drawing.Point(6, 16)
        Me.optSessoM.Name = "optSessoM"
        Me.optSessoM.Size = New System.Drawing.Size(34, 16)
        Me.optSessoM.TabIndex = 0
        Me.optSessoM.TabStop = True
        Me.optSessoM.Text = "M"
        Me.optSessoM.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'txtCOMUNENASCITA
        '
        Me.txtCOMUNENASCITA.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCOMUNENASCITA.Location = New System.Drawing.Point(108, 64)
        Me.txtCOMUNENASCITA.MaxLength = 40
        Me.txtCOMUNENASCITA.Name = "txtCOMUNENASCITA"
        Me.txtCOMUNENASCITA.Size = New System.Drawing.Size(433, 20)
        Me.txtCOMUNENASCITA.TabIndex = 8
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(105, 48)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(172, 13)
        Me.Label14.TabIndex = 7
        Me.Label14.Text = "Comune (o Stato estero) di nascita:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(13, 49)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(81, 13)
        Me.Label13.TabIndex = 5
        Me.Label13.Text = "Data di nascita:"
        '
        'txtNOME
        '
        Me.txtNOME.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNOME.Location = New System.Drawing.Point(448, 24)
        Me.txtNOME.MaxLength = 20
        Me.txtNOME.Name = "txtNOME"
        Me.txtNOME.Size = New System.Drawing.Size(260, 20)
        Me.txtNOME.TabIndex = 3
        '
        'txtCOGNOME
        '
        Me.txtCOGNOME.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCOGNOME.Location = New System.Drawing.Point(16, 24)
        Me.txtCOGNOME.MaxLength = 24
        Me.txtCOGNOME.Name = "txtCOGNOME"
        Me.txtCOGNOME.Size = New System.Drawing.Size(426, 20)
        Me.txtCOGNOME.TabIndex = 1
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(445, 8)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(38, 13)
        Me.Label11.TabIndex = 2
        Me.Label11.Text = "Nome:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(13, 8)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(55, 13)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "Cognome:"
        '
        'optPersona1
        '
        Me.optPersona1.Checked = True
        Me.optPersona1.Location = New System.Drawing.Point(9, 76)
        Me.optPersona1.Name = "optPersona1"
        Me.optPersona1.Size = New System.Drawing.Size(98, 15)
        Me.optPersona1.TabIndex = 6
        Me.optPersona1.TabStop = True
        Me.optPersona1.Text = "Persona Fisica"
        Me.optPersona1.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'txtCF
        '
        Me.txtCF.BackColor = System.Drawing.SystemColors.Window
        Me.txtCF.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCF.Location = New System.Drawing.Point(108, 19)
        Me.txtCF.MaxLength = 16
        Me.txtCF.Name = "txtCF"
        Me.txtCF.Size = New System.Drawing.Size(155, 20)
        Me.txtCF.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "CODICE FISCALE:"
        '
        'UiGroupBox11
        '
        Me.UiGroupBox11.Controls.Add(Me.txtINTERMEDIARIOCF)
        Me.UiGroupBox11.Controls.Add(Me.Label17)
        Me.UiGroupBox11.Location = New System.Drawing.Point(12, 340)
        Me.UiGroupBox11.Name = "UiGroupBox11"
        Me.UiGroupBox11.Size = New System.Drawing.Size(815, 56)
        Me.UiGroupBox11.TabIndex = 1
        Me.UiGroupBox11.Text = "DATI DEL SOGGETTO CHE ASSUME L'IMPEGNO ALLA TRASMISSIONE TELEMATICA"
        Me.UiGroupBox11.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2003
        '
        'txtINTERMEDIARIOCF
        '
        Me.txtINTERMEDIARIOCF.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtINTERMEDIARIOCF.Location = New System.Drawing.Point(177, 19)
        Me.txtINTERMEDIARIOCF.MaxLength = 16
        Me.txtINTERMEDIARIOCF.Name = "txtINTERMEDIARIOCF"
        Me.txtINTERMEDIARIOCF.Size = New System.Drawing.Size(155, 20)
        Me.txtINTERMEDIARIOCF.TabIndex = 1
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(7, 22)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(156, 13)
        Me.Label17.TabIndex = 0
        Me.Label17.Text = "Codice fiscale dell'intermediario:"
        '
        'frmGestioneModello
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(835, 494)
        Me.Controls.Add(Me.UiGroupBox11)
        Me.Controls.Add(Me.UiGroupBox8)
        Me.Controls.Add(Me.UiGroupBox1)
        Me.Controls.Add(Me.cmdModello)
        Me.Controls.Add(Me.cmdCambioAzienda)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmGestioneModello"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Comunicazione Rette Asili Nido 2017"
        CType(Me.UiGroupBox8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox8.ResumeLayout(False)
        Me.UiGroupBox8.PerformLayout()
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox1.ResumeLayout(False)
        Me.UiGroupBox1.PerformLayout()
        CType(Me.UiGroupBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox5.ResumeLayout(False)
        Me.UiGroupBox5.PerformLayout()
        CType(Me.UiGroupBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox4.ResumeLayout(False)
        Me.UiGroupBox4.PerformLayout()
        CType(Me.UiGroupBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox3.ResumeLayout(False)
        CType(Me.UiGroupBox11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox11.ResumeLayout(False)
        Me.UiGroupBox11.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents cmdModello As Janus.Windows.EditControls.UIButton
    Friend WithEvents cmdCambioAzienda As Janus.Windows.EditControls.UIButton
    Friend WithEvents UiGroupBox8 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents optTipoInvio_0 As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents optTipoInvio_1 As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents optTipoInvio_2 As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents txtPROTOCOLLO_SOST_ANN As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents UiGroupBox1 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents txtCF As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents optPersona2 As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents optPersona1 As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents UiGroupBox4 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents txtPRNASCITA As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents UiGroupBox3 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents optSessoF As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents optSessoM As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents txtCOMUNENASCITA As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtNOME As System.Windows.Forms.TextBox
    Friend WithEvents txtCOGNOME As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents UiGroupBox5 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents txtRS As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents UiGroupBox11 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents txtINTERMEDIARIOCF As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtDATANASCITA As Janus.Windows.GridEX.EditControls.MaskedEditBox
    Friend WithEvents txtPR As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtCOMUNE As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbTIPOSOGGETTO As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents txtEMAIL As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
End Class
