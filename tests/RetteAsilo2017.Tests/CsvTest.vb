''' <summary>The example CSV file and the import of rows (frmImportaCSV).</summary>
Public Class CsvTest
    ''' <summary>
    ''' Each test starts from a new archive holding one declarant, whose code becomes the current
    ''' CodAnaAzienda, so the communication opened next belongs to it.
    ''' </summary>
    Public Sub New()
        NuovoArchivio()
        CodAnaAzienda = NuovoDichiarante()
        ' A new ordinary communication, opened as frmGestioneModello opens it.
        MyProject.Forms.frmModello.CreaModello("0", "0", "", "")
        ' Loading the communication that CreaModello just made, before showing the form, gives the
        ' imports a row grid to fill.
        MyProject.Forms.frmModello.RichiamaModelloEsistente(0, False)
        MyProject.Forms.frmModello.Show()
        Attendi()
    End Sub

    ''' <summary>
    ''' Sets the header option before the file is chosen and imported, then closes the dialog and
    ''' reads back every row of frmModello.rptcRighe as its first six cell values joined by "|".
    ''' </summary>
    Private Function Importa(ByVal Percorso As String, ByVal Intestazione As Boolean) As List(Of String)
        Dim Dialogo = MyProject.Forms.frmImportaCSV
        Dialogo.Show()
        Dialogo.chkIntestazioneSuPrimaRigaCSV.Checked = Intestazione
        ScegliFile(Dialogo.OpenFileDialogCSV, Percorso)
        Dialogo.cmdImporta.PerformClick()
        Attendi()
        Dialogo.Close()
        Dim Griglia = MyProject.Forms.frmModello.rptcRighe
        Return Enumerable.Range(0, Griglia.RowCount).Select(
            Function(i)
                ' Setting Row moves the selection, so SelectedItems(0) is row i when its cells are
                ' read.
                Griglia.Row = i
                Dim Riga = Griglia.SelectedItems(0).GetRow
                Return String.Join("|", Enumerable.Range(0, 6).Select(Function(c) Riga.Cells(c).Value))
            End Function).ToList()
    End Function

    <Fact>
    Sub Esempio_ScrittoDallElencoEReimportato()
        Dim Esempio = IO.Path.Combine(Cartella, "Righe.csv")
        Dim ImportaVisibile As Boolean = True
        ' The handler acts when frmImportaCSV opens from the declarant list. Opened there, the
        ' dialog is expected to hide the import button and the header option and only write the
        ' example file.
        Quando(Of frmImportaCSV)(
            Sub(f)
                ImportaVisibile = f.cmdImporta.Visible Or f.chkIntestazioneSuPrimaRigaCSV.Visible
                ScegliFile(f.SaveFileDialogCSV, Esempio)
                f.cmdGeneraFileEsempio.PerformClick()
                f.Close()
            End Sub)
        MyProject.Forms.frmInputAzienda.Show()
        MyProject.Forms.frmInputAzienda.cmdCSV.PerformClick()
        Assert.False(ImportaVisibile)
        Assert.Equal({"TIPORECORD;CF_ISCRITTO;TIPO_SOGGETTO;CF_SOGG_SPESA_RIMB;ANNO_RIMB;SPESA_RIMB", "1;AAAAAA99A99A999A;0;AAAAAA99A99A999A;2017;999999999;"}, IO.File.ReadAllLines(Esempio))

        ' With the header option on, the caption line is skipped and only the sample row is
        ' imported.
        Assert.Equal({"1|AAAAAA99A99A999A|0|AAAAAA99A99A999A|2017|999999999"}, Importa(Esempio, True))
        Assert.Equal({"Creazione file ultimata.", "Import terminato."}, Messaggi)
        Comando(MyProject.Forms.frmModello.UiCommandBarBottoni, "cmdSalva")
        ' The imported row reaches the RIGHE table only after cmdSalva.
        Assert.Equal({"1|AAAAAA99A99A999A|999999999"}, Leggi("SELECT * FROM RIGHE", "TIPORECORD", "CF_ISCRITTO", "SPESA_RIMB"))
    End Sub

    <Fact>
    Sub Importa_NormalizzaIValori()
        Dim File = IO.Path.Combine(Cartella, "tre.csv")
        IO.File.WriteAllLines(File, {
            "3;bncl ra90.a41-f205i;5;RSSMRA85T10A562S;2020;120",
            "2;BNCLRA90A41F205IXYZ;1;RSS.MRA 85T10A562S;2015;abc",
            """1"";""RSSMRA85T10A562S"";""1"";"""";"""";""99,6"""})
        ' The expected values trace the normalisation: dots, spaces and dashes are dropped from
        ' the codes, and a code is cut to 16 characters, while a lower-case code is kept as
        ' written. Record type 3 becomes 1, subject type 5 becomes 0, year 2020 becomes 2017 and
        ' an empty year becomes 0. Amount "abc" becomes 0 and "99,6" becomes 100. Quotes around
        ' fields are removed.
        Assert.Equal({"1|bnclra90a41f205i|0|RSSMRA85T10A562S|2017|120",
                      "2|BNCLRA90A41F205I|1|RSSMRA85T10A562S|2015|0",
                      "1|RSSMRA85T10A562S|1||0|100"}, Importa(File, False))
    End Sub

    <Fact>
    Sub Importa_RifiutaUnFileConAltreColonne()
        Dim File = IO.Path.Combine(Cartella, "cinque.csv")
        ' The message counts five columns, so this comma-separated line is split into five fields.
        ' The file is refused and nothing is added to the grid.
        IO.File.WriteAllLines(File, {"1,RSSMRA85T10A562S,0,RSSMRA85T10A562S,2017"})
        Assert.Empty(Importa(File, False))
        Assert.Equal({"Nel file sono presenti 5 colonne invece che le 6 richieste. File non conforme."}, Messaggi)
    End Sub
End Class
