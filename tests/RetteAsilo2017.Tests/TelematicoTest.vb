''' <summary>The telematic screen (frmInvioTelematico).</summary>
Public Class TelematicoTest
    ''' <summary>
    ''' The declarant gets two communications for 2017: an ordinary one not yet sent and a replacing
    ''' one already sent.
    ''' </summary>
    Public Sub New()
        NuovoArchivio()
        Dim Codice = NuovoDichiarante()
        Base.Execute("INSERT INTO FRONTESPIZIO (CodiceAz, ANNO, TIPOINVIO, INVIATO) VALUES ('" & Codice & "', 2017, '0', 0)")
        Base.Execute("INSERT INTO FRONTESPIZIO (CodiceAz, ANNO, TIPOINVIO, INVIATO) VALUES ('" & Codice & "', 2017, '1', 1)")
    End Sub

    <Fact>
    Sub Elenco_MostraLeComunicazioniNonInviateOTutte()
        MyProject.Forms.frmInputAzienda.Show()
        Attendi()
        MyProject.Forms.frmInputAzienda.cmdTelematico.PerformClick()
        Attendi()
        Dim Telematico = MyProject.Forms.frmInvioTelematico
        Assert.True(Telematico.Visible)
        ' By default only the unsent communication is listed. Ticking chkModelliInviati lists
        ' both.
        Assert.Equal(1, Telematico.rptcListaModelli.RowCount)
        Dim Riga = Telematico.rptcListaModelli.SelectedItems(0).GetRow
        ' Cells 1 to 3 show the communication's ID, the fiscal code, and the surname with the
        ' name.
        Assert.Equal("1|RSSMRA85T10A562S|ROSSI MARIO", Riga.Cells(1).Value & "|" & Riga.Cells(2).Value & "|" & Riga.Cells(3).Value)
        Telematico.chkModelliInviati.Checked = True
        Attendi()
        Assert.Equal(2, Telematico.rptcListaModelli.RowCount)
        Telematico.cmdCambioAzienda.PerformClick()
        Attendi()
        Assert.True(MyProject.Forms.frmInputAzienda.Visible)
    End Sub

    <Fact>
    Sub CreaFileTelematico_NonDisponibileSenzaLicenza()
        Dim Telematico = MyProject.Forms.frmInvioTelematico
        Telematico.Show()
        Attendi()
        ' Cell 0 is the row's selection tick box. It marks the communication for the telematic
        ' file.
        Telematico.rptcListaModelli.SelectedItems(0).GetRow.Cells(0).Value = True
        Telematico.cmdTelematico.PerformClick()
        Attendi()
        Assert.Equal({"Funzione non disponibile nella versione dimostrativa."}, Messaggi)
        ' In the demo version the command is refused, and the communication stays marked as not
        ' sent.
        Assert.Equal({"False"}, Leggi("SELECT * FROM FRONTESPIZIO WHERE TIPOINVIO='0'", "INVIATO"))
    End Sub

    <Fact>
    Sub Stampa_MostraLAnteprimaDellElenco()
        Dim Telematico = MyProject.Forms.frmInvioTelematico
        Telematico.Show()
        Attendi()
        Telematico.cmdStampa.PerformClick()
        Attendi()
        Dim Anteprima = Application.OpenForms.OfType(Of frmPrintPreview)().Single()
        ' The preview prints the communication list grid itself. With one row listed it fits on
        ' one page.
        Dim Documento = CType(Anteprima.ppcAnteprima.Document, Janus.Windows.GridEX.GridEXPrintDocument)
        Assert.Same(Telematico.rptcListaModelli, Documento.GridEX)
        Assert.Equal(1, Pagine(Documento))
    End Sub
End Class
