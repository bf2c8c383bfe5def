Imports System.Windows.Forms
Imports Janus.Windows.GridEX
Imports System.IO
Imports System.Text

''' <summary>
''' Lists the communications stored in FRONTESPIZIO together with their AZIENDE data. The user ticks
''' some of them, and the form writes one fixed-width ASCII file for each ticked row, then marks
''' each written communication as sent.
''' </summary>
Public Class frmInvioTelematico

    ''' <summary>
    ''' Shows the company input form again whenever this form closes, including the close started by
    ''' cmdCambioAzienda_Click.
    ''' </summary>
    Private Sub frmInvioTelematico_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        frmInputAzienda.Show()
    End Sub

    ''' <summary>
    ''' Fills the grid as soon as the form opens, so the list is ready before any button is used.
    ''' </summary>
    Private Sub frmInvioTelematico_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo errGestione
        Call RichiamaModelli()
        Exit Sub
errGestione:
        ' Any answer from GestioneERRORE other than "N" resumes at the statement after the one
        ' that failed; "N" ends the sub.
        If GestioneERRORE(Err.Number, Err.Description, Me.Text & " frmInvioTelematico_Load") <> "N" Then
            Resume Next
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the grid from scratch: it clears it, reads AZIENDE joined to FRONTESPIZIO on
    ''' CodiceAz in CodiceAz order, and adds one unchecked row per communication. Cell 1 holds the
    ''' FRONTESPIZIO ID as text, cell 2 the CF and cell 3 the display name; the send and check code
    ''' read these same cells.
    ''' </summary>
    Private Sub RichiamaModelli()
        On Error GoTo errGestione
        Dim Rs As ADODB.Recordset

        Dim Riga As GridEXRow
        Dim NonInviati As String = ""
        Rs = New ADODB.Recordset
        rptcListaModelli.ClearItems()
        Cursor.Current = Cursors.WaitCursor
        ' Unless the box is ticked, only communications with INVIATO=0 are listed, so a
        ' communication marked as sent drops off the list on the next reload.
        If Not chkModelliInviati.Checked Then
            NonInviati = " WHERE FRONTESPIZIO.INVIATO=0"
        End If
        ' The filter clause is spliced between the join and ORDER BY; when it is empty, every
        ' joined row is listed. The cursor is read-only because the grid is only filled from it.
        Rs.Open("SELECT AZIENDE.*, FRONTESPIZIO.* FROM AZIENDE INNER JOIN FRONTESPIZIO ON AZIENDE.CodiceAz = FRONTESPIZIO.CodiceAz " & NonInviati & " ORDER BY FRONTESPIZIO.CodiceAz", Base, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockReadOnly)
        Do While Not Rs.EOF
            Riga = rptcListaModelli.AddItem
            Riga.BeginEdit()
            Riga.CheckState = RowCheckState.Unchecked
            ' A null ID shows as "0", so cell 1 always holds digits for the CLng conversion in the
            ' send code.
            If Not IsDBNull(Rs.Fields("ID").Value) Then
                Riga.Cells(1).Value = CStr(Rs.Fields("ID").Value)
            Else
                Riga.Cells(1).Value = "0"
            End If
            If Not IsDBNull(Rs.Fields("CF").Value) Then
                Riga.Cells(2).Value = Rs.Fields("CF").Value
            Else
                Riga.Cells(2).Value = ""
            End If
            ' For a person the name is the surname followed by the first name, e.g. ROSSI and
            ' MARIO give "ROSSI MARIO"; Trim drops the leading space when the surname is null. For
            ' a company the RS column is shown instead.
            If Rs.Fields("Persona").Value Then
                If Not IsDBNull(Rs.Fields("COGNOME").Value) Then
                    Riga.Cells(3).Value = Rs.Fields("COGNOME").Value
                Else
                    Riga.Cells(3).Value = ""
                End If
                If Not IsDBNull(Rs.Fields("NOME").Value) Then
                    Riga.Cells(3).Value = Trim(Riga.Cells(3).Value & " " & Rs.Fields("NOME").Value)
                End If
            Else
                If Not IsDBNull(Rs.Fields("RS").Value) Then
                    Riga.Cells(3).Value = Rs.Fields("RS").Value
                Else
                    Riga.Cells(3).Value = ""
                End If
            End If
            Riga.EndEdit()
            Rs.MoveNext()
        Loop
        Rs.Close()
        ' Makes the first row current so the grid has a selection after every reload.
        If rptcListaModelli.RowCount > 0 Then
            rptcListaModelli.Row = 0
        End If
        Cursor.Current = Cursors.Default
        Me.Enabled = True
        Exit Sub
