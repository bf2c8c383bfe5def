''' <summary>Choosing the communication (frmGestioneModello) and the communication itself (frmModello).</summary>
Public Class ModelloTest
    ''' <summary>
    ''' The code of the declarant each test creates. Rows and communications inserted directly use
    ''' it.
    ''' </summary>
    Private Codice As String

    Public Sub New()
        NuovoArchivio()
        Codice = NuovoDichiarante()
    End Sub

    ''' <summary>Opens the declarant's communication of the given type as the user does.</summary>
    Private Function Apri(ByVal Tipo As Integer) As frmModello
        ' Apri goes through the declarant card, as the user does, so frmModello is reached the
        ' normal way.
        Dim Scheda = MyProject.Forms.frmGestioneModello
        Scheda.Show()
        Attendi()
        ' Exactly one of the three send-type options ends up checked, matching Tipo 0, 1 or 2.
        Scheda.optTipoInvio_0.Checked = Tipo = 0
        Scheda.optTipoInvio_1.Checked = Tipo = 1
        Scheda.optTipoInvio_2.Checked = Tipo = 2
        ' Types 1 and 2 need a 17-character protocol to pass the card's check. A sample one
        ' replaces the "0" the field shows when nothing is saved.
        If Tipo <> 0 And Scheda.txtPROTOCOLLO_SOST_ANN.Text = "0" Then Scheda.txtPROTOCOLLO_SOST_ANN.Text = "17000000000000001"
        Scheda.cmdModello.PerformClick()
        Attendi()
        Return MyProject.Forms.frmModello
    End Function

    ''' <summary>Adds a row through the row dialog.</summary>
    Private Sub NuovaRiga(ByVal Modello As frmModello, ByVal CF As String, ByVal Importo As Integer)
        ' The handler is registered before cmdInserisci opens frmRiga. It fills the pupil's code,
        ' sets subject type 1 and the amount, then confirms.
        Quando(Of frmRiga)(
            Sub(f)
                f.txtCF_ISCRITTO.Text = CF
                f.cmbTIPO_SOGGETTO.SelectedValue = 1
                f.txtSPESA_RIMB.Value = Importo
                f.cmdOK.PerformClick()
            End Sub)
        Comando(Modello.UiCommandBarBottoni, "cmdInserisci")
    End Sub

    Private Function Righe() As List(Of String)
        ' Ordering by PROGRESSIVO makes the comparisons independent of the order rows are stored
        ' in.
        Return Leggi("SELECT * FROM RIGHE ORDER BY PROGRESSIVO", "PROGRESSIVO", "CF_ISCRITTO", "SPESA_RIMB")
    End Function

    <Fact>
    Sub Apertura_MostraIntestazioneEDatiDelDichiarante()
        Dim Modello = Apri(0)
        Assert.True(Modello.Visible)
        ' X marks the ordinary type, the year is 2017, and the ID is empty because the
        ' communication has not been saved yet.
        Assert.Equal("RSSMRA85T10A562S|ROSSI MARIO|X|2017|Comunicazione Ordinaria|",
                     String.Join("|", Modello.lblCodiceFiscale.Text, Modello.lblRagioneSociale.Text, Modello.lblTIPOINVIO_0.Text, Modello.lblANNO.Text, Modello.grpTipoModello.Text, Modello.lblID.Text))
        ' A new communication starts with commitment option 1 checked.
        Assert.True(Modello.optTIPO_IMPEGNO_1.Checked)
    End Sub

    <Fact>
    Sub TipoSostitutivo_MostraIlProtocolloGiaSalvato()
        ' This saved replacing communication has its own protocol and TIPO_IMPEGNO '2', so opening
        ' it must show both.
        Base.Execute("INSERT INTO FRONTESPIZIO (CodiceAz, ANNO, TIPOINVIO, PROTOCOLLO_SOST_ANN, TIPO_IMPEGNO, INVIATO) VALUES ('" & Codice & "', 2017, '1', '17123456789012345', '2', 0)")
        Dim Scheda = MyProject.Forms.frmGestioneModello
        Scheda.Show()
        Scheda.optTipoInvio_1.Checked = True
        Assert.Equal("17123456789012345", Scheda.txtPROTOCOLLO_SOST_ANN.Text)
        Scheda.cmdModello.PerformClick()
        Attendi()
        Dim Modello = MyProject.Forms.frmModello
        ' In a new archive the inserted communication is the first one, so its ID is 1.
        Assert.Equal("X|17123456789012345|1", Modello.lblTIPOINVIO_1.Text & "|" & Modello.lblPROTOCOLLO_SOST_ANN.Text & "|" & Modello.lblID.Text)
        Assert.True(Modello.optTIPO_IMPEGNO_2.Checked)
    End Sub

    <Fact>
    Sub Righe_InseriteModificateEliminateESalvate()
        Dim Modello = Apri(0)
        NuovaRiga(Modello, "BNCLRA90A41F205I", 100)
        NuovaRiga(Modello, "RSSMRA85T10A562S", 200)
        NuovaRiga(Modello, "BNCLRA90A41F205I", 300)
        Assert.Equal(3, Modello.rptcRighe.RowCount)
        Comando(Modello.UiCommandBarBottoni, "cmdSalva")
        ' Rows are numbered 1, 2, 3 in the order they were inserted.
        Assert.Equal({"1|BNCLRA90A41F205I|100", "2|RSSMRA85T10A562S|200", "3|BNCLRA90A41F205I|300"}, Righe())

        ' Edited in the dialog, then one row deleted: the rows are written again on save, numbered
        ' by their place among the rows added since the communication was opened.
        Modello.rptcRighe.Row = 1
        ' The edit changes the second row, the 200 one, to 250. Deleting the first row leaves 250
        ' and 300, saved as 1 and 2.
        Quando(Of frmRiga)(
            Sub(f)
                f.txtSPESA_RIMB.Value = 250
                f.cmdOK.PerformClick()
            End Sub)
        Comando(Modello.UiCommandBarBottoni, "cmdModifica")
        Modello.rptcRighe.Row = 0
        Rispondi(DialogResult.Yes)
        Comando(Modello.UiCommandBarBottoni, "cmdElimina")
        Assert.Equal(2, Modello.rptcRighe.RowCount)
        ' Saving from the menu bar must write the same result as saving from the button bar.
        Comando(Modello.UiCommandBarMenu, "cmdSalva")
        Assert.Equal({"1|RSSMRA85T10A562S|250", "2|BNCLRA90A41F205I|300"}, Righe())

        ' Leaving with Yes saves; the communication reopens with its rows.
        Modello.rptcRighe.Row = 0
        ' The first Yes confirms the delete from the context menu. The second answers the save
        ' question when leaving, so only the 300 row is left.
        Rispondi(DialogResult.Yes)
        Comando(Modello.UiContextMenuRighi, "cmdElimina")
        Rispondi(DialogResult.Yes)
        Comando(Modello.UiCommandBarBottoni, "cmdCambiaModello")
        Attendi()
        Assert.True(MyProject.Forms.frmGestioneModello.Visible)
        Assert.Equal({"1|BNCLRA90A41F205I|300"}, Righe())

        ' Reopened, its row is there; a loaded row deleted still counts in the numbering.
        Modello = Apri(0)
        ' The reopened communication already holds the 300 row in place 1. The new 400 row takes
        ' place 2 and keeps that number once the first row is deleted.
        NuovaRiga(Modello, "RSSMRA85T10A562S", 400)
        Modello.rptcRighe.Row = 0
        Rispondi(DialogResult.Yes)
        Comando(Modello.UiCommandBarBottoni, "cmdElimina")
        Comando(Modello.UiCommandBarBottoni, "cmdSalva")
        Assert.Equal({"2|RSSMRA85T10A562S|400"}, Righe())
    End Sub

    <Fact>
    Sub Salva_FrontespizioScomparsoOErroreDelFileDati()
        Dim Modello = Apri(0)
        NuovaRiga(Modello, "BNCLRA90A41F205I", 100)
        Comando(Modello.UiCommandBarBottoni, "cmdSalva")
        ' The communication is gone from the data file: the save adds a new one, and the rows follow it.
        Base.Execute("DELETE FROM FRONTESPIZIO")
        Base.Execute("DELETE FROM RIGHE")
        Comando(Modello.UiCommandBarBottoni, "cmdSalva")
        ' The new communication gets ID 2, not the deleted 1, and the saved row carries that ID
        ' too.
        Assert.Equal({"2"}, Leggi("SELECT ID FROM FRONTESPIZIO", "ID"))
        Assert.Equal({"2"}, Leggi("SELECT ID FROM RIGHE", "ID"))
        ' A data file error, and No to going on: the form can be used again.
        Base.Execute("DROP TABLE RIGHE")
        ' With RIGHE dropped the save fails. Answering No to going on must still leave the form
        ' enabled, with the normal cursor.
        Rispondi(DialogResult.No)
        Comando(Modello.UiCommandBarBottoni, "cmdSalva")
        Assert.True(Modello.Enabled)
        Assert.Equal(Cursors.Default, Modello.Cursor)
    End Sub

    <Fact>
    Sub Indietro_NoNonSalvaAnnullaResta()
        Dim Modello = Apri(0)
        NuovaRiga(Modello, "BNCLRA90A41F205I", 100)
        ' Cancel to the leave question keeps the communication open.
        Rispondi(DialogResult.Cancel)
        Comando(Modello.UiCommandBarBottoni, "cmdCambiaModello")
        Assert.True(Modello.Visible)
        Rispondi(DialogResult.Yes)
        ' Yes confirms deleting the whole section, which empties the row grid.
        Comando(Modello.UiCommandBarMenu, "cmdEliminaQuadro")
        Assert.Equal(0, Modello.rptcRighe.RowCount)
        NuovaRiga(Modello, "BNCLRA90A41F205I", 100)
        ' Answering No to saving before sending opens the telematic screen without writing the
        ' communication.
        Rispondi(DialogResult.No)
        Comando(Modello.UiCommandBarBottoni, "cmdInviaFile")
        Attendi()
        Assert.True(MyProject.Forms.frmInvioTelematico.Visible)
        Assert.Empty(Leggi("SELECT * FROM FRONTESPIZIO", "ID"))
    End Sub

    <Fact>
    Sub EliminaComunicazione_TogliFrontespizioERighe()
        Dim Modello = Apri(0)
        NuovaRiga(Modello, "BNCLRA90A41F205I", 100)
        Comando(Modello.UiCommandBarBottoni, "cmdSalva")
        Assert.Single(Righe())
        Rispondi(DialogResult.Yes)
        ' Yes confirms deleting the communication. Its rows go with it, and the card is shown
        ' again.
        Comando(Modello.UiCommandBarBottoni, "cmdEliminaModello")
        Attendi()
        Assert.Empty(Leggi("SELECT * FROM FRONTESPIZIO", "ID"))
        Assert.Empty(Righe())
        Assert.True(MyProject.Forms.frmGestioneModello.Visible)
    End Sub

    <Fact>
    Sub StampaEsportaEStampaModello()
        Dim Modello = Apri(0)
        For i = 1 To 45
            ' Rows are added straight through AggiungiRiga with the shared Dato array, without the
            ' dialog. 45 rows are enough to need more than one print page.
            Dato = New Object() {"1", 1, "BNCLRA90A41F205I", 0, "RSSMRA85T10A562S", 2017, i}
            Modello.AggiungiRiga(False, Dato)
        Next
        Comando(Modello.UiCommandBarMenu, "cmdStampaLista")
        Attendi()
        Dim Anteprima = Application.OpenForms.OfType(Of frmPrintPreview)().Single()
        Assert.True(Pagine(Anteprima.ppcAnteprima.Document) > 1)

        Dim Foglio = IO.Path.Combine(Cartella, "Righe.xml")
        ScegliFile(Nothing, Foglio)
        Comando(Modello.UiCommandBarMenu, "cmdExportCSV")
        Dim Ss As XNamespace = "urn:schemas-microsoft-com:office:spreadsheet"
        ' The export is SpreadsheetML, an XML workbook, so it is read through that namespace and
        ' must contain exactly one worksheet.
        Dim Foglio1 = XDocument.Load(Foglio).Descendants(Ss + "Worksheet").Single()
        Assert.Equal("Righe", Foglio1.Attribute(Ss + "Name").Value)
        ' The captions, then the 45 rows.
        Assert.Equal(46, Foglio1.Descendants(Ss + "Row").Count())
        Assert.Equal("RSSMRA85T10A562S", Foglio1.Descendants(Ss + "Row").Last().Elements(Ss + "Cell").ElementAt(3).Value)

        Comando(Modello.UiCommandBarMenu, "cmdStampaModello")
        ' Printing the form leaves all 45 rows saved in RIGHE.
        Assert.Equal(45, Righe().Count)
        Assert.Equal({"Esportazione terminata", "Attenzione! Versione Beta. La versione definitiva sarà rilasciata non appena l'Agenzia delle Entrate renderà disponibile i modelli definitivi."}, Messaggi)
    End Sub

    <Fact>
    Sub MenuInformazioniEAggiornamenti()
        Dim Modello = Apri(0)
        ' Menu commands here are found by their caption text.
        Comando(Modello.UiCommandBarMenu, "Informazioni Su...")
        Attendi()
        Dim Informazioni = Application.OpenForms.OfType(Of frmAbout)().Single()
        ' The About box shows the full four-part version, where the splash screen shows only two
        ' parts.
        Assert.Equal("Versione: 1.0.0.0|Copyright Nuvola Informatica", Informazioni.lblVersione.Text & "|" & Informazioni.lblCopyright.Text)
        Informazioni.cmdOK.PerformClick()
        Comando(Modello.UiCommandBarMenu, "Controlla Aggiornamenti")
        Assert.Equal({"Nessun aggiornamento disponibile."}, Messaggi)
    End Sub
End Class
