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
    Sub AvvioNormale_TrovaIlFileDatiEFinisceAllaLicenza()
        ' The program as the user starts it, with settings of its own that name an empty data file.
        Dim Dati = IO.Path.Combine(Cartella, "Avvio.mdb")
        IO.File.WriteAllBytes(Dati, New Byte() {})
        Dim Impostazioni = IO.Path.Combine(Cartella, ".mono/registry/CurrentUser/software/vb and vba program settings/retteasili2017/costanti")
        IO.Directory.CreateDirectory(Impostazioni)
        IO.File.WriteAllText(IO.Path.Combine(Impostazioni, "values.xml"), "<values><value name=""Connessione"" type=""string"">" & Dati & "</value></values>")
        Dim Avvio As New ProcessStartInfo("mono", """" & GetType(frmStart).Assembly.Location & """") With {.UseShellExecute = False}
        Avvio.EnvironmentVariables("HOME") = Cartella
        Using Programma = Process.Start(Avvio)
            Try
                ' After 5 s the licence stand-in says no licence is active; OK ends the program.
                Process.Start("xdotool", "search --sync --name ^Licenza$").WaitForExit(30000)
                Process.Start("xdotool", "key Return").WaitForExit()
                Assert.True(Programma.WaitForExit(10000))
            Finally
                If Not Programma.HasExited Then Programma.Kill()
            End Try
        End Using
        ' The data file was never opened.
        Assert.Equal(0, New IO.FileInfo(Dati).Length)
    End Sub

    <Fact>
    Sub ControlloAggiornamenti_AvvisaSoloDiUnaVersionePiuNuova()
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
