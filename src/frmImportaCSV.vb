' The form writes a sample semicolon-separated CSV in the six-column layout, and it imports such a
' file one row at a time into frmModello. The import loads the file with the Chilkat Csv class and
' requires exactly six columns. For each row it clears Dato, fills it with cleaned, rounded and
' clamped values, and passes it to frmModello.AggiungiRiga. Runtime errors during the import are
' routed to GestioneERRORE, whose answer decides whether the import resumes or the application
' ends.
Imports Chilkat
Imports System.IO
Imports System.Text
Imports ZallaFenGestioneErrore.basGestioneErrore
Imports RetteAsilo2017.basModulo

Public Class frmImportaCSV

    Private Sub cmdGeneraFileEsempio_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdGeneraFileEsempio.Click
        Dim Percorso As String = ""
        ' Only indices 1 to 6 are filled; each piece carries its own trailing separator, so they
        ' are simply concatenated.
        Dim RigheCSV(25) As String
        Dim Riga As String = ""
        Dim i As Integer = 0
        Dim RigaIntestazione As String = ""

        SaveFileDialogCSV.FileName = "Righe.csv"
        SaveFileDialogCSV.Title = "Crea file CSV"
        SaveFileDialogCSV.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)

        ' Cancelling returns before the form is disabled, so nothing needs restoring.
        If SaveFileDialogCSV.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub

        Percorso = SaveFileDialogCSV.FileName

        If Percorso <> "" Then
            Me.Enabled = False
            Me.UseWaitCursor = True

            If File.Exists(Percorso) Then
                Kill(Percorso)
            End If

            ' Encoding.UTF8 writes a byte-order mark at the start of the file.
            Using Scrivi As New StreamWriter(Percorso, False, Encoding.UTF8)
                RigaIntestazione = ""
                RigaIntestazione += "TIPORECORD;"
                RigaIntestazione += "CF_ISCRITTO;"
                RigaIntestazione += "TIPO_SOGGETTO;"
                RigaIntestazione += "CF_SOGG_SPESA_RIMB;"
                RigaIntestazione += "ANNO_RIMB;"
                RigaIntestazione += "SPESA_RIMB"

                RigheCSV(1) = "1;"
                RigheCSV(2) = "AAAAAA99A99A999A;"
                RigheCSV(3) = "0;"
                RigheCSV(4) = "AAAAAA99A99A999A;"
                RigheCSV(5) = "2017;"
                RigheCSV(6) = "999999999;"

                Scrivi.WriteLine(RigaIntestazione)

                Riga = ""
                For i = 1 To 6
                    Riga &= RigheCSV(i)
                Next
                Scrivi.WriteLine(Riga)
                Scrivi.Close()
            End Using
        End If

        MsgBox("Creazione file ultimata.", MsgBoxStyle.Information, "Crea file")
        Me.Enabled = True
        Me.UseWaitCursor = False
    End Sub

    Private Sub cmdImporta_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdImporta.Click
        On Error GoTo Errorihandler
        Dim FileToOpen As String
        Dim DatiCsv As New Csv()
        Dim success As Boolean

        ' When checked, the first line is read as column names and is not counted in NumRows.
        DatiCsv.HasColumnNames = chkIntestazioneSuPrimaRigaCSV.Checked

        OpenFileDialogCSV.Title = "Seleziona file CSV Quadro Lavoratori Automi"
        OpenFileDialogCSV.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        If OpenFileDialogCSV.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
        FileToOpen = OpenFileDialogCSV.FileName

        ' LoadFile returns False on failure, and LastErrorText holds the reason shown to the user.
        success = DatiCsv.LoadFile(FileToOpen)
        If (success <> True) Then
            MsgBox(DatiCsv.LastErrorText, vbCritical, Me.Text)
            Exit Sub
        End If

        Me.Enabled = False
        Me.UseWaitCursor = True
        UiStatusBar1.Panels(0).Text = "Importazioni dati modello... Attendere."

        Dim Rows As Long = DatiCsv.NumRows
        Dim j As Long = 0
        Dim NumColonne As Long = DatiCsv.NumColumns
        Dim NumColonneCsv As Integer = 6

        ' The form is re-enabled before leaving, because it was disabled just above.
        If NumColonne <> NumColonneCsv Then
            MsgBox("Nel file sono presenti " & NumColonne & " colonne invece che le " & NumColonneCsv & " richieste. File non conforme.", MsgBoxStyle.Information, "Controllo")
            Me.UseWaitCursor = False
            Me.Enabled = True
            Exit Sub
        End If
        UiStatusBar1.Panels(1).Visible = True
        ' The bar advances by one per row, so it reaches this maximum exactly after the last row.
        UiStatusBar1.Panels(1).ProgressBarMaxValue = Rows
        UiStatusBar1.Panels(1).ProgressBarMinValue = 0
        UiStatusBar1.Panels(1).ProgressBarValue = 0


        For j = 0 To Rows - 1
            ' Dato is reused for every row, so clearing it keeps values from the previous row out.
            SvuotaDato()
            Dato(0) = "1"
            ' Non-numeric cells become 0 through CNumero and are then corrected by the clamps
            ' below.
            Dato(1) = CNumero(DatiCsv.GetCell(j, 0)) '1 SPESA 2 RIMBORSO
            Dato(2) = VBL(TogliSpazi(DatiCsv.GetCell(j, 1)), 16) 'CF ISCRITTO
            Dato(3) = CNumero(DatiCsv.GetCell(j, 2)) 'TIPO SOGGETTO
            Dato(4) = VBL(TogliSpazi(DatiCsv.GetCell(j, 3)), 16) 'CF SOGG. SPESA/RIMB
            Dato(5) = CNumero(DatiCsv.GetCell(j, 4)) 'ANNO RIMB
            Dato(6) = CNumero(DatiCsv.GetCell(j, 5)) '(Intero troncato) SPESA/RIMB
            ' Any value other than 1 or 2 becomes 1, so 0 or 5 is stored as 1.
            If Dato(1) <> 1 Then
                If Dato(1) <> 2 Then Dato(1) = 1
            End If
            ' Any value other than 0 or 1 becomes 0.
            If Dato(3) <> 0 Then
                If Dato(3) <> 1 Then Dato(3) = 0
            End If
            ' Only the upper bound is enforced: 2019 becomes 2017, while 2015 is kept.
            If Dato(5) > 2017 Then Dato(5) = 2017

            frmModello.AggiungiRiga(False, Dato)

            UiStatusBar1.Panels(1).ProgressBarValue += 1
            ' DoEvents lets the status bar repaint while the loop runs.
            Application.DoEvents()
        Next
        UiStatusBar1.Panels(1).ProgressBarValue = 0
        Me.Enabled = True
        Me.UseWaitCursor = False
        MsgBox("Import terminato.", MsgBoxStyle.Information, Me.Text)
        Exit Sub
