''' <summary>The splash (frmStart), the update check and the About box.</summary>
Public Class AvvioTest
    Public Sub New()
        NuovoArchivio()
    End Sub

    <Fact>
    Sub Splash_MostraVersioneECopyrightESvanisce()
        Dim Avvio = MyProject.Forms.frmStart
        Avvio.Show()
        Attendi(1200)
        Avvio.Timer1.Stop()
        Assert.Equal("Versione: 1.0", Avvio.Version.Text)
        Assert.Equal("Copyright Nuvola Informatica", Avvio.Copyright.Text)
        Assert.InRange(Avvio.Opacity, 0.5, 0.95)
        Avvio.Dispose()
    End Sub

    <Fact>
    Sub ControlloAggiornamenti_AvvisaSoloDiUnaVersionePiuNuova()
        Dim Versione = IO.Path.Combine(Cartella, "versione.txt")
        ControlloAggiornamentoSito(True)
        ControlloAggiornamentoSito(False)
        IO.File.WriteAllText(Versione, "1.1")
        ControlloAggiornamentoSito(True)
        IO.File.WriteAllText(Versione, "0.9.5")
        ControlloAggiornamentoSito(False)
        IO.File.Delete(Versione)
        ControlloAggiornamentoSito(True)
        ControlloAggiornamentoSito(False)
        Assert.Equal({"Nessun aggiornamento disponibile.", "È disponibile la nuova versione 1.1.", "Nessun aggiornamento disponibile.", "Controllo aggiornamenti non riuscito."}, Messaggi)
    End Sub
End Class
