''' <summary>The row dialog (frmRiga).</summary>
Public Class RigaTest
    Public Sub New()
        NuovoArchivio()
    End Sub

    <Fact>
    Sub Modifica_RiempieICampiDelRimborso()
        ' Dato holds the row passed to frmRiga: a status field, record type, pupil's code, subject
        ' type, payer's code, year and amount. Record type 2 is a refund, so Rigo(True) must check
        ' optTIPORECORD_2.
        Dato = New Object() {"", 2L, "BNCLRA90A41F205I", 0L, "RSSMRA85T10A562S", 2016L, 350D}
        Dim Riga = MyProject.Forms.frmRiga
        Riga.Rigo(True)
        Riga.Show()
        Attendi()
        Assert.True(Riga.optTIPORECORD_2.Checked)
        ' For a refund, the subject type is disabled and the refund year is enabled.
        Assert.False(Riga.cmbTIPO_SOGGETTO.Enabled)
        Assert.True(Riga.txtANNO_RIMB.Enabled)
        Assert.Equal("BNCLRA90A41F205I|RSSMRA85T10A562S|2016|350", Riga.txtCF_ISCRITTO.Text & "|" & Riga.txtCF_SOGG_SPESA_RIMB.Text & "|" & Riga.txtANNO_RIMB.Value & "|" & Riga.txtSPESA_RIMB.Value)
        Assert.Equal("Codice fiscale del soggetto che ha ottenuto il rimborso (solo persona fisica):", Riga.lblCF_SOGG_SPESA_RIMB.Text)
    End Sub

    <Fact>
    Sub OK_ControllaAnnoEImportoPoiSalva()
        ' An empty seven-slot array is the starting state for a new row.
        Dato = New Object(6) {}
        Dim Riga = MyProject.Forms.frmRiga
        Riga.Rigo(False)
        Riga.Show()
        Attendi()
        Riga.optTIPORECORD_2.Checked = True
        Riga.txtCF_ISCRITTO.Text = "BNCLRA90A41F205I"
        Riga.txtCF_SOGG_SPESA_RIMB.Text = "RSSMRA85T10A562S"
        ' A year of 2018 is refused as later than 2017, and the dialog stays open.
        Riga.txtANNO_RIMB.Value = 2018
        Riga.cmdOK.PerformClick()
        Riga.txtANNO_RIMB.Value = 2016
        Riga.cmdOK.PerformClick()
        ' With the year fixed but no amount, OK is refused again, and Dato's status slot is still
        ' empty.
        Assert.Equal(Nothing, Dato(0))
        ' Once every check passes, OK fills Dato, sets its status to "1" and disposes the dialog.
        Riga.txtSPESA_RIMB.Value = 420
        Riga.cmdOK.PerformClick()
        Assert.True(Riga.IsDisposed)
        Assert.Equal("1|2|BNCLRA90A41F205I|0|RSSMRA85T10A562S|2016|420", String.Join("|", Dato))
        Assert.Equal({"Il campo 'Anno in cui è stata sostenuta la spesa rimborsata:' non può essere superiore al 2017", "Campo 'Importo del rimborso riferito a spese sostenute per rette per la frequenza dell'asilo nido:' obbligatorio."}, Messaggi)
    End Sub

    <Fact>
    Sub Spesa_RichiedeIlCodiceDelPagatoreSeTipoZeroEChiedeDiForzareUnCodiceErrato()
        Dato = New Object(6) {}
        Dim Riga = MyProject.Forms.frmRiga
        Riga.Rigo(False)
        Riga.Show()
        Riga.txtCF_ISCRITTO.Text = "BNCLRA90A41F205X"
        ' Subject type 0 makes the payer's code required, so this first OK is refused.
        Riga.cmbTIPO_SOGGETTO.SelectedValue = 0
        Riga.txtSPESA_RIMB.Value = 100
        Rispondi(DialogResult.Yes)
        Riga.cmdOK.PerformClick()
        ' With subject type 1 the payer's code is no longer required, and Yes forces the malformed
        ' pupil's code through.
        Riga.cmbTIPO_SOGGETTO.SelectedValue = 1
        Rispondi(DialogResult.Yes)
        Riga.cmdOK.PerformClick()
        ' The saved row has the forced code, an empty payer's code and the default year 2017.
        Assert.Equal("1|1|BNCLRA90A41F205X|1||2017|100", String.Join("|", Dato))
        ' Three messages are expected, and the second is the required payer's code one.
        Assert.Equal(3, Messaggi.Count)
        Assert.Equal("Campo 'Codice fiscale del soggetto che ha sostenuto la spesa (solo persona fisica):' obbligatorio.", Messaggi(1))
    End Sub

    <Fact>
    Sub Annulla_ChiedeSeSalvare()
        Dato = New Object() {"1", 1L, "BNCLRA90A41F205I", 0L, "RSSMRA85T10A562S", 2017L, 100D}
        Dim Riga = MyProject.Forms.frmRiga
        Riga.Rigo(True)
        Riga.Show()
        ' No to saving on Cancel leaves the status slot empty, so the row counts as not saved.
        Rispondi(DialogResult.No)
        Riga.cmdCancel.PerformClick()
        Assert.Equal("", Dato(0))
        Assert.Equal({"Salvare prima di uscire?"}, Messaggi)

        ' Opened by the communication, Cancel to the question goes back to the edits, which OK saves.
        Quando(Of frmRiga)(
            Sub(f)
                ' ShowDialog blocks, so the row dialog is driven from this handler. Cancel to the
                ' save question returns to the edited fields.
                f.txtSPESA_RIMB.Value = 250
                Rispondi(DialogResult.Cancel)
                f.cmdCancel.PerformClick()
                ' The inner handler acts on the dialog that is still open and presses OK, which
                ' saves the 250 amount.
                Quando(Of frmRiga)(Sub(g) g.cmdOK.PerformClick())
            End Sub)
        MyProject.Forms.frmRiga.Rigo(True)
        MyProject.Forms.frmRiga.ShowDialog()
        Assert.Equal("1|250", Dato(0) & "|" & Dato(6))
    End Sub
End Class
