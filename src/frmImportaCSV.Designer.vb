<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImportaCSV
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
    'Non modificarla con l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim UiStatusBarPanel1 As Janus.Windows.UI.StatusBar.UIStatusBarPanel = New Janus.Windows.UI.StatusBar.UIStatusBarPanel()
        Dim UiStatusBarPanel2 As Janus.Windows.UI.StatusBar.UIStatusBarPanel = New Janus.Windows.UI.StatusBar.UIStatusBarPanel()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImportaCSV))
        Me.UiGroupBox1 = New Janus.Windows.EditControls.UIGroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmdGeneraFileEsempio = New Janus.Windows.EditControls.UIButton()
        Me.cmdEsci = New Janus.Windows.EditControls.UIButton()
        Me.cmdImporta = New Janus.Windows.EditControls.UIButton()
        Me.OpenFileDialogCSV = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialogCSV = New System.Windows.Forms.SaveFileDialog()
        Me.UiGroupBox2 = New Janus.Windows.EditControls.UIGroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.chkIntestazioneSuPrimaRigaCSV = New Janus.Windows.EditControls.UICheckBox()
        Me.UiStatusBar1 = New Janus.Windows.UI.StatusBar.UIStatusBar()
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox1.SuspendLayout()
        CType(Me.UiGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'UiGroupBox1
        '
        Me.UiGroupBox1.Controls.Add(Me.Label1)
        Me.UiGroupBox1.Controls.Add(Me.Label5)
        Me.UiGroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.UiGroupBox1.Name = "UiGroupBox1"
        Me.UiGroupBox1.Size = New System.Drawing.Size(607, 152)
        Me.UiGroupBox1.TabIndex = 0
        Me.UiGroupBox1.Text = "Formato record CSV"
        Me.UiGroupBox1.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2003
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(373, 78)
        Me.Label1.TabIndex = 38
        Me.Label1.Text = "TIPO RECORD (1 SPESA 2 RIMBORSO);  " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "CF ISCRITTO;  " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "TIPO SOGGETTO (0 = DATO DISPONI" &
            "BILE 1 = DATO NON DISPONIBILE);" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "CF SOGG. SPESA/RIMB;" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ANNO RIMB;" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "IMPORTO SPESA/RIMB."
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(16, 125)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(156, 13)
        Me.Label5.TabIndex = 38
        Me.Label5.Text = "Importi = (Interi troncati) 999999"
        '
        'cmdGeneraFileEsempio
        '
        Me.cmdGeneraFileEsempio.Location = New System.Drawing.Point(12, 233)
        Me.cmdGeneraFileEsempio.Name = "cmdGeneraFileEsempio"
        Me.cmdGeneraFileEsempio.Size = New System.Drawing.Size(129, 23)
        Me.cmdGeneraFileEsempio.TabIndex = 32
        Me.cmdGeneraFileEsempio.Text = "&Genera file di esempio"
        Me.cmdGeneraFileEsempio.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'cmdEsci
        '
        Me.cmdEsci.Location = New System.Drawing.Point(538, 234)
        Me.cmdEsci.Name = "cmdEsci"
        Me.cmdEsci.Size = New System.Drawing.Size(75, 23)
        Me.cmdEsci.TabIndex = 31
        Me.cmdEsci.Text = "&Esci"
        Me.cmdEsci.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'cmdImporta
        '
        Me.cmdImporta.Location = New System.Drawing.Point(147, 233)
        Me.cmdImporta.Name = "cmdImporta"
        Me.cmdImporta.Size = New System.Drawing.Size(129, 23)
        Me.cmdImporta.TabIndex = 30
        Me.cmdImporta.Text = "&Importa"
        Me.cmdImporta.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'OpenFileDialogCSV
        '
        Me.OpenFileDialogCSV.Filter = "Testo delimitato (*.csv)|*.csv"
        '
        'SaveFileDialogCSV
        '
        Me.SaveFileDialogCSV.Filter = "Testo delimitato (*.csv)|*.csv"
        '
        'UiGroupBox2
        '
        Me.UiGroupBox2.Controls.Add(Me.Label3)
        Me.UiGroupBox2.Location = New System.Drawing.Point(12, 170)
        Me.UiGroupBox2.Name = "UiGroupBox2"
        Me.UiGroupBox2.Size = New System.Drawing.Size(607, 57)
        Me.UiGroupBox2.TabIndex = 33
        Me.UiGroupBox2.Text = "N.B."
        Me.UiGroupBox2.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2003
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(15, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(586, 37)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "I file da importare devono essere con estensione .CSV e i campi devono essere del" &
            "imitati dal punto e virgola (;). Numero campi totali 4. "
        '
        'chkIntestazioneSuPrimaRigaCSV
        '
        Me.chkIntestazioneSuPrimaRigaCSV.Checked = True
        Me.chkIntestazioneSuPrimaRigaCSV.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIntestazioneSuPrimaRigaCSV.Location = New System.Drawing.Point(282, 233)
        Me.chkIntestazioneSuPrimaRigaCSV.Name = "chkIntestazioneSuPrimaRigaCSV"
        Me.chkIntestazioneSuPrimaRigaCSV.Size = New System.Drawing.Size(196, 23)
        Me.chkIntestazioneSuPrimaRigaCSV.TabIndex = 34
        Me.chkIntestazioneSuPrimaRigaCSV.Text = "Escludi prima riga (Titoli dei campi)"
        Me.chkIntestazioneSuPrimaRigaCSV.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'UiStatusBar1
        '
        Me.UiStatusBar1.Location = New System.Drawing.Point(0, 269)
        Me.UiStatusBar1.Name = "UiStatusBar1"
        UiStatusBarPanel1.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        UiStatusBarPanel1.BorderColor = System.Drawing.Color.Empty
        UiStatusBarPanel1.Key = ""
        UiStatusBarPanel1.ProgressBarValue = 0
        UiStatusBarPanel1.Width = 631
        UiStatusBarPanel2.BorderColor = System.Drawing.Color.Empty
        UiStatusBarPanel2.Key = ""
        UiStatusBarPanel2.PanelType = Janus.Windows.UI.StatusBar.StatusBarPanelType.ProgressBar
        UiStatusBarPanel2.ProgressBarValue = 0
        UiStatusBarPanel2.Visible = False
        Me.UiStatusBar1.Panels.AddRange(New Janus.Windows.UI.StatusBar.UIStatusBarPanel() {UiStatusBarPanel1, UiStatusBarPanel2})
        Me.UiStatusBar1.Size = New System.Drawing.Size(637, 23)
        Me.UiStatusBar1.TabIndex = 35
        Me.UiStatusBar1.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'frmImportaCSV
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(637, 292)
        Me.Controls.Add(Me.UiStatusBar1)
        Me.Controls.Add(Me.chkIntestazioneSuPrimaRigaCSV)
        Me.Controls.Add(Me.UiGroupBox2)
        Me.Controls.Add(Me.cmdGeneraFileEsempio)
        Me.Controls.Add(Me.cmdEsci)
        Me.Controls.Add(Me.cmdImporta)
        Me.Controls.Add(Me.UiGroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmImportaCSV"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Import righi comunicazione da file .CSV"
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox1.ResumeLayout(False)
        Me.UiGroupBox1.PerformLayout()
        CType(Me.UiGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents UiGroupBox1 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents cmdGeneraFileEsempio As Janus.Windows.EditControls.UIButton
    Friend WithEvents cmdEsci As Janus.Windows.EditControls.UIButton
    Friend WithEvents cmdImporta As Janus.Windows.EditControls.UIButton
    Friend WithEvents OpenFileDialogCSV As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialogCSV As System.Windows.Forms.SaveFileDialog
    Friend WithEvents UiGroupBox2 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chkIntestazioneSuPrimaRigaCSV As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents UiStatusBar1 As Janus.Windows.UI.StatusBar.UIStatusBar
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
