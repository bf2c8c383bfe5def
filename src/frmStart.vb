Imports ADODB
Imports ZallaFenGestioneErrore

Public NotInheritable Class frmStart
    Dim ValoreOP As Double

    Private Sub frmStart_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("it-IT")
        ' The separators are set explicitly because a new it-IT culture can carry the user's own
        ' overrides when the system is Italian.
        Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyDecimalSeparator = ","
        Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyGroupSeparator = "."
        Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator = ","
        Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberGroupSeparator = "."
        Threading.Thread.CurrentThread.CurrentCulture.DateTimeFormat.DateSeparator = "/"
        Threading.Thread.CurrentThread.CurrentCulture.DateTimeFormat.TimeSeparator = ":"

        ' Imposta il testo delle informazioni sulla versione dell'applicazione
        Version.Text = "Versione: " & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor

        ' Le informazioni sul copyright sono ricavate dalle informazioni di assembly
        Copyright.Text = My.Application.Info.Copyright


        ' La procedura visualizza prima questa schermata quindi avvia l'apertura delle varie form
        Timer1.Enabled = True
        Timer2.Enabled = True
        ValoreOP = 1

    End Sub


    ''' <summary>
    ''' A click skips the remaining wait for Timer1.
    ''' </summary>
    Private Sub Form_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseClick, Copyright.MouseClick, Version.MouseClick, ApplicationTitle.MouseClick, PictureBoxLogo.MouseClick

        EseguiProgramma()
    End Sub

    Private Sub EseguiProgramma()
        On Error Resume Next
        LanciaLogDiAccesso()
        On Error GoTo 0
        On Error GoTo Errore

        ' Both timers are stopped first so that a Timer1 tick cannot run this procedure again
        ' during the file dialog or the DoEvents loop of the licence check.
        Timer1.Enabled = False
        Timer2.Enabled = False

        'disabilitiamo la seconda form perch se riguccia a pestarci la gente non parte la prima form e vi erano
        Me.Enabled = False

        ' imposta il cursore con una clessidra
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ' An empty setting means first start; the default path is saved even if no file exists
        ' there yet.
        CartellaDtb = GetSetting("RetteAsili2017", "Costanti", "Connessione")
        If Trim(CartellaDtb) = "" Then
            CartellaDtb = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData)

            CartellaDtb = CartellaDtb + "\ZallaFen\RetteAsili2017\Dati2017.mdb"
            SaveSetting("RetteAsili2017", "Costanti", "Connessione", CartellaDtb)
        End If

        If System.IO.File.Exists(CartellaDtb) Then
            ConnessioneVista = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & CartellaDtb & ";Mode=ReadWrite|Share Deny None;Persist Security Info=False;Jet OLEDB:Database Password=<DATABASE_PASSWORD>;"

            Base.ConnectionString = ConnessioneVista
        Else
            Me.Enabled = True
            openfiledialogDatabase.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData)
            openfiledialogDatabase.ShowDialog()
            ' Disabled again, so that a click cannot run this procedure again during the licence check.
            Me.Enabled = False

            ' Cancelling the dialog leaves FileName at its preset "Dati2017.mdb" with no folder,
            ' so that case ends the program; any chosen file comes back as a full path.
            If openfiledialogDatabase.FileName <> "Dati2017.mdb" Then
                SaveSetting("RetteAsili2017", "Costanti", "Connessione", openfiledialogDatabase.FileName)
                CartellaDtb = openfiledialogDatabase.FileName

                ConnessioneVista = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & CartellaDtb & ";Mode=ReadWrite|Share Deny None;Persist Security Info=False;Jet OLEDB:Database Password=<DATABASE_PASSWORD>;"

                Base.ConnectionString = ConnessioneVista
            Else
                End
            End If
        End If

        ' Without a licence the program ends here, before the database is opened.
        PrimoControlloLicenza()

        Base.CursorLocation = CursorLocationEnum.adUseServer

        Base.Open()

        lblConversioni.Visible = True
        'Il programma fa conversioni automaticamente
        If Conversioni() = True Then
            lblConversioni.Visible = False
            ' reimposta il cursore
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

            Me.Enabled = True

            ' lancia la form successiva
            frmInputAzienda.Show()

            'Me.Close rimuove le sole form ma non il programma
            Me.Close()
            ' e termina (distrugge) questa form, 
            Me.Dispose()

        End If


        Exit Sub


Errore:

        ' A result of "N" ends the procedure; any other answer resumes at the statement after the
        ' one that failed.
        If GestioneERRORE(Err.Number, Err.Description, Me.Text & " EseguiProgramma", False) = "N" Then
        Else
            Resume Next
        End If
    End Sub


    Public Sub New()
        ' chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

    End Sub

    Private Sub PrimoControlloLicenza()
        'dobbiamo controlare il tipo per il prezzo allora lancio la registrazione qui

        Dim RegAttivazione As New RegistrazioneRetteAsili2017.clsRegistrazione2017

        RegAttivazione.ControlloAttivazione(False)

        ' reimposta il cursore
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        Do While RegAttivazione.FinitoAttivazione() = False
            System.Windows.Forms.Application.DoEvents()
        Loop
        'verifichaimo  che ce li abbia
        If RegAttivazione.PresenzaLicenza() = False Then
            End
        End If

        RegAttivazione = Nothing


    End Sub

    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick

        EseguiProgramma()
    End Sub

    Private Sub MainLayoutPanel_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs)

    End Sub

    Private Sub Timer2_Tick(sender As System.Object, e As System.EventArgs) Handles Timer2.Tick
        ' Timer2 ticks every 500 ms, so opacity drops by 0.1 per second; when Timer1 fires after 5
        ' s the form is at about 0.5, and reaching 0 would take 10 s.
        ValoreOP = ValoreOP - 0.05
        Me.Opacity = ValoreOP
    End Sub

    Private Sub lblConversioni_Click(sender As System.Object, e As System.EventArgs) Handles lblConversioni.Click

    End Sub
End Class