Errorihandler:
        ' Any answer other than "N" resumes at the statement after the failing one; "N" falls
        ' through to End, which terminates the application.
        If GestioneERRORE(Err.Number, Err.Description, Me.Text + " ImportaH", False) <> "N" Then
            Resume Next
        End If
        End
    End Sub

    ''' <summary>
    ''' Spaces, dots, colons, semicolons and commas are removed, and hyphens are removed too unless
    ''' NU is True, so "RSS MRA.80-A01" becomes "RSSMRA80A01".
    ''' </summary>
    Private Function TogliSpazi(ByVal tsCampo As String, Optional ByVal NU As Boolean = False) As String
        TogliSpazi = Trim(Replace(tsCampo, " ", ""))
        TogliSpazi = Trim(Replace(TogliSpazi, ".", ""))
        If NU = False Then TogliSpazi = Trim(Replace(TogliSpazi, "-", ""))
        TogliSpazi = Trim(Replace(TogliSpazi, ":", ""))
        TogliSpazi = Trim(Replace(TogliSpazi, ";", ""))
        TogliSpazi = Trim(Replace(TogliSpazi, ",", ""))
    End Function

    ''' <summary>
    ''' Longer strings are cut to vblLen characters, and shorter ones are returned unchanged.
    ''' </summary>
    Private Function VBL(ByVal vblCampo As String, ByVal vblLen As Integer) As String
        VBL = Microsoft.VisualBasic.Left(vblCampo, vblLen)
    End Function

    ''' <summary>
    ''' CLng rounds to the nearest integer, with halves going to the even value, so "12.7" gives 13
    ''' and "12.5" gives 12; non-numeric input gives 0.
    ''' </summary>
    Private Function CNumero(ByVal tscampo As Object) As Double
        CNumero = 0
        If IsNumeric(tscampo) Then
            CNumero = CLng(tscampo)
        End If
    End Function

    Private Sub cmdEsci_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdEsci.Click
        Me.Close()
    End Sub

    Private Sub frmImportaCSV_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Every element up to the upper bound of Dato is set to Nothing.
    ''' </summary>
    Private Sub SvuotaDato()
        Dim i As Integer
        For i = 0 To UBound(Dato, 1)
            Dato(i) = Nothing
        Next
    End Sub

End Class