errGestione:
        If GestioneERRORE(Err.Number, Err.Description, " RichiamaModelli") <> "N" Then
            Resume Next
        End If
    End Sub

    ''' <summary>
    ''' Manual reload, picking up changes made to the tables since the last load.
    ''' </summary>
    Private Sub cmdRichiamaModelli_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRichiamaModelli.Click

        Call RichiamaModelli()

    End Sub

    ''' <summary>
    ''' Writes one file per ticked grid row into a folder the user picks, with the desktop proposed
    ''' first. Each file holds a header record of type 0, then one type 1 record per distinct
    ''' CF_ISCRITTO among the RIGHE with TIPORECORD=1, then one type 2 record per distinct
    ''' CF_ISCRITTO with TIPORECORD=2, and finally a trailer of type 9. Every record is 1798
    ''' characters long, built by padding each field with FormattaStringaCPosizionali.
    ''' </summary>
    Private Sub cmdTelematico_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTelematico.Click

        On Error GoTo errGestione
        Dim Cartella As String = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
        Dim NomeFile As String = ""
        Dim Riga As GridEXRow
        Dim F As StreamWriter
        Dim Rs As ADODB.Recordset
        Dim Rs1 As ADODB.Recordset
        Dim Rs2 As ADODB.Recordset
        ' Holds the fields of the record being built, 1-based, so index 0 is never written. The
        ' header fills slots 1 to 21, and the detail records reuse slots 1, 2, 6 and 7.
        Dim aCampi(60) As String
        ' Holds up to 75 detail fields, three per RIGHE row, so one type 1 or type 2 record
        ' carries at most 25 rows.
        Dim aCampiRighe(120) As String
        Dim i As Integer
        Dim k As Integer
        Dim j As Integer
        Dim Stringa As String
        Dim a As Integer
        ' Set when the user goes on after an error in a communication's records, which then is
        ' not marked as sent.
        Dim ErroreModello As Boolean

        ' Both checks run before any dialog is shown, and either one ends the click with nothing
        ' written.
        If VersioneDemo() Then
            Exit Sub
        End If

        If Not Controlladati() Then
            Exit Sub
        End If

        With FolderBrowserDialogFileTelematico
            .SelectedPath = Cartella
            ' Cancel leaves the click before the form is disabled, so there is no state to
            ' restore.
            If .ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
            Cartella = .SelectedPath
        End With

        ' The form stays disabled while files are written. Both the normal end and the handler's
        ' "N" branch switch it back on.
        Me.UseWaitCursor = True
        Cursor = Cursors.WaitCursor
        lblAttesa.Visible = True
        Me.Enabled = False

        ' Visits every grid row by making it current and reading it back through SelectedItems(0),
        ' as Controlladati does. The last row stays current until RichiamaModelli resets it.
        For i = 0 To rptcListaModelli.RowCount - 1
            rptcListaModelli.Row = i
            Riga = rptcListaModelli.SelectedItems(0).GetRow
            ' Cell 0 holds the row's tick; unticked rows produce no file.
            If Riga.Cells(0).Value = True Then
                ' Reset for each communication, so an error in one file does not stop later files
                ' from being marked as sent.
                ErroreModello = False
                ' The name is the folder, "ASI2017_", today's date as year, two-digit month and
                ' two-digit day, "_" and the CF from cell 2, with no extension. A second run on
                ' the same day for the same CF deletes and replaces the earlier file.
                NomeFile = Cartella & "\ASI2017_" & FormattaDataFile(FormatDateTime(Now, DateFormat.ShortDate)) & "_" & Riga.Cells(2).Value
                If File.Exists(NomeFile) Then
                    File.Delete(NomeFile)
                End If

                ' False opens the file for overwrite. Encoding.ASCII writes characters outside
                ' ASCII as "?", so accented letters in names are not kept.
                F = My.Computer.FileSystem.OpenTextFileWriter(NomeFile, False, Encoding.ASCII)
                Rs = New ADODB.Recordset
                ' Opened with an optimistic lock instead of read-only, because INVIATO is written
                ' back through this recordset after the trailer.
                Rs.Open("SELECT * FROM FRONTESPIZIO WHERE ID=" & CLng(Riga.Cells(1).Value) & "", Base, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockOptimistic)
                If Not Rs.EOF Then
                    Rs1 = New ADODB.Recordset
                    ' Single quotes in CodiceAz are doubled so the value stays inside the SQL
                    ' literal.
                    Rs1.Open("SELECT * FROM AZIENDE WHERE CodiceAz='" & Replace(Rs.Fields("CodiceAz").Value & "", "'", "''") & "'", Base, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockOptimistic)
                    If Not Rs1.EOF Then
                        ' Clears the header slots before filling them; slots 20 and 21 are set
                        ' explicitly below.
                        For k = 1 To 19
                            aCampi(k) = ""
                        Next
                        ' Header layout: record type "0", the fixed "ASI00", then the fields
                        ' below, joined in index order.
                        aCampi(1) = "0"
                        aCampi(2) = "ASI00"
                        aCampi(3) = FormattaStringaCPosizionali(Rs.Fields("TIPOINVIO").Value, 1, "NU") 'Tipo invio
                        ' The 17-digit protocol is written only when the send type is not "0";
                        ' otherwise 17 spaces hold its place. For example, TIPOINVIO 1 with
                        ' PROTOCOLLO_SOST_ANN 123 gives "1" followed by 14 zeros and "123".
                        If aCampi(3) <> "0" Then
                            aCampi(4) = FormattaStringaCPosizionali(Rs.Fields("PROTOCOLLO_SOST_ANN").Value, 17, "NU") 'protocollo
                        Else
                            aCampi(4) = Space(17)
                        End If
                        aCampi(5) = FormattaStringaCPosizionali(Rs1.Fields("CF").Value, 16, "AN") 'CodiceFiscale Persona o Ragione sociale
                        ' A person fills surname, name, sex, birth date and birth place and blanks
                        ' the company name, town and province; a company does the reverse. Both
                        ' branches produce the same widths, so the later fields keep their
                        ' positions.
                        If Rs1.Fields("PERSONA").Value Then
                            aCampi(6) = Space(60) 'rs
                            aCampi(7) = Space(40) 'comune
                            aCampi(8) = Space(2) 'PR
                            aCampi(9) = FormattaStringaCPosizionali(Rs1.Fields("COGNOME").Value, 24, "AN") 'cognome
                            aCampi(10) = FormattaStringaCPosizionali(Rs1.Fields("NOME").Value, 20, "AN") 'nome
                            aCampi(11) = FormattaStringaCPosizionali(Rs1.Fields("SESSO").Value, 1, "AN") 'Maschio o femmina
                            aCampi(12) = FormattaStringaCPosizionali(Rs1.Fields("DATANASCITA").Value, 8, "DT") 'Data nascita
                            aCampi(13) = FormattaStringaCPosizionali(Rs1.Fields("COMUNENASCITA").Value, 40, "AN")  'comune nascita
                            ' & "" turns a database null into an empty string, which "PN" pads to
                            ' two spaces.
                            aCampi(14) = FormattaStringaCPosizionali(Rs1.Fields("PROVINCIANASCITA").Value & "", 2, "PN")  'Pr nascita
                        Else
                            aCampi(6) = FormattaStringaCPosizionali(Rs1.Fields("RS").Value, 60, "AN") 'rs
                            aCampi(7) = FormattaStringaCPosizionali(Rs1.Fields("COMUNE").Value, 40, "AN") 'comune
                            aCampi(8) = FormattaStringaCPosizionali(Rs1.Fields("PR").Value, 2, "AN") 'PR
                            aCampi(9) = Space(24) 'Cognome
                            aCampi(10) = Space(20) 'Nome
                            aCampi(11) = Space(1) 'Maschio o femmina
                            aCampi(12) = Space(8) 'data nascita
                            aCampi(13) = Space(40) 'Comune Nascita
                            aCampi(14) = Space(2) 'PR nascita
                        End If
                        aCampi(15) = FormattaStringaCPosizionali(Rs1.Fields("TIPOSOGGETTO").Value, 1, "NU") 'Tipo Sogg
                        aCampi(16) = FormattaStringaCPosizionali(Rs.Fields("ANNO").Value, 4, "NU") 'Anno
                        aCampi(17) = FormattaStringaCPosizionali(Rs1.Fields("INTERMEDIARIOCF").Value & "", 16, "AN") 'Cod Intermediario
                        ' The commitment type is written only when an intermediary CF is present;
                        ' a blank intermediary leaves one space there.
                        If Trim(aCampi(17)) <> "" Then
                            aCampi(18) = FormattaStringaCPosizionali(Rs.Fields("TIPO_IMPEGNO").Value, 1, "NU") 'Tipo impegno
                        Else
                            aCampi(18) = Space(1) 'Tipo impegno
                        End If
                        aCampi(19) = FormattaStringaCPosizionali(Rs1.Fields("EMAIL").Value & "", 100, "AN") 'email
                        ' The 1438 spaces bring the header to 1797 characters, and the closing "A"
                        ' makes 1798.
                        aCampi(20) = Space(1438) 'Filler
                        aCampi(21) = "A"
                        Stringa = ""
                        For j = 1 To 21
                            Stringa = Stringa & aCampi(j)
                        Next
                        F.WriteLine(Stringa)

                        Rs2 = New ADODB.Recordset
                        ' GROUP BY returns each CF_ISCRITTO once, which gives one type 1 record
                        ' per enrolled CF of this communication.
                        Rs2.Open("SELECT CF_ISCRITTO FROM RIGHE WHERE ID=" & CLng(Riga.Cells(1).Value) & " AND TIPORECORD=1 GROUP BY CF_ISCRITTO", Base, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockReadOnly)
                        Do While Not Rs2.EOF
                            Stringa = ""

                            ' The detail record uses only slots 1, 2, 6 and 7; slots 3 to 5 are
                            ' cleared but not joined.
                            For k = 1 To 7
                                aCampi(k) = ""
                            Next
                            ' Type 1 record: "1", the 16-character CF, 75 detail fields, 1130
                            ' spaces and "A", so 17 + 650 + 1130 + 1 = 1798 characters.
                            aCampi(1) = "1"
                            aCampi(2) = FormattaStringaCPosizionali(Rs2.Fields("CF_ISCRITTO").Value, 16, "AN") 'CF
                            For j = 1 To 2
                                Stringa = Stringa & aCampi(j)
                            Next
                            Dim Rs3 As ADODB.Recordset
                            Rs3 = New ADODB.Recordset
                            ' Rs3 reads every RIGHE row for this communication and this CF in
                            ' PROGRESSIVO order; the doubled quotes keep the CF inside the
                            ' literal.
                            Rs3.Open("SELECT * FROM RIGHE WHERE  ID=" & CLng(Riga.Cells(1).Value) & " AND CF_ISCRITTO='" & Replace(Rs2.Fields("CF_ISCRITTO").Value & "", "'", "''") & "' ORDER BY PROGRESSIVO", Base, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockReadOnly)
                            ' ContaCampi is the next free slot in aCampiRighe; it starts at 1 and
                            ' grows by three per row.
                            Dim ContaCampi As Integer
                            ContaCampi = 1
                            For a = 1 To 75
                                aCampiRighe(a) = ""
                            Next

                            Do While Not Rs3.EOF
                                ' Each row takes three slots: subject type (1 digit), subject CF
                                ' (16) and amount (9 digits), 26 characters in all. After 25 rows
                                ' ContaCampi reaches 76, and any further rows are read but not
                                ' written.
                                If ContaCampi <= 75 Then
                                    aCampiRighe(ContaCampi) = FormattaStringaCPosizionali(Rs3.Fields("TIPO_SOGGETTO").Value, 1, "NU") 'Tipo sogg
                                    ContaCampi = ContaCampi + 1
                                    aCampiRighe(ContaCampi) = FormattaStringaCPosizionali(Rs3.Fields("CF_SOGG_SPESA_RIMB").Value, 16, "AN") 'CF Sogg spesa
                                    ContaCampi = ContaCampi + 1
                                    ' The amount goes through "NU", so a value of 150 becomes
                                    ' 000000150.
                                    aCampiRighe(ContaCampi) = FormattaStringaCPosizionali(Rs3.Fields("SPESA_RIMB").Value, 9, "NU") 'importo spesa
                                    ContaCampi = ContaCampi + 1
                                End If
                                Rs3.MoveNext()
                            Loop
                            Rs3.Close()
                            ' Fills the unused triples with spaces of the same widths. ContaCampi
                            ' is always one more than a multiple of 3, so the loop stops exactly
                            ' at 76: two rows leave it at 7, and 23 blank triples then fill slots
                            ' 7 to 75.
                            Do While ContaCampi < 76
                                aCampiRighe(ContaCampi) = Space(1) 'Tipo sogg
                                ContaCampi = ContaCampi + 1
                                aCampiRighe(ContaCampi) = Space(16) 'CF Sogg spesa
                                ContaCampi = ContaCampi + 1
                                aCampiRighe(ContaCampi) = Space(9) 'importo spesa
                                ContaCampi = ContaCampi + 1
                            Loop

                            For j = 1 To 75
                                Stringa = Stringa & aCampiRighe(j)
                            Next

                            ' Slots 6 and 7 are reused as the filler and the end marker, appended
                            ' after the 75 detail fields.
                            aCampi(6) = Space(1130) 'Filler
                            aCampi(7) = "A"
                            For j = 6 To 7
                                Stringa = Stringa & aCampi(j)
                            Next
                            F.WriteLine(Stringa)
                            Rs2.MoveNext()
                        Loop
                        Rs2.Close()

                        Rs2 = New ADODB.Recordset
                        ' Same pass for TIPORECORD=2, again one record per distinct CF_ISCRITTO.
                        Rs2.Open("SELECT CF_ISCRITTO FROM RIGHE WHERE ID=" & CLng(Riga.Cells(1).Value) & " AND TIPORECORD=2 GROUP BY CF_ISCRITTO", Base, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockReadOnly)
                        Do While Not Rs2.EOF
                            Stringa = ""
                            For k = 1 To 7
                                aCampi(k) = ""
                            Next
                            ' Type 2 record: "2", the CF, 25 triples of CF (16), year (4) and
                            ' amount (9), then 1055 spaces and "A", so 17 + 725 + 1055 + 1 = 1798
                            ' characters.
                            aCampi(1) = "2"
                            aCampi(2) = FormattaStringaCPosizionali(Rs2.Fields("CF_ISCRITTO").Value, 16, "AN") 'CF
                            For j = 1 To 2
                                Stringa = Stringa & aCampi(j)
                            Next
                            Dim Rs3 As ADODB.Recordset
                            Rs3 = New ADODB.Recordset
                            Rs3.Open("SELECT * FROM RIGHE WHERE  ID=" & CLng(Riga.Cells(1).Value) & " AND CF_ISCRITTO='" & Replace(Rs2.Fields("CF_ISCRITTO").Value & "", "'", "''") & "' ORDER BY PROGRESSIVO", Base, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockReadOnly)
                            Dim ContaCampi As Integer
                            ContaCampi = 1
                            For a = 1 To 75
                                aCampiRighe(a) = ""
                            Next

                            Do While Not Rs3.EOF
                                ' Same slot counting as type 1: three slots per row, at most 25
                                ' rows, surplus rows skipped.
                                If ContaCampi <= 75 Then
                                    aCampiRighe(ContaCampi) = FormattaStringaCPosizionali(Rs3.Fields("CF_SOGG_SPESA_RIMB").Value, 16, "AN") 'CF Sogg spesa
                                    ContaCampi = ContaCampi + 1
                                    ' The year is zero-padded on the left to four digits, keeping
                                    ' the rightmost four characters.
                                    aCampiRighe(ContaCampi) = FormattaStringaCPosizionali(Rs3.Fields("ANNO_RIMB").Value, 4, "NU") 'anno spesa
                                    ContaCampi = ContaCampi + 1
                                    aCampiRighe(ContaCampi) = FormattaStringaCPosizionali(Rs3.Fields("SPESA_RIMB").Value, 9, "NU") 'importo spesa
                                    ContaCampi = ContaCampi + 1
                                End If
                                Rs3.MoveNext()
                            Loop
                            Rs3.Close()
                            ' Blank padding uses this record's widths of 16, 4 and 9, and it ends
                            ' at slot 76 for the same reason as in type 1.
                            Do While ContaCampi < 76
                                aCampiRighe(ContaCampi) = Space(16) 'Codice fiscale
                                ContaCampi = ContaCampi + 1
                                aCampiRighe(ContaCampi) = Space(4) 'anno spesa
                                ContaCampi = ContaCampi + 1
                                aCampiRighe(ContaCampi) = Space(9) 'importo spesa
                                ContaCampi = ContaCampi + 1
                            Loop

                            For j = 1 To 75
                                Stringa = Stringa & aCampiRighe(j)
                            Next
                            ' The filler is shorter than in type 1 because each triple here is 29
                            ' characters instead of 26, which keeps both records at 1798.
                            aCampi(6) = Space(1055) 'Filler
                            aCampi(7) = "A"
                            For j = 6 To 7
                                Stringa = Stringa & aCampi(j)
                            Next
                            F.WriteLine(Stringa)
                            Rs2.MoveNext()
                        Loop
                        Rs2.Close()

                        ' The trailer is built exactly like the header from the same fields; only
                        ' the record type differs, "9" instead of "0". A change to a header field
                        ' must be made in this copy too.
                        For k = 1 To 19
                            aCampi(k) = ""
                        Next
                        aCampi(1) = "9"
                        aCampi(2) = "ASI00"
                        aCampi(3) = FormattaStringaCPosizionali(Rs.Fields("TIPOINVIO").Value, 1, "NU") 'Tipo invio
                        If aCampi(3) <> "0" Then
                            aCampi(4) = FormattaStringaCPosizionali(Rs.Fields("PROTOCOLLO_SOST_ANN").Value, 17, "NU") 'protocollo
                        Else
                            aCampi(4) = Space(17)
                        End If
                        aCampi(5) = FormattaStringaCPosizionali(Rs1.Fields("CF").Value, 16, "AN") 'CodiceFiscale Persona o Ragione sociale
                        If Rs1.Fields("PERSONA").Value Then
                            aCampi(6) = Space(60) 'rs
                            aCampi(7) = Space(40) 'comune
                            aCampi(8) = Space(2) 'PR
                            aCampi(9) = FormattaStringaCPosizionali(Rs1.Fields("COGNOME").Value, 24, "AN") 'cognome
                            aCampi(10) = FormattaStringaCPosizionali(Rs1.Fields("NOME").Value, 20, "AN") 'nome
                            aCampi(11) = FormattaStringaCPosizionali(Rs1.Fields("SESSO").Value, 1, "AN") 'Maschio o femmina
                            aCampi(12) = FormattaStringaCPosizionali(Rs1.Fields("DATANASCITA").Value, 8, "DT") 'Data nascita
                            aCampi(13) = FormattaStringaCPosizionali(Rs1.Fields("COMUNENASCITA").Value, 40, "AN")  'comune nascita
                            aCampi(14) = FormattaStringaCPosizionali(Rs1.Fields("PROVINCIANASCITA").Value & "", 2, "PN")  'Pr nascita
                        Else
                            aCampi(6) = FormattaStringaCPosizionali(Rs1.Fields("RS").Value, 60, "AN") 'rs
                            aCampi(7) = FormattaStringaCPosizionali(Rs1.Fields("COMUNE").Value, 40, "AN") 'comune
                            aCampi(8) = FormattaStringaCPosizionali(Rs1.Fields("PR").Value, 2, "AN") 'PR
                            aCampi(9) = Space(24) 'Cognome
                            aCampi(10) = Space(20) 'Nome
                            aCampi(11) = Space(1) 'Maschio o femmina
                            aCampi(12) = Space(8) 'data nascita
                            aCampi(13) = Space(40) 'Comune Nascita
                            aCampi(14) = Space(2) 'PR nascita
                        End If
                        aCampi(15) = FormattaStringaCPosizionali(Rs1.Fields("TIPOSOGGETTO").Value, 1, "NU") 'Tipo Sogg
                        aCampi(16) = FormattaStringaCPosizionali(Rs.Fields("ANNO").Value, 4, "NU") 'Anno
                        aCampi(17) = FormattaStringaCPosizionali(Rs1.Fields("INTERMEDIARIOCF").Value & "", 16, "AN") 'Cod Intermediario
                        If Trim(aCampi(17)) <> "" Then
                            aCampi(18) = FormattaStringaCPosizionali(Rs.Fields("TIPO_IMPEGNO").Value, 1, "NU") 'Tipo impegno
                        Else
                            aCampi(18) = Space(1) 'Tipo impegno
                        End If
                        aCampi(19) = FormattaStringaCPosizionali(Rs1.Fields("EMAIL").Value & "", 100, "AN") 'email
                        aCampi(20) = Space(1438) 'Filler
                        aCampi(21) = "A"
                        Stringa = ""
                        For j = 1 To 21
                            Stringa = Stringa & aCampi(j)
                        Next
                        F.WriteLine(Stringa)

                        ' INVIATO is set only if no error was passed over while this communication
                        ' was written, but Update runs in both cases. Once set, the row is hidden
                        ' on reload unless chkModelliInviati is ticked.
                        If Not ErroreModello Then Rs.Fields("INVIATO").Value = True
                        Rs.Update()
                    End If
                    Rs1.Close()
                End If
                Rs.Close()
                FileClose(1)
                ' Each writer is closed before the loop moves on to the next ticked row.
                F.Close()
            End If
        Next

        ' Restores the cursor and form state, reports completion, then reloads so that sent rows
        ' drop off or show their new state.
        Me.UseWaitCursor = False
        Cursor = Cursors.Default
        lblAttesa.Visible = False
        Me.Enabled = True

        MsgBox("Creazione file terminata.", vbInformation, Me.Text)

        Call RichiamaModelli()

        Exit Sub
