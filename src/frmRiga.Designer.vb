<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRiga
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRiga))
        Dim UiComboBoxItem5 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem
        Dim UiComboBoxItem6 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem
        Me.cmdCancel = New Janus.Windows.EditControls.UIButton
        Me.cmdOK = New Janus.Windows.EditControls.UIButton
        Me.lblCF_ISCRITTO = New System.Windows.Forms.Label
        Me.txtCF_ISCRITTO = New Janus.Windows.GridEX.EditControls.EditBox
        Me.txtCF_SOGG_SPESA_RIMB = New Janus.Windows.GridEX.EditControls.EditBox
        Me.lblCF_SOGG_SPESA_RIMB = New System.Windows.Forms.Label
        Me.lblSPESA_RIMB = New System.Windows.Forms.Label
        Me.txtSPESA_RIMB = New Janus.Windows.GridEX.EditControls.NumericEditBox
        Me.optTIPORECORD_1 = New Janus.Windows.EditControls.UIRadioButton
        Me.optTIPORECORD_2 = New Janus.Windows.EditControls.UIRadioButton
        Me.cmbTIPO_SOGGETTO = New Janus.Windows.EditControls.UIComboBox
        Me.lblTIPO_SOGGETTO = New System.Windows.Forms.Label
        Me.lblANNO_RIMB = New System.Windows.Forms.Label
        Me.txtANNO_RIMB = New Janus.Windows.GridEX.EditControls.NumericEditBox
        Me.SuspendLayout()
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.cmdCancel, "cmdCancel")
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'cmdOK
        '
        resources.ApplyResources(Me.cmdOK, "cmdOK")
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'lblCF_ISCRITTO
        '
        resources.ApplyResources(Me.lblCF_ISCRITTO, "lblCF_ISCRITTO")
        Me.lblCF_ISCRITTO.BackColor = System.Drawing.Color.White
        Me.lblCF_ISCRITTO.Name = "lblCF_ISCRITTO"
        '
        'txtCF_ISCRITTO
        '
        Me.txtCF_ISCRITTO.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        resources.ApplyResources(Me.txtCF_ISCRITTO, "txtCF_ISCRITTO")
        Me.txtCF_ISCRITTO.MaxLength = 16
        Me.txtCF_ISCRITTO.Name = "txtCF_ISCRITTO"
        Me.txtCF_ISCRITTO.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2010
        '
        'txtCF_SOGG_SPESA_RIMB
        '
        Me.txtCF_SOGG_SPESA_RIMB.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        resources.ApplyResources(Me.txtCF_SOGG_SPESA_RIMB, "txtCF_SOGG_SPESA_RIMB")
        Me.txtCF_SOGG_SPESA_RIMB.MaxLength = 16
        Me.txtCF_SOGG_SPESA_RIMB.Name = "txtCF_SOGG_SPESA_RIMB"
        Me.txtCF_SOGG_SPESA_RIMB.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2010
        '
        'lblCF_SOGG_SPESA_RIMB
        '
        resources.ApplyResources(Me.lblCF_SOGG_SPESA_RIMB, "lblCF_SOGG_SPESA_RIMB")
        Me.lblCF_SOGG_SPESA_RIMB.BackColor = System.Drawing.Color.White
        Me.lblCF_SOGG_SPESA_RIMB.Name = "lblCF_SOGG_SPESA_RIMB"
        '
        'lblSPESA_RIMB
        '
        resources.ApplyResources(Me.lblSPESA_RIMB, "lblSPESA_RIMB")
        Me.lblSPESA_RIMB.BackColor = System.Drawing.Color.White
        Me.lblSPESA_RIMB.Name = "lblSPESA_RIMB"
        '
        'txtSPESA_RIMB
        '
        Me.txtSPESA_RIMB.DecimalDigits = 0
        resources.ApplyResources(Me.txtSPESA_RIMB, "txtSPESA_RIMB")
        Me.txtSPESA_RIMB.Name = "txtSPESA_RIMB"
        Me.txtSPESA_RIMB.Value = 0
        Me.txtSPESA_RIMB.ValueType = Janus.Windows.GridEX.NumericEditValueType.Currency
        Me.txtSPESA_RIMB.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2010
        '
        'optTIPORECORD_1
        '
        resources.ApplyResources(Me.optTIPORECORD_1, "optTIPORECORD_1")
        Me.optTIPORECORD_1.Checked = True
        Me.optTIPORECORD_1.Name = "optTIPORECORD_1"
        Me.optTIPORECORD_1.TabStop = True
        Me.optTIPORECORD_1.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'optTIPORECORD_2
        '
        resources.ApplyResources(Me.optTIPORECORD_2, "optTIPORECORD_2")
        Me.optTIPORECORD_2.Name = "optTIPORECORD_2"
        Me.optTIPORECORD_2.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'cmbTIPO_SOGGETTO
        '
        Me.cmbTIPO_SOGGETTO.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        UiComboBoxItem5.FormatStyle.Alpha = 0
        UiComboBoxItem5.IsSeparator = False
        resources.ApplyResources(UiComboBoxItem5, "UiComboBoxItem5")
        UiComboBoxItem6.FormatStyle.Alpha = 0
        UiComboBoxItem6.IsSeparator = False
        resources.ApplyResources(UiComboBoxItem6, "UiComboBoxItem6")
        Me.cmbTIPO_SOGGETTO.Items.AddRange(New Janus.Windows.EditControls.UIComboBoxItem() {UiComboBoxItem5, UiComboBoxItem6})
        resources.ApplyResources(Me.cmbTIPO_SOGGETTO, "cmbTIPO_SOGGETTO")
        Me.cmbTIPO_SOGGETTO.Name = "cmbTIPO_SOGGETTO"
        Me.cmbTIPO_SOGGETTO.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'lblTIPO_SOGGETTO
        '
        resources.ApplyResources(Me.lblTIPO_SOGGETTO, "lblTIPO_SOGGETTO")
        Me.lblTIPO_SOGGETTO.BackColor = System.Drawing.Color.White
        Me.lblTIPO_SOGGETTO.Name = "lblTIPO_SOGGETTO"
        '
        'lblANNO_RIMB
        '
        resources.ApplyResources(Me.lblANNO_RIMB, "lblANNO_RIMB")
        Me.lblANNO_RIMB.BackColor = System.Drawing.Color.White
        Me.lblANNO_RIMB.Name = "lblANNO_RIMB"
        '
        'txtANNO_RIMB
        '
        Me.txtANNO_RIMB.DecimalDigits = 0
        Me.txtANNO_RIMB.FormatMask = Janus.Windows.GridEX.NumericEditFormatMask.Text
        resources.ApplyResources(Me.txtANNO_RIMB, "txtANNO_RIMB")
        Me.txtANNO_RIMB.MaxLength = 4
        Me.txtANNO_RIMB.Name = "txtANNO_RIMB"
        Me.txtANNO_RIMB.TextAlignment = Janus.Windows.GridEX.TextAlignment.Far
        Me.txtANNO_RIMB.Value = 2017
        Me.txtANNO_RIMB.ValueType = Janus.Windows.GridEX.NumericEditValueType.Currency
        Me.txtANNO_RIMB.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2010
        '
        'frmRiga
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.cmdCancel
        resources.ApplyResources(Me, "$this")
        Me.ControlBox = False
        Me.Controls.Add(Me.lblANNO_RIMB)
        Me.Controls.Add(Me.lblTIPO_SOGGETTO)
        Me.Controls.Add(Me.cmbTIPO_SOGGETTO)
        Me.Controls.Add(Me.optTIPORECORD_2)
        Me.Controls.Add(Me.optTIPORECORD_1)
        Me.Controls.Add(Me.lblSPESA_RIMB)
        Me.Controls.Add(Me.txtANNO_RIMB)
        Me.Controls.Add(Me.txtSPESA_RIMB)
        Me.Controls.Add(Me.txtCF_SOGG_SPESA_RIMB)
        Me.Controls.Add(Me.lblCF_SOGG_SPESA_RIMB)
        Me.Controls.Add(Me.txtCF_ISCRITTO)
        Me.Controls.Add(Me.lblCF_ISCRITTO)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmRiga"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdCancel As Janus.Windows.EditControls.UIButton
    Friend WithEvents cmdOK As Janus.Windows.EditControls.UIButton
    Friend WithEvents lblCF_ISCRITTO As System.Windows.Forms.Label
    Friend WithEvents txtCF_ISCRITTO As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents lblSPESA_RIMB As System.Windows.Forms.Label
    Friend WithEvents txtSPESA_RIMB As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents txtCF_SOGG_SPESA_RIMB As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents lblCF_SOGG_SPESA_RIMB As System.Windows.Forms.Label
    Friend WithEvents optTIPORECORD_1 As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents optTIPORECORD_2 As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents cmbTIPO_SOGGETTO As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents lblTIPO_SOGGETTO As System.Windows.Forms.Label
    Friend WithEvents lblANNO_RIMB As System.Windows.Forms.Label
    Friend WithEvents txtANNO_RIMB As Janus.Windows.GridEX.EditControls.NumericEditBox
End Class
