''' <summary>The declarant list (frmInputAzienda) and the declarant's data (frmGestioneModello).</summary>
Public Class DichiarantiTest
    ''' <summary>
    ''' Unlike the other test classes, no declarant is created here, so each test decides whether
    ''' one exists.
    ''' </summary>
    Public Sub New()
        NuovoArchivio()
    End Sub

    <Fact>
    Sub Elenco_MostraIDichiarantiEAbilitaIPulsanti()
        Dim Elenco = MyProject.Forms.frmInputAzienda
        Elenco.Show()
        Attendi()
        ' With the archive empty, the manage and telematic buttons start disabled.
        Assert.False(Elenco.cmdGestioneIntrastat.Enabled)
        Assert.False(Elenco.cmdTelematico.Enabled)
        ' Disposing the default instance makes the next MyProject.Forms.frmInputAzienda build a
        ' new form, which loads the list again with the new declarant.
        Elenco.Dispose()

        Dim Codice = NuovoDichiarante()
        Elenco = MyProject.Forms.frmInputAzienda
        Elenco.Show()
        Attendi()
        Assert.Equal(1, Elenco.rptcLista.RowCount)
        Dim Riga = Elenco.rptcLista.SelectedItems(0).GetRow
        ' Cells 0, 1 and 2 hold the fiscal code, the surname and name joined by a space, and the
        ' declarant's code.
        Assert.Equal("RSSMRA85T10A562S|ROSSI MARIO|" & Codice, Riga.Cells(0).Value & "|" & Riga.Cells(1).Value & "|" & Riga.Cells(2).Value)
        Assert.True(Elenco.cmdGestioneIntrastat.Enabled And Elenco.cmdEliminaAzienda.Enabled And Elenco.cmdTelematico.Enabled)
        Assert.Empty(Messaggi)
    End Sub

    <Fact>
    Sub SalvaAZIENDE_AggiungeConCodiceNuovoPoiAggiorna()
        Dim Primo = NuovoDichiarante()
        Dim Secondo = NuovoDichiarante()
        ' Two calls in a row must give different codes, so each new record gets a code of its own.
        Assert.NotEqual(Primo, Secondo)

        CodAnaAzienda = Primo
        ' With CodAnaAzienda naming an existing code, SalvaAZIENDE updates that record in place,
        ' and CodAnaAzienda keeps its value.
        SalvaAZIENDE("01234567897", False, "", "", "", "", "", "", "ASILO SRL", "MILANO", "MI", "", 1, "")
        Assert.Equal(Primo, CodAnaAzienda)
        ' Only the first record changes: it now holds a VAT number, Persona False and type 1,
        ' while the second keeps its fiscal code and Persona True.
        Assert.Equal({Primo & "|01234567897|False|ASILO SRL|1", Secondo & "|RSSMRA85T10A562S|True||0"},
                     Leggi("SELECT * FROM AZIENDE ORDER BY CodiceAz", "CodiceAz", "CF", "Persona", "RS", "TIPOSOGGETTO"))
    End Sub

    <Fact>
    Sub NuovoDichiarante_ApreLaSchedaVuotaERifiutaIlSecondo()
        Dim Elenco = MyProject.Forms.frmInputAzienda
        Elenco.Show()
        Attendi()
        ' The "X" value shows that Create clears CodAnaAzienda when the list is empty, and then
        ' opens a blank frmGestioneModello.
        CodAnaAzienda = "X"
        Elenco.cmdCreaNuova.PerformClick()
        Attendi()
        Assert.Equal("", CodAnaAzienda)
        Assert.True(MyProject.Forms.frmGestioneModello.Visible)
        MyProject.Forms.frmGestioneModello.Dispose()

        Dim Codice = NuovoDichiarante()
        Elenco = MyProject.Forms.frmInputAzienda
        Elenco.Show()
        Attendi()
        ' With one declarant present, Create refuses with a message. CodAnaAzienda is left on the
        ' existing declarant's code, and the list stays on screen.
        Elenco.cmdCreaNuova.PerformClick()
        Attendi()
        Assert.Equal(Codice, CodAnaAzienda)
        Assert.Equal({"La versione in uso gestisce un solo dichiarante."}, Messaggi)
        Assert.True(Elenco.Visible)
    End Sub

    <Fact>
    Sub GestioneComunicazione_RiportaTuttiIDati()
        Dim Codice = NuovoDichiarante()
        Dim Elenco = MyProject.Forms.frmInputAzienda
        Elenco.Show()
        Attendi()
        Elenco.cmdGestioneIntrastat.PerformClick()
        Attendi()
        Dim Scheda = MyProject.Forms.frmGestioneModello
        Assert.Equal(Codice, CodAnaAzienda)
        ' The card opens as a natural person, male, with every field filled from the selected
        ' declarant. The birth date is shown as day/month/year.
        Assert.True(Scheda.Visible And Scheda.optPersona1.Checked And Scheda.optSessoM.Checked)
        Assert.Equal("RSSMRA85T10A562S|ROSSI|MARIO|10/12/1985|ROMA|RM|mario@rossi.it|0",
                     String.Join("|", Scheda.txtCF.Text, Scheda.txtCOGNOME.Text, Scheda.txtNOME.Text, Scheda.txtDATANASCITA.Text, Scheda.txtCOMUNENASCITA.Text, Scheda.txtPRNASCITA.Text, Scheda.txtEMAIL.Text, Scheda.cmbTIPOSOGGETTO.SelectedValue))
    End Sub

    <Fact>
    Sub Elimina_TogliIlDichiaranteConComunicazioniERighe()
        Dim Codice = NuovoDichiarante()
        ' A communication and a row under the same code show that deleting the declarant also
        ' clears FRONTESPIZIO and RIGHE.
        Base.Execute("INSERT INTO FRONTESPIZIO (CodiceAz, TIPOINVIO, INVIATO) VALUES ('" & Codice & "', '0', 0)")
        Base.Execute("INSERT INTO RIGHE (ID, CodiceAz, PROGRESSIVO) VALUES (1, '" & Codice & "', 1)")
        Dim Elenco = MyProject.Forms.frmInputAzienda
        Elenco.Show()
        Attendi()
        ' The answer is queued before the click, so the delete confirmation gets Yes.
        Rispondi(DialogResult.Yes)
        Elenco.cmdEliminaAzienda.PerformClick()
        Attendi()
        Assert.Empty(Leggi("SELECT * FROM AZIENDE", "CodiceAz"))
        Assert.Empty(Leggi("SELECT * FROM FRONTESPIZIO", "CodiceAz"))
        Assert.Empty(Leggi("SELECT * FROM RIGHE", "CodiceAz"))
        Assert.Equal(0, Elenco.rptcLista.RowCount)
        Assert.False(Elenco.cmdEliminaAzienda.Enabled)
    End Sub

    <Fact>
    Sub GuidaEFaq_ApronoIlLoroIndirizzo()
        ' A stand-in xdg-open, first on the PATH, writes down what it is asked to open.
        Dim Registro = IO.Path.Combine(Cartella, "aperti.txt")
        ' The script appends its first argument, the address it is asked to open, to the log file.
        IO.File.WriteAllText(IO.Path.Combine(Cartella, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$1"" >> " & Registro & vbLf)
        Process.Start("chmod", "+x " & IO.Path.Combine(Cartella, "xdg-open")).WaitForExit()
        Dim Percorso = Environment.GetEnvironmentVariable("PATH")
        ' Putting the test folder first makes this script the xdg-open that is found. The Finally
        ' block restores PATH for the later tests.
        Environment.SetEnvironmentVariable("PATH", Cartella & ":" & Percorso)
        Try
            Dim Elenco = MyProject.Forms.frmInputAzienda
            Elenco.Show()
            Elenco.cmdHelp.PerformClick()
            Elenco.cmdFaq.PerformClick()
            ' The two launches run apart from the test, so it waits before reading the log.
            Attendi(1000)
        Finally
            Environment.SetEnvironmentVariable("PATH", Percorso)
        End Try
        ' Sorting the log lines in descending order makes the check independent of which launch
        ' finished first.
        Assert.Equal({"https://www.softwarehouse.example/prodotti/retteasili/manuale.aspx", "https://www.softwarehouse.example/prodotti/retteasili/faq.aspx"}, IO.File.ReadAllLines(Registro).OrderByDescending(Function(l) l))
    End Sub

    <Fact>
    Sub Scheda_ControllaIDati()
        Dim Scheda = MyProject.Forms.frmGestioneModello
        Scheda.Show()
        Attendi()
        ' An impossible birth date is cleared when the field is left.
        Scheda.txtDATANASCITA.Text = "31/02/2000"
        ' Moving focus from the date field to the surname field makes the date field run its leave
        ' check, which empties the impossible date.
        Scheda.txtDATANASCITA.Focus()
        Scheda.txtCOGNOME.Focus()
        Attendi()
        Assert.Equal("", Scheda.txtDATANASCITA.Text)

        ' ControllaDati is a private instance method, so it is reached by reflection and its
        ' result converted to Boolean.
        Dim Controlla = Function() CBool(GetType(frmGestioneModello).GetMethod("ControllaDati", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Scheda, Nothing))
        Scheda.txtCF.Text = "RSSMRA85T10A562T"
        ' Answering No to forcing the malformed fiscal code makes ControllaDati fail.
        Rispondi(DialogResult.No)
        Assert.False(Controlla())
        Scheda.txtCF.Text = "RSSMRA85T10A562S"
        Scheda.cmbTIPOSOGGETTO.SelectedValue = 0
        Scheda.txtCOGNOME.Text = "ROSSI"
        Scheda.txtNOME.Text = "MARIO"
        ' Surname and name are filled but the birth date is not, so the check fails with the
        ' "obbligatorio" message.
        Assert.False(Controlla())
        Scheda.txtDATANASCITA.Text = "10/12/1985"
        Scheda.txtCOMUNENASCITA.Text = "ROMA"
        Assert.True(Controlla())
        ' A replacing communication needs a 17-character protocol.
        Scheda.optTipoInvio_1.Checked = True
        Assert.False(Controlla())
        Scheda.txtPROTOCOLLO_SOST_ANN.Text = "17000000000000001"
        Assert.True(Controlla())
        ' Each failing check added one message, in the order the checks were made.
        Assert.Equal({"Campo 'codice fiscale' formalmente errato. Forzatura?", "Data di nascita obbligatorio.", "Campo protocollo telematico non corretto. Previsti 17 caratteri."}, Messaggi)
    End Sub

    <Fact>
    Sub Scheda_SalvaAllaChiusuraETornaAllElenco()
        Dim Scheda = MyProject.Forms.frmGestioneModello
        Scheda.Show()
        Attendi()
        ' optPersona2 switches the card to a legal person, so company name, town and province take
        ' the place of the personal fields.
        Scheda.optPersona2.Checked = True
        Scheda.txtCF.Text = "01234567897"
        Scheda.cmbTIPOSOGGETTO.SelectedValue = 1
        Scheda.txtRS.Text = "ASILO SRL"
        Scheda.txtCOMUNE.Text = "MILANO"
        Scheda.txtPR.Text = "MI"
        ' Yes answers the save question asked when leaving the card.
        Rispondi(DialogResult.Yes)
        Scheda.cmdCambioAzienda.PerformClick()
        Attendi()
        ' The first declarant in an empty archive gets the code "00001", saved with Persona False
        ' and type 1.
        Assert.Equal({"00001|01234567897|False|ASILO SRL|MILANO|MI|1"}, Leggi("SELECT * FROM AZIENDE", "CodiceAz", "CF", "Persona", "RS", "COMUNE", "PR", "TIPOSOGGETTO"))
        Assert.Equal(1, MyProject.Forms.frmInputAzienda.rptcLista.RowCount)
    End Sub
End Class