errGestione:
        ' A non-"N" answer flags the current communication as not to be marked sent, and execution
        ' continues at the next statement. "N" closes any open writer, restores the form and ends
        ' the whole run: later ticked rows stay unwritten, while earlier ones are already marked.
        If GestioneERRORE(Err.Number, Err.Description, Me.Text & " cmdTelematico_Click") <> "N" Then
            ErroreModello = True
            Resume Next
        End If
        If F IsNot Nothing Then F.Close()
        Me.UseWaitCursor = False
        Cursor = Cursors.Default
        lblAttesa.Visible = False
        Me.Enabled = True

    End Sub

    ''' <summary>
    ''' Turns a date string into digits by removing the "/" and "." separators, keeping the order
    ''' the string already has, so dd/mm/yyyy gives ddmmyyyy. Blank or non-date input gives
    ''' "00000000".
    ''' </summary>
    Private Function FormattaData(ByVal DData As String) As String
        If Trim(DData) <> "" Then
            If IsDate(DData) Then
                FormattaData = Replace(DData, "/", "")
                FormattaData = Replace(FormattaData, ".", "")
            Else
                FormattaData = "00000000"
            End If
        Else
            FormattaData = "00000000"
        End If
    End Function

    ''' <summary>
    ''' Builds the year, two-digit month and two-digit day from a date string, so the digits sort by
    ''' date whatever the culture's short-date order; month 3 and day 5 give the year followed by
    ''' 0305. Blank or invalid input gives "00000000".
    ''' </summary>
    Private Function FormattaDataFile(ByVal DData As String) As String
        If Trim(DData) <> "" Then
            If IsDate(DData) Then
                FormattaDataFile = DateAndTime.Year(CDate(DData)) & Format(DateAndTime.Month(CDate(DData)), "00") & Format(DateAndTime.Day(CDate(DData)), "00")
            Else
                FormattaDataFile = "00000000"
            End If
        Else
            FormattaDataFile = "00000000"
        End If
    End Function


    ''' <summary>
    ''' Returns False with a warning when the grid is empty or no row is ticked; cmdTelematico_Click
    ''' then stops before asking for a folder.
    ''' </summary>
    Private Function Controlladati() As Boolean
        Dim Riga As GridEXRow
        Dim i As Integer
        Dim Trovato As Boolean

        Controlladati = True

        If rptcListaModelli.RecordCount = 0 Then
            MsgBox("Non esistono modelli in elenco.", vbExclamation, "Controllo")
            Controlladati = False
        Else
            Trovato = False
            ' Scans all rows even after a tick is found, moving the current row each time and
            ' leaving the last one current.
            For i = 0 To rptcListaModelli.RowCount - 1
                rptcListaModelli.Row = i
                Riga = rptcListaModelli.SelectedItems(0).GetRow
                If Riga.Cells(0).Value = True Then
                    Trovato = True
                End If
            Next
            If Not Trovato Then
                MsgBox("Non è stato selezionato nessun modello in elenco.", vbExclamation, "Controllo")
                Controlladati = False
            End If
        End If

    End Function
    ''' <summary>
    ''' Closing raises FormClosing, which shows frmInputAzienda again; Dispose then releases this
    ''' form.
    ''' </summary>
    Private Sub cmdCambioAzienda_Click(sender As System.Object, e As System.EventArgs) Handles cmdCambioAzienda.Click
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Uses the form title as the document name and page header and today's short date as the
    ''' footer, then hands printDocument to a new preview form owned by this one.
    ''' </summary>
    Private Sub cmdStampa_Click(sender As System.Object, e As System.EventArgs) Handles cmdStampa.Click
        printDocument.DocumentName = Me.Text
        printDocument.PageHeaderCenter = Me.Text
        printDocument.PageFooterCenter = FormatDateTime(Now, DateFormat.ShortDate)
        Dim frmPrintPreview As frmPrintPreview = New frmPrintPreview()
        frmPrintPreview.Show(printDocument, Me, Me.Text)
    End Sub

    ''' <summary>
    ''' Pads or cuts a value to a fixed width according to Tipo. "AN" cuts on the right and pads
    ''' with trailing spaces, so "ROSSI" at 24 gives ROSSI plus 19 spaces. "NU" keeps the rightmost
    ''' Lung characters and zero-pads on the left, so "7" at 4 gives "0007" and "20171" gives
    ''' "0171". "DT" and "PN" right-align with leading spaces, and an unknown Tipo shows a message
    ''' and returns "".
    ''' </summary>
    Private Function FormattaStringaCPosizionali(ByVal Stringa As String, ByVal Lung As Integer, ByVal Tipo As String) As String
        Dim Lungh As Integer = 0
        FormattaStringaCPosizionali = ""
        Select Case Tipo
            Case "AN"
                If Len(Stringa) > Lung Then
                    Stringa = Strings.Left(Stringa, Lung)
                End If
                Lungh = Lung - Len(Stringa)
                FormattaStringaCPosizionali = Stringa & Space(Lungh)
                ' Replaces an empty result with Lung spaces; the same check follows each padding
                ' branch.
                If Not Len(FormattaStringaCPosizionali) = Lung And Len(FormattaStringaCPosizionali) = 0 Then
                    FormattaStringaCPosizionali = Space(Lung)
                End If
            Case "CF"
                ' "CF" always cuts at 16 characters before padding to Lung.
                If Len(Stringa) > 16 Then
                    Stringa = Strings.Left(Stringa, 16)
                End If
                Lungh = Lung - Len(Stringa)
                FormattaStringaCPosizionali = Stringa & Space(Lungh)
                If Not Len(FormattaStringaCPosizionali) = Lung And Len(FormattaStringaCPosizionali) = 0 Then
                    FormattaStringaCPosizionali = Space(Lung)
                End If
            Case "PI"
                If Trim(Stringa) = "" Then
                    Stringa = "0"
                End If
                Dim Formato As String
                Dim i As Integer
                Formato = ""
                For i = 1 To 11
                    Formato = Formato & "0"
                Next
                ' "PI" zero-pads to at least 11 digits and "DA" below to at least 4, whatever Lung
                ' is. CLng needs numeric text; otherwise the error reaches the caller's handler,
                ' since this function has none.
                FormattaStringaCPosizionali = Format(CLng(Stringa), Formato)
            Case "DT"
                ' A value that is not a date becomes eight zeros. A date keeps the order of its
                ' own text with "/" and "." removed, is cut to 8 characters and is right-aligned.
                If Not IsDate(Stringa) Then
                    Stringa = "00000000"
                End If
                Stringa = Replace(Stringa, "/", "")
                Stringa = Replace(Stringa, ".", "")
                If Len(Stringa) > 8 Then
                    Stringa = Strings.Left(Stringa, 8)
                End If
                Lungh = Lung - Len(Stringa)
                FormattaStringaCPosizionali = Space(Lungh) & Stringa
                If Not Len(FormattaStringaCPosizionali) = Lung And Len(FormattaStringaCPosizionali) = 0 Then
                    FormattaStringaCPosizionali = Space(Lung)
                End If
            Case "DA"
                If Trim(Stringa) = "" Then
                    Stringa = "0"
                End If
                Dim Formato As String
                Dim i As Integer
                Formato = ""
                For i = 1 To 4
                    Formato = Formato & "0"
                Next
                FormattaStringaCPosizionali = Format(CLng(Stringa), Formato)
            Case "NU"
                ' Blank input becomes "0", so a blank field of width 4 gives "0000".
                If Trim(Stringa) = "" Then
                    Stringa = "0"
                End If
                ' Cutting from the right keeps the low-order digits.
                If Len(Stringa) > Lung Then
                    Stringa = Strings.Right(Stringa, Lung)
                End If
                Dim Formato As String
                Dim i As Integer
                Formato = ""
                For i = 1 To Lung
                    Formato = Formato & "0"
                Next
                FormattaStringaCPosizionali = Format(CLng(Stringa), Formato)
            Case "PN"
                If Len(Stringa) > Lung Then
                    Stringa = Strings.Left(Stringa, Lung)
                End If
                Lungh = Lung - Len(Stringa)
                FormattaStringaCPosizionali = Space(Lungh) & Stringa
                If Not Len(FormattaStringaCPosizionali) = Lung And Len(FormattaStringaCPosizionali) = 0 Then
                    FormattaStringaCPosizionali = Space(Lung)
                End If
            Case "CB"
                ' "X" maps to "1" and anything else to "0", so the result is always one character.
                If Stringa = "X" Then Stringa = "1" Else Stringa = "0"
                If Stringa <> "0" Then
                    If Stringa <> "1" Then
                        Stringa = "0"
                    End If
                End If
                FormattaStringaCPosizionali = Stringa
            Case Else
                MsgBox("Casistica non prevista")
        End Select

    End Function

    ''' <summary>
    ''' Works like the positional formatter but with a fixed width of 16: text types pad on the
    ''' right, and numeric and date types pad on the left. The result starts as 16 spaces, which an
    ''' unknown Tipo returns after its message.
    ''' </summary>
    Private Function FormattaStringaCNonPosizionali(ByVal Stringa As String, ByVal Tipo As String) As String
        Dim Lungh As Integer = 0
        Dim Lung As Integer = 16
        FormattaStringaCNonPosizionali = Space(Lung)
        Select Case Tipo
            Case "AN", "CF", "PI"
                If Len(Stringa) > Lung Then
                    Stringa = Strings.Left(Stringa, Lung)
                End If
                Lungh = Lung - Len(Stringa)
                FormattaStringaCNonPosizionali = Stringa & Space(Lungh)
                If Not Len(FormattaStringaCNonPosizionali) = Lung And Len(FormattaStringaCNonPosizionali) = 0 Then
                    FormattaStringaCNonPosizionali = Space(Lung)
                End If
            Case "PN"
                If Len(Stringa) > Lung Then
                    Stringa = Strings.Left(Stringa, Lung)
                End If
                Lungh = Lung - Len(Stringa)
                FormattaStringaCNonPosizionali = Stringa & Space(Lungh)
                If Not Len(FormattaStringaCNonPosizionali) = Lung And Len(FormattaStringaCNonPosizionali) = 0 Then
                    FormattaStringaCNonPosizionali = Space(Lung)
                End If
            ' Numeric types keep their leftmost 16 characters and are right-aligned, unlike "NU"
            ' in the positional formatter.
            Case "NU", "NP", "DA"
                If Len(Stringa) > Lung Then
                    Stringa = Strings.Left(Stringa, Lung)
                End If
                Lungh = Lung - Len(Stringa)
                FormattaStringaCNonPosizionali = Space(Lungh) & Stringa
                If Not Len(FormattaStringaCNonPosizionali) = Lung And Len(FormattaStringaCNonPosizionali) = 0 Then
                    FormattaStringaCNonPosizionali = Space(Lung)
                End If
            Case "DT"
                If Not IsDate(Stringa) Then
                    Stringa = "00000000"
                End If
                Stringa = Replace(Stringa, "/", "")
                Stringa = Replace(Stringa, ".", "")
                If Len(Stringa) > Lung Then
                    Stringa = Strings.Left(Stringa, Lung)
                End If
                Lungh = Lung - Len(Stringa)
                FormattaStringaCNonPosizionali = Space(Lungh) & Stringa
                If Not Len(FormattaStringaCNonPosizionali) = Lung And Len(FormattaStringaCNonPosizionali) = 0 Then
                    FormattaStringaCNonPosizionali = Space(Lung)
                End If
            Case "CB"
                ' "X" gives "1" and anything else "0", right-aligned in 16 characters.
                If Stringa = "X" Then Stringa = "1" Else Stringa = "0"
                If Stringa <> "0" Then
                    If Stringa <> "1" Then
                        Stringa = "0"
                    End If
                End If
                Lungh = Lung - Len(Stringa)
                FormattaStringaCNonPosizionali = Space(Lungh) & Stringa
                If Not Len(FormattaStringaCNonPosizionali) = Lung And Len(FormattaStringaCNonPosizionali) = 0 Then
                    FormattaStringaCNonPosizionali = Space(Lung)
                End If
            Case Else
                MsgBox("Casistica non prevista")
        End Select

    End Function

    ''' <summary>
    ''' Reloads on every change of the box so the INVIATO filter in RichiamaModelli applies at once.
    ''' </summary>
    Private Sub chkModelliInviati_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkModelliInviati.CheckedChanged
        Call RichiamaModelli()
    End Sub
End Class
