' Edits one model: a header record in FRONTESPIZIO and its detail rows in RIGHE. The rows are
' shown in grid rptcRighe, which is bound to the in-memory table dsRighe "RIGHE". A caller sets
' the model type with CreaModello and can then load a stored model with RichiamaModelloEsistente.
' That order matters, because the type decides whether rows are loaded at all. Row edits pass
' through the shared array Dato: RiempiDati or the frmRiga dialog fill it, and AggiungiRiga copies
' it into the grid. Salva writes the header, then deletes and rewrites every row, and FormClosing
' offers to save before opening the next form.
Imports System.IO
Imports System.Math
Imports ADODB
Imports Janus.Windows.GridEX
Imports Janus.Windows.UI.CommandBars
Imports System.Drawing.Printing

Public Class frmModello
    ''' <summary>
    ''' Model type code: "0" ordinary, "1" substitutive, "2" annulment. CreaModello sets it, Salva
    ''' stores it as TIPOINVIO, and "2" makes RichiamaModelloEsistente skip the rows.
    ''' </summary>
    Dim TipoModello As String
    ''' <summary>
    ''' When True, FormClosing asks whether to save. The delete commands set it False so the form
    ''' closes without the question.
    ''' </summary>
    Dim ControllaUscita As Boolean = True
    ''' <summary>
    ''' Chooses which form FormClosing shows next: frmInvioTelematico when True, frmGestioneModello
    ''' otherwise. Only cmdInviaFile sets it True.
    ''' </summary>
    Dim InviaFile As Boolean = False
    Dim ControlloFormaleScrittoLog As Boolean = False
    ''' <summary>
    ''' Copies the ADO recordset of rows into dsRighe. dsRighe then serves as the grid's data source
    ''' and as the copy that Salva writes back.
    ''' </summary>
    Dim daRighe As New System.Data.OleDb.OleDbDataAdapter
    Dim dsRighe As New System.Data.DataSet

    Public Sub New()
        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()
        ' Aggiungere il codice di inizializzazione dopo la chiamata di InitializeComponent().
        lblANNO.Text = 2017
    End Sub
    ''' <summary>
    ''' Marks the label for the chosen type and sets the group caption. Only substitutive and
    ''' annulment models get the telematic protocol, because they refer to an earlier submission.
    ''' Any value other than "0", "1" or "2" is still stored in TipoModello but changes no label.
    ''' </summary>
    Public Sub CreaModello(ByVal cTipoModello As String, cProtocolloTelematico As String, cProtocollo As String, cTipoDati_A_D_BL_SE As String)

        TipoModello = cTipoModello

        If TipoModello = ("0") Then
            'modello ordinario
            lblTIPOINVIO_0.Text = "X"
            grpTipoModello.Text = "Comunicazione Ordinaria"
        ElseIf TipoModello = ("1") Then
            'modello Sostitutivo
            lblTIPOINVIO_1.Text = "X"
            lblPROTOCOLLO_SOST_ANN.Text = cProtocolloTelematico
            grpTipoModello.Text = "Comunicazione Sostitutiva"
        ElseIf TipoModello = ("2") Then
            'modello di Annullamento
            lblTIPOINVIO_2.Text = "X"
            lblPROTOCOLLO_SOST_ANN.Text = cProtocolloTelematico
            grpTipoModello.Text = "Comunicazione di Annullamento"
        End If
        ' The status bar mirrors the group caption, so after an unknown type it shows whatever
        ' caption the group already had.
        stbPanelLeft.Text = grpTipoModello.Text
        lblANNO.Text = 2017

    End Sub

    ''' <summary>
    ''' Runs only while ControllaUscita is True. Yes saves first and No skips saving; both then open
    ''' the next form and dispose this one. Cancel sets e.Cancel so the form stays open with its
    ''' edits.
    ''' </summary>
    Private Sub frmModello_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        If ControllaUscita = True Then
            ' Case Else handles No: the form closes without saving.
            Select Case MsgBox("Salvo le modifiche?", MsgBoxStyle.Question + MsgBoxStyle.YesNoCancel, Me.Text)
                Case MsgBoxResult.Yes
                    Salva()
                    If InviaFile = True Then
                        frmInvioTelematico.Show()
                    Else
                        frmGestioneModello.Show()
                    End If

                    ' Any error raised by Dispose inside the closing event is ignored, so the next
                    ' form stays shown.
                    On Error Resume Next
                    Me.Dispose()
                    On Error GoTo 0
                Case MsgBoxResult.Cancel
                    e.Cancel = True
                Case Else
                    If InviaFile = True Then
                        frmInvioTelematico.Show()
                    Else
                        frmGestioneModello.Show()
                    End If

                    On Error Resume Next
                    Me.Dispose()
                    On Error GoTo 0
            End Select
        End If

    End Sub
    ''' <summary>
    ''' Fills the company labels from the AZIENDE row whose CodiceAz equals the global
    ''' CodAnaAzienda. Single quotes are doubled so the code can sit inside the SQL literal. When
    ''' CodAnaAzienda is empty, no query runs and the labels keep their designer values.
    ''' </summary>
    Private Sub frmModello_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo Errorihandler

        Dim aRecordset As Recordset
        aRecordset = New Recordset
        If CodAnaAzienda <> "" Then
            aRecordset.Open("SELECT * FROM AZIENDE WHERE CodiceAz='" & Replace(CodAnaAzienda, "'", "''") & "'", Base, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            If aRecordset.EOF = False Then
                If IsDBNull(aRecordset.Fields("CF").Value) = False Then
                    lblCodiceFiscale.Text = aRecordset.Fields("CF").Value
                End If
                If IsDBNull(aRecordset.Fields("Persona").Value) = False Then
                    ' With the Persona flag set, the name is built as COGNOME, a space, then NOME;
                    ' otherwise it is RS. If only NOME is present, the text starts with a space.
                    If aRecordset.Fields("Persona").Value Then   'flag Persona fisica
                        If IsDBNull(aRecordset.Fields("COGNOME").Value) = False Then
                            lblRagioneSociale.Text = aRecordset.Fields("COGNOME").Value
                        End If
                        If IsDBNull(aRecordset.Fields("NOME").Value) = False Then
                            lblRagioneSociale.Text = lblRagioneSociale.Text & " " & (aRecordset.Fields("NOME").Value)
                        End If
                    Else
                        If IsDBNull(aRecordset.Fields("RS").Value) = False Then
                            lblRagioneSociale.Text = aRecordset.Fields("RS").Value
                        End If
                    End If
                End If
                stbPanelLeftAna.Text = lblRagioneSociale.Text

                If IsDBNull(aRecordset.Fields("INTERMEDIARIOCF").Value) = False Then
                    lblINTERMEDIARIOCF.Text = aRecordset.Fields("INTERMEDIARIOCF").Value
                End If
            End If
            aRecordset.Close()
        End If
        Exit Sub

' GestioneERRORE decides what happens next. Any answer other than "N" resumes at the statement
' after the failing one; "N" leaves the handler.
Errorihandler:
        If GestioneERRORE(Err.Number, Err.Description, Me.Text & " frmModello_Load", False) <> "N" Then
            Resume Next
        End If
    End Sub

    ''' <summary>
    ''' One handler serves the button bar, the row context menu and the menu bar, switching on the
    ''' command key. Errors go to GestioneERRORE, except where On Error Resume Next is set for a
    ''' single step.
    ''' </summary>
    Private Sub uiCommandManagerStandard_CommandClick(sender As Object, e As CommandEventArgs) Handles UiCommandBarBottoni.CommandClick, UiContextMenuRighi.CommandClick, UiCommandBarMenu.CommandClick
        On Error GoTo Errorihandler
        Select Case e.Command.Key
            ' Closing with ControllaUscita True makes FormClosing ask about saving. FormClosing
            ' then returns to frmGestioneModello, because InviaFile is untouched here.
            Case "cmdCambiaModello"
                ControllaUscita = True
                On Error Resume Next
                Me.Close()
                On Error GoTo 0
            Case "cmdInviaFile"
                InviaFile = True
                On Error Resume Next
                Me.Close()
                On Error GoTo 0
            Case "cmdSalva"
                Salva()
            Case "cmdEliminaModello"
                ' A non-empty lblID means the model was saved, so its header and rows are deleted
                ' by that ID. Otherwise nothing exists in the database and the form only closes.
                If lblID.Text <> "" Then
                    If MsgBox("Confermi eliminazione modello corrente?", MsgBoxStyle.Question + vbDefaultButton2 + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then
                        Base.Execute("DELETE * FROM FRONTESPIZIO WHERE ID=" & CLng(lblID.Text))
                        Base.Execute("DELETE * FROM RIGHE WHERE ID=" & CLng(lblID.Text))
                        ' Set False before Close so FormClosing does not offer to save the model
                        ' that was just deleted.
                        ControllaUscita = False
                        frmGestioneModello.Show()
                        Me.Close()
                        Me.Dispose()
                    Else
                        Exit Sub
                    End If
                Else
                    If MsgBox("Confermi eliminazione modello corrente?", MsgBoxStyle.Question + vbDefaultButton2 + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then
                        frmGestioneModello.Show()
                        ControllaUscita = False
                        On Error Resume Next
                        Me.Close()
                        Me.Dispose()
                        Err.Number = 0
                        On Error GoTo 0
                    Else
                        Exit Sub
                    End If
                End If
            ' Prints the grid in landscape. The header joins the year and company name, for
            ' example "Dettaglio Spese 2017 - name"; the footer holds today's short date.
            Case "cmdStampaLista"
                Dim NomeQuadro As String = "Dettaglio Spese " & lblANNO.Text & " - " & lblRagioneSociale.Text
                printDocument.GridEX = rptcRighe
                printDocument.DocumentName = NomeQuadro
                printDocument.PageHeaderCenter = NomeQuadro
                printDocument.PageFooterCenter = FormatDateTime(Now, DateFormat.ShortDate)
                printDocument.DefaultPageSettings.Landscape = True
                Dim fpp As New frmPrintPreview
                fpp.Show(printDocument, Me, Me.Text)
            ' Dato is emptied before the dialog opens so no values from an earlier row show up.
            ' The row is added only when the dialog leaves "1" in Dato(0).
            Case "cmdInserisci"
                SvuotaDati()
                frmRiga.Rigo(False)
                frmRiga.ShowDialog()
                If Dato(0) = "1" Then
                    AggiungiRiga(False, Dato)
                End If
            ' With no selected item, the Exit Sub below leaves at once. RiempiDati loads the
            ' selected cells into Dato, and a Nothing in Dato(1) means nothing was loaded, so the
            ' dialog is skipped.
            Case "cmdModifica"
                If rptcRighe.RowCount <> 0 Then
                    On Error Resume Next
                    Dim Selezione As Janus.Windows.GridEX.GridEXRow = rptcRighe.SelectedItems(0).GetRow
                    If Selezione Is Nothing Then Exit Sub
                    Err.Clear()

                    RiempiDati()

                    If Dato(1) <> Nothing Then
                        frmRiga.Rigo(True)
                        frmRiga.ShowDialog()

                        ' Whatever the dialog left in Dato is written back into the selected row.
                        AggiungiRiga(True, Dato)
                    End If

                End If
            Case "cmdElimina"
                If rptcRighe.RowCount <> 0 Then
                    If MsgBox("Confermi cancellazione rigo?", MsgBoxStyle.Question + vbDefaultButton2 + MsgBoxStyle.YesNo, "Cancellazione rigo") = MsgBoxResult.Yes Then
                        EliminaRiga()
                    End If
                End If
            Case "cmdEliminaQuadro"
                If rptcRighe.RowCount <> 0 Then
                    If MsgBox("Verranno cancellati tutti i righi. Continuare?", MsgBoxStyle.Question + vbDefaultButton2 + MsgBoxStyle.YesNo, "Eliminazione quadro") = MsgBoxResult.Yes Then
                        EliminaQuadro()
                    End If
                End If
            Case "Importa Elenchi da File CSV"
                frmImportaCSV.ShowDialog()
            Case "Informazioni Su..."
                Dim fAbout As frmAbout
                fAbout = New frmAbout
                fAbout.Show(Me)
            Case "Controlla Aggiornamenti"
                basModulo.ControlloAggiornamentoSito(False)

            ' Saves first so the model has an ID. Once it has one, only an information message is
            ' shown.
            Case "cmdStampaModello"
                Salva()
                If Len(lblID.Text) > 0 Then
                    MsgBox("Attenzione! Versione Beta. La versione definitiva sarà rilasciata non appena l'Agenzia delle Entrate renderà disponibile i modelli definitivi.", vbInformation, "Controllo")
                    Exit Sub
                End If

            Case "cmdExportCSV"

                If rptcRighe.RowCount <> 0 Then
                    ' Exports only when the grid has rows.
                    Call EsportaCSVJanus(rptcRighe, "Righe")
                Else
                    Exit Sub
                End If
        End Select
        Exit Sub

Errorihandler:
        If GestioneERRORE(Err.Number, Err.Description, Me.Text & " uiCommandManagerStandard_CommandClick", False) <> "N" Then
            Resume Next
        End If
    End Sub
    ''' <summary>
    ''' Double-clicking a row behaves like cmdModifica: it loads the row into Dato, opens frmRiga in
    ''' edit mode and writes the result back.
    ''' </summary>
    Private Sub rptcRighe_RowDoubleClick(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowActionEventArgs) Handles rptcRighe.RowDoubleClick
        If rptcRighe.RowCount <> 0 Then
            RiempiDati()
            If Dato(1) <> Nothing Then
                frmRiga.Rigo(True)
                frmRiga.ShowDialog()

                AggiungiRiga(True, Dato)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Values are read from the shared Dato array, indexes 1 to 6; callers pass that same array as
    ''' gDato. aModifica False appends a new DataRow, and True overwrites the selected grid row.
    ''' </summary>
    Public Sub AggiungiRiga(ByVal aModifica As Boolean, ParamArray gDato() As Object)
        On Error GoTo Errorihandler

        Dim Selezione As GridEXRow
        Dim nCampo As Integer
        Dim NomeTabella As String = ""
        If aModifica = False Then
            NomeTabella = "RIGHE"
            Dim nRow As DataRow = dsRighe.Tables(NomeTabella).NewRow()
            dsRighe.Tables(NomeTabella).Rows.Add(nRow)
            nRow.BeginEdit()
            ' The new row's number is the grid count plus one, so with 3 rows shown it gets 4.
            ' Salva renumbers all rows when saving anyway.
            nRow("PROGRESSIVO") = rptcRighe.RowCount + 1
            nRow("TIPORECORD") = Dato(1)
            nRow("CF_ISCRITTO") = Dato(2)
            nRow("TIPO_SOGGETTO") = Dato(3)
            nRow("CF_SOGG_SPESA_RIMB") = Dato(4)
            nRow("ANNO_RIMB") = Dato(5)
            nRow("SPESA_RIMB") = Dato(6)

            nRow.EndEdit()

            ' The grid is not refetched while basModulo.InsRigoDaImportazione is True, so a bulk
            ' import does not redraw the grid after every row.
            If Not (basModulo.InsRigoDaImportazione) Then rptcRighe.Refetch()

        ElseIf aModifica = True Then
            If rptcRighe.RecordCount > 0 Then
                Selezione = rptcRighe.SelectedItems(0).GetRow
                With Selezione
                    .BeginEdit()
                    ' Cell nCampo receives Dato(nCampo + 1): cell 0 gets Dato(1), cell 1 gets
                    ' Dato(2). The grid's column order must therefore match the Dato layout that
                    ' RiempiDati produces.
                    For nCampo = 0 To rptcRighe.RootTable.Columns.Count - 1
                        Selezione.Cells(nCampo).Value = Dato(nCampo + 1)
                    Next
                    .EndEdit()
                End With
                rptcRighe.Refetch()
            End If
        End If

        Exit Sub

Errorihandler:
        If GestioneERRORE(Err.Number, Err.Description, Me.Text & " AggiungiRiga", False) <> "N" Then
            Resume Next
        End If
    End Sub
    ''' <summary>
    ''' Deletes the selected grid row; because the grid is bound to dsRighe, the delete reaches the
    ''' matching DataRow. Errors from Delete itself are ignored, and the refetch then shows the
    ''' current table.
    ''' </summary>
    Private Sub EliminaRiga()
        On Error GoTo Errorihandler
        Dim Selezione As GridEXRow
        Selezione = rptcRighe.SelectedItems(0).GetRow
        On Error Resume Next
        Selezione.Delete()

        On Error GoTo Errorihandler
        rptcRighe.Refetch()

        Exit Sub

Errorihandler:
        If GestioneERRORE(Err.Number, Err.Description, Me.Text & " EliminaRiga", False) <> "N" Then
            Resume Next
        End If
    End Sub

    ''' <summary>
    ''' Keeps selecting the first row and deleting it until the grid is empty. The form is disabled
    ''' with a wait cursor while this runs.
    ''' </summary>
    Private Sub EliminaQuadro()
        On Error GoTo Errorihandler
        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False

        If rptcRighe.RowCount > 0 Then
            Do While (rptcRighe.RowCount > 0)
                ' Setting Row to 0 makes the first row the selected item, so SelectedItems(0)
                ' below always points at a row that still exists.
                rptcRighe.Row = 0
                Dim Selezione As GridEXRow = rptcRighe.SelectedItems(0).GetRow
                Selezione.Delete()
                rptcRighe.Refetch()
            Loop
        End If
        Me.Cursor = Cursors.Default
        Me.Enabled = True

        Exit Sub

Errorihandler:
        If GestioneERRORE(Err.Number, Err.Description, Me.Text & " EliminaQuadro", False) <> "N" Then
            Resume Next
        End If
    End Sub

    ''' <summary>
    ''' Sets every element of Dato, from its lower to its upper bound, to Nothing, including the
    ''' confirmation flag in index 0.
    ''' </summary>
    Private Sub SvuotaDati()
        Dim i As Integer
        For i = LBound(Dato) To UBound(Dato)
            Dato(i) = Nothing
        Next i
    End Sub

    ''' <summary>
    ''' Copies each cell of the selected row into Dato, shifted by one: cell 0 goes to Dato(1).
    ''' DBNull cells become "" so the dialog gets strings. Index 0 stays Nothing after SvuotaDati.
    ''' </summary>
    Private Sub RiempiDati()
        On Error GoTo Errorihandler

        SvuotaDati()

        Dim Selezione As GridEXRow
        Selezione = rptcRighe.SelectedItems(0).GetRow

        For nCampo As Integer = 0 To rptcRighe.RootTable.Columns.Count - 1
            If IsDBNull(Selezione.Cells(nCampo).Value) = False Then
                Dato(nCampo + 1) = Selezione.Cells(nCampo).Value
            Else
                Dato(nCampo + 1) = ""
            End If
        Next
        Exit Sub

Errorihandler:
        If GestioneERRORE(Err.Number, Err.Description, Me.Text & " RiempiDati", False) <> "N" Then
            Resume Next
        End If

    End Sub
    ''' <summary>
    ''' Saves in two steps. First it adds or updates the FRONTESPIZIO header and reads back its ID.
    ''' Then it deletes every RIGHE row with that ID and inserts the dsRighe rows again. The form is
    ''' disabled while saving.
    ''' </summary>
    Private Sub Salva()
        On Error GoTo Errorihandler
        Dim aRecordset As Recordset
        Dim i As Integer
        Dim TipoImpegno As String

        aRecordset = New Recordset
        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False

        ' TIPO_IMPEGNO is "2" only when optTIPO_IMPEGNO_2 is checked; any other state saves "1".
        If optTIPO_IMPEGNO_2.Checked = True Then
            TipoImpegno = "2"
        Else
            TipoImpegno = "1"
        End If

        ' An empty lblID means a new header, for example a new model or a substitutive copy loaded
        ' by RichiamaModelloEsistente.
        If lblID.Text = "" Then
            Call aRecordset.Open("SELECT * FROM FRONTESPIZIO", Base, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockOptimistic)
            Call aRecordset.AddNew()
        Else
            aRecordset.Open("SELECT * FROM FRONTESPIZIO WHERE ID=" & CLng(lblID.Text) & "", Base, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockOptimistic)
            ' The ID may no longer exist in FRONTESPIZIO, for example after a delete. In that case
            ' the record is added again, under a new ID that the rows below are saved with.
            If aRecordset.EOF = True Then
                lblID.Text = ""
                aRecordset.AddNew()
            End If
        End If
        aRecordset.Fields("CodiceAz").Value = CodAnaAzienda
        aRecordset.Fields("ANNO").Value = lblANNO.Text
        aRecordset.Fields("TIPOINVIO").Value = TipoModello
        aRecordset.Fields("PROTOCOLLO_SOST_ANN").Value = lblPROTOCOLLO_SOST_ANN.Text
        aRecordset.Fields("TIPO_IMPEGNO").Value = TipoImpegno
        ' Every save resets INVIATO to False, so a saved model counts as not sent.
        aRecordset.Fields("INVIATO").Value = False

        aRecordset.Update()

        If lblID.Text = "" Then
            ' The ID is read only after Update, when the database has assigned it to the new
            ' record. The row inserts below use this ID.
            lblID.Text = aRecordset.Fields("ID").Value
        End If
        aRecordset.Close()

        stbPanelLeftTempo.Visible = True
        pgbTempo.Visible = True

        'Cancello tutti i righi del modello 
        If lblID.Text <> "" Then
            ' Rows are replaced as a whole rather than matched one by one, so edits, inserts and
            ' deletions in the grid all reach the database in one pass.
            Base.Execute("DELETE * FROM RIGHE WHERE ID=" & CLng(lblID.Text))
        End If

        If rptcRighe.RowCount > 0 Then
            'salvo nuovamente tutti i righi del modello
            pgbTempo.Maximum = dsRighe.Tables("RIGHE").Rows.Count
            pgbTempo.Value = pgbTempo.Minimum
            aRecordset.Open("SELECT * FROM RIGHE", Base, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockOptimistic)
            For i = 0 To dsRighe.Tables("RIGHE").Rows.Count - 1
                Dim rowRighe As DataRow
                rowRighe = dsRighe.Tables("RIGHE").Rows(i)
                If rowRighe.RowState <> DataRowState.Deleted Then
                    aRecordset.AddNew()
                    aRecordset.Fields("ID").Value = CLng(lblID.Text)
                    aRecordset.Fields("CodiceAz").Value = CodAnaAzienda
                    ' PROGRESSIVO is the table index plus one, and deleted rows still take up an
                    ' index. For example, with rows at indexes 0, 1 and 2 where row 1 is deleted,
                    ' the saved numbers are 1 and 3.
                    aRecordset.Fields("PROGRESSIVO").Value = i + 1
                    aRecordset.Fields("TIPORECORD").Value = rowRighe.Item("TIPORECORD")
                    aRecordset.Fields("CF_ISCRITTO").Value = rowRighe.Item("CF_ISCRITTO")
                    aRecordset.Fields("TIPO_SOGGETTO").Value = rowRighe.Item("TIPO_SOGGETTO")
                    aRecordset.Fields("CF_SOGG_SPESA_RIMB").Value = rowRighe.Item("CF_SOGG_SPESA_RIMB")
                    aRecordset.Fields("ANNO_RIMB").Value = rowRighe.Item("ANNO_RIMB")
                    aRecordset.Fields("SPESA_RIMB").Value = rowRighe.Item("SPESA_RIMB")
                    aRecordset.Update()
                End If
                pgbTempo.Value = pgbTempo.Value + 1
                ' DoEvents lets the progress bar repaint during a long loop. The form is disabled,
                ' so no commands can run meanwhile.
                Application.DoEvents()
            Next i

            aRecordset.Close()
        End If

        Me.Cursor = Cursors.Default
        Me.Enabled = True
        stbPanelLeftTempo.Visible = False
        pgbTempo.Visible = False


        Exit Sub

Errorihandler:
        If GestioneERRORE(Err.Number, Err.Description, Me.Text & " Salva", False) <> "N" Then
            Resume Next
        End If
        ' Reached only when GestioneERRORE returns "N"; this restores the cursor and re-enables
        ' the form that Salva disabled.
        Me.Cursor = Cursors.Default
        Me.Enabled = True
    End Sub
    ''' <summary>
    ''' Loads the header with ID rmID and, unless the type is annulment, its rows into the grid.
    ''' With NuovoSostitutivo True, lblID stays empty, so the next Salva stores the data as a new
    ''' model instead of overwriting the loaded one.
    ''' </summary>
    Public Sub RichiamaModelloEsistente(ByVal rmID As Long, ByVal NuovoSostitutivo As Boolean)
        On Error GoTo Errorihandler

        Dim FiltroID As String
        Dim aRecordset As Recordset
        Dim aRecordsetRighe As Recordset
        FiltroID = " WHERE ID=" & rmID & ""

        aRecordset = New Recordset
        aRecordsetRighe = New Recordset

        Cursor.Current = Cursors.WaitCursor

        aRecordset.Open("SELECT * FROM FRONTESPIZIO " & FiltroID & "", Base, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockReadOnly)

        If aRecordset.EOF = False Then
            If NuovoSostitutivo = False Then
                lblID.Text = aRecordset.Fields("ID").Value
            End If

            ' Commitment type 1 is the default. A stored "1" keeps it, any other non-null value
            ' selects type 2, and a missing header leaves the default.
            optTIPO_IMPEGNO_1.Checked = True
            optTIPO_IMPEGNO_2.Checked = False

            If IsDBNull(aRecordset.Fields("TIPO_IMPEGNO").Value) = False Then
                If aRecordset.Fields("TIPO_IMPEGNO").Value = "1" Then
                    optTIPO_IMPEGNO_1.Checked = True
                    optTIPO_IMPEGNO_2.Checked = False
                Else
                    optTIPO_IMPEGNO_1.Checked = False
                    optTIPO_IMPEGNO_2.Checked = True
                End If
            End If
        End If

        aRecordset.Close()

        ' TipoModello must already be set by CreaModello. For annulment ("2") no rows are loaded
        ' and the grid stays unbound.
        If TipoModello <> "2" Then

            aRecordsetRighe.Open("SELECT * FROM RIGHE " & FiltroID & "", Base, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockReadOnly)

            ' OleDbDataAdapter.Fill accepts an ADO recordset and copies it into the table "RIGHE"
            ' of dsRighe. The grid is then bound to that table, so grid edits change dsRighe
            ' directly.
            daRighe.Fill(dsRighe, aRecordsetRighe, "RIGHE")
            rptcRighe.SetDataBinding(dsRighe, "RIGHE")

        End If

        Cursor.Current = Cursors.Default

        Exit Sub

Errorihandler:
        If GestioneERRORE(Err.Number, Err.Description, Me.Text & " RichiamaModelloEsistente", False) <> "N" Then
            Resume Next
        End If
    End Sub

    ''' <summary>
    ''' Writes the given grid through GridEXExporterQuadro to a file picked in a save dialog, with
    ''' xml as the default extension. NomeQuadro is both the proposed file name and the sheet name.
    ''' Cancelling the dialog writes nothing.
    ''' </summary>
    Public Sub EsportaCSVJanus(ByVal Lista As Janus.Windows.GridEX.GridEX, ByVal NomeQuadro As String)
        On Error GoTo Errorihandler
        Dim fileDialog As New SaveFileDialog
        Dim fileStream As FileStream
        fileDialog.FileName = NomeQuadro
        fileDialog.DefaultExt = "xml"
        fileDialog.Filter = "file dati xml|*xml"

        If fileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then

            ' Lista:
            GridEXExporterQuadro.GridEX = Lista
            'Foglio:
            GridEXExporterQuadro.SheetName = NomeQuadro

            ' FileMode.Create replaces any file of the same name. The stream is closed before the
            ' completion message is shown.
            fileStream = New FileStream(fileDialog.FileName, FileMode.Create)
            GridEXExporterQuadro.Export(fileStream)
            fileStream.Close()
            fileStream.Dispose()
            MsgBox("Esportazione terminata", MsgBoxStyle.Information, "Controllo:")
        End If
        Exit Sub

Errorihandler:
        If GestioneERRORE(Err.Number, Err.Description, Me.Text & " EsportaCSVJanus", False) <> "N" Then
            Resume Next
        End If
    End Sub
End Class
