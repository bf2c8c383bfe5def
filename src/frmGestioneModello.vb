''' <summary>
''' Edits the registry data of one subject, a natural person or an entity, keyed by the shared
''' CodAnaAzienda code, and decides which form opens after it. On load the AZIENDE row for that code
''' fills the fields, and the person/entity options enable one group of fields or the other.
''' cmdModello validates with ControllaDati, saves with SalvaDatiAnagrafici, looks up the
''' FRONTESPIZIO row for the chosen submission type, prepares frmModello and sets frmDaAprire. The
''' FormClosing handler reads frmDaAprire to choose between saving and returning to frmInputAzienda
''' or showing frmModello, so frmDaAprire must be set before Close is called.
''' </summary>
Public Class frmGestioneModello
    ''' <summary>
    ''' The default value sends any close not started by cmdModello (the window's close button,
    ''' cmdCambioAzienda) back to frmInputAzienda; only cmdModello switches it to "frmModello".
    ''' </summary>
    Private frmDaAprire As String = "frmInputAzienda"

    Private Sub frmGestioneModello_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If frmDaAprire = "frmInputAzienda" Then
            ' With no code yet the user is asked whether to save; a Yes with data that fail
            ' ControllaDati cancels the close. With a code already set, the data are saved without
            ' asking and without validation.
            If CodAnaAzienda = "" Then
                If MsgBox("Salvare i dati anagrafici inseriti?", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
                    If ControllaDati() = True Then
                        SalvaDatiAnagrafici()
                    Else
                        ' Cancel keeps the form open, and Exit Sub skips showing the next form and
                        ' the Dispose below.
                        e.Cancel = True
                        Exit Sub
                    End If
                End If
            Else
                SalvaDatiAnagrafici()
            End If

            frmInputAzienda.Show()
        ElseIf frmDaAprire = "frmModello" Then
            ' Nothing is saved on this path because cmdModello has already validated and saved
            ' before setting frmDaAprire.
            frmModello.Show()
        End If

        Me.Dispose()
    End Sub

    Private Sub SalvaDatiAnagrafici()
        ' Sex starts as "M" and becomes "F" only if the female option is checked; for an entity it
        ' is forced to empty whatever the sex options show. Example: entity with optSessoF checked
        ' saves "".
        Dim Sesso As String = "M"

        If optSessoF.Checked = True Then
            Sesso = "F"
        End If

        If optPersona2.Checked = True Then
            Sesso = ""
        End If

        ' optPersona1.Checked is stored as the person flag that the load reads back from the
        ' Persona column. If the combo has no selected value, CInt of Nothing gives 0.
        SalvaAZIENDE(txtCF.Text, optPersona1.Checked, txtCOGNOME.Text, txtNOME.Text, Sesso, txtDATANASCITA.Text, txtCOMUNENASCITA.Text, txtPRNASCITA.Text, txtRS.Text, txtCOMUNE.Text, txtPR.Text, txtINTERMEDIARIOCF.Text, CInt(cmbTIPOSOGGETTO.SelectedValue), txtEMAIL.Text)
    End Sub

    ''' <summary>
    ''' Binds CodiceAz as the only positional parameter (wide string, size 255) on the shared Base
    ''' connection, so each caller's SQL carries exactly one "?" placeholder, for the code.
    ''' </summary>
    Private Function CreaComando(ByVal Sql As String, ByVal CodiceAz As String) As ADODB.Command
        Dim cmd As New ADODB.Command

        cmd.ActiveConnection = Base
        cmd.CommandText = Sql
        cmd.Parameters.Append(cmd.CreateParameter("CodiceAz", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, 255, CodiceAz))

        Return cmd
    End Function

    Private Sub frmGestioneModello_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' On any error control jumps to the handler, which can resume at the statement after the
        ' failing one, so the remaining fields still load.
        On Error GoTo Errorihandler

        Dim rsAzienda As New ADODB.Recordset

        ' An empty code means a new subject, so the fields keep their designer defaults.
        If CodAnaAzienda <> "" Then
            With rsAzienda
                ' A forward-only, read-only cursor is enough because only the first row is read,
                ' once.
                .Open(CreaComando("SELECT * FROM AZIENDE WHERE CodiceAz=?", CodAnaAzienda), , ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)

                If Not .EOF Then
                    If IsDBNull(.Fields("CF").Value) = False Then txtCF.Text = .Fields("CF").Value

                    If IsDBNull(.Fields("Persona").Value) = False Then
                        ' True loads the person fields (surname, name, sex, birth data); False
                        ' loads the entity fields RS, COMUNE, PR. Checking the option also fires
                        ' optPersona_CheckedChanged, which enables the matching group.
                        If .Fields("Persona").Value = True Then
                            optPersona1.Checked = True

                            If IsDBNull(.Fields("COGNOME").Value) = False Then
                                txtCOGNOME.Text = .Fields("COGNOME").Value
                            End If

                            If IsDBNull(.Fields("NOME").Value) = False Then
                                txtNOME.Text = .Fields("NOME").Value
                            End If

                            If IsDBNull(.Fields("SESSO").Value) = False Then
                                ' Any non-null value other than "M" selects female.
                                If .Fields("SESSO").Value = "M" Then
                                    optSessoM.Checked = True
                                Else
                                    optSessoF.Checked = True
                                End If
                            End If
                            If IsDBNull(.Fields("DATANASCITA").Value) = False Then
                                txtDATANASCITA.Text = .Fields("DATANASCITA").Value
                            End If

                            If IsDBNull(.Fields("COMUNENASCITA").Value) = False Then
                                txtCOMUNENASCITA.Text = .Fields("COMUNENASCITA").Value
                            End If

                            If IsDBNull(.Fields("PROVINCIANASCITA").Value) = False Then
                                txtPRNASCITA.Text = .Fields("PROVINCIANASCITA").Value
                            End If
                        Else
                            optPersona2.Checked = True

                            If IsDBNull(.Fields("RS").Value) = False Then
                                txtRS.Text = .Fields("RS").Value
                            End If

                            If IsDBNull(.Fields("COMUNE").Value) = False Then
                                txtCOMUNE.Text = .Fields("COMUNE").Value
                            End If

                            If IsDBNull(.Fields("PR").Value) = False Then
                                txtPR.Text = .Fields("PR").Value
                            End If
                        End If
                    End If

                    ' These three fields are loaded for both kinds of subject.
                    If IsDBNull(.Fields("INTERMEDIARIOCF").Value) = False Then txtINTERMEDIARIOCF.Text = .Fields("INTERMEDIARIOCF").Value
                    ' Assigning SelectedValue selects the combo item whose value equals the stored
                    ' TIPOSOGGETTO.
                    If IsDBNull(.Fields("TIPOSOGGETTO").Value) = False Then cmbTIPOSOGGETTO.SelectedValue = .Fields("TIPOSOGGETTO").Value
                    If IsDBNull(.Fields("EMAIL").Value) = False Then txtEMAIL.Text = .Fields("EMAIL").Value
                End If

                .Close()
            End With
        End If

        Exit Sub
Errorihandler:
        ' Any result other than "N" resumes at the next statement; "N" ends the load at this
        ' point.
        If GestioneERRORE(Err.Number, Err.Description, Me.Text & " EseguiProgramma", False) <> "N" Then
            Resume Next
        End If
    End Sub

    ''' <summary>
    ''' Both options share this handler, which fires on checking and on unchecking; each run enables
    ''' person fields exactly when optPersona1 is checked and entity fields exactly when optPersona2
    ''' is.
    ''' </summary>
    Private Sub optPersona_CheckedChanged(sender As Object, e As EventArgs) Handles optPersona1.CheckedChanged, optPersona2.CheckedChanged
        txtCOGNOME.Enabled = optPersona1.Checked
        txtNOME.Enabled = optPersona1.Checked
        txtCOMUNENASCITA.Enabled = optPersona1.Checked
        txtPRNASCITA.Enabled = optPersona1.Checked
        optSessoM.Enabled = optPersona1.Checked
        optSessoF.Enabled = optPersona1.Checked
        txtDATANASCITA.Enabled = optPersona1.Checked

        txtRS.Enabled = optPersona2.Checked
        txtCOMUNE.Enabled = optPersona2.Checked
        txtPR.Enabled = optPersona2.Checked
    End Sub

    ''' <summary>
    ''' Returns True unless a check fails. Checks run in order and stop at the first failure,
    ''' focusing the offending control. Missing mandatory fields only warn; formally wrong codes
    ''' offer to force, and No, the default button, fails.
    ''' </summary>
    Private Function ControllaDati() As Boolean

        ControllaDati = True

        If Trim(txtCF.Text) = "" Then
            MsgBox("Campo codice fiscale obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")

            txtCF.Focus()
            ControllaDati = False
        Else
            ' A purely numeric code is checked as an Italian VAT number, anything else as a tax
            ' code.
            If IsNumeric(txtCF.Text) Then
                If CheckPartitaIVA(txtCF.Text, "IT") = False Then
                    If MsgBox("Campo 'codice fiscale' formalmente errato. Forzatura?", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, "Controllo") = MsgBoxResult.No Then
                        txtCF.Focus()
                        ControllaDati = False
                        Exit Function
                    End If
                End If
            Else
                If CheckCodFiscale(txtCF.Text) = False Then
                    If MsgBox("Campo 'codice fiscale' formalmente errato. Forzatura?", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, "Controllo") = MsgBoxResult.No Then
                        txtCF.Focus()
                        ControllaDati = False
                        Exit Function
                    End If
                End If
            End If

            ' An empty subject type passes only if the user confirms.
            If cmbTIPOSOGGETTO.Text = "" Then
                If MsgBox("Campo 'tipo soggetto' obblicatorio. Continuare?", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, "Controllo") = MsgBoxResult.No Then
                    cmbTIPOSOGGETTO.Focus()
                    ControllaDati = False
                    Exit Function
                End If
            End If

            If optPersona1.Checked = True Then
                If Trim(txtCOGNOME.Text) = "" Then
                    MsgBox("Cognome obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")

                    txtCOGNOME.Focus()
                    ControllaDati = False
                    Exit Function
                End If

                If Trim(txtNOME.Text) = "" Then
                    MsgBox("Campo nome obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")

                    txtNOME.Focus()
                    ControllaDati = False
                    Exit Function
                End If

                If Trim(txtDATANASCITA.Text) = "" Then
                    MsgBox("Data di nascita obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")

                    txtDATANASCITA.Focus()
                    ControllaDati = False
                    Exit Function
                End If

                If Trim(txtCOMUNENASCITA.Text) = "" Then
                    MsgBox("Comune di nascita obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")

                    txtCOMUNENASCITA.Focus()
                    ControllaDati = False
                    Exit Function
                End If

                ' After a person passes, the entity fields are cleared so the save stores only the
                ' person's data; the entity branch below clears the person fields the same way.
                txtRS.Text = ""
                txtCOMUNE.Text = ""
                txtPR.Text = ""
            Else
                If Trim(txtRS.Text) = "" Then
                    MsgBox("Denominazione/Ragione Sociale obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")

                    txtRS.Focus()
                    ControllaDati = False
                    Exit Function
                End If

                If Trim(txtCOMUNE.Text) = "" Then
                    MsgBox("Comune obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")

                    txtCOMUNE.Focus()
                    ControllaDati = False
                    Exit Function
                End If

                If Trim(txtPR.Text) = "" Then
                    MsgBox("Provincia obbligatoria.", MsgBoxStyle.Exclamation, "Controllo")

                    txtPR.Focus()
                    ControllaDati = False
                    Exit Function
                End If

                txtCOGNOME.Text = ""
                txtNOME.Text = ""
                txtDATANASCITA.Text = ""
                txtCOMUNENASCITA.Text = ""
                txtPRNASCITA.Text = ""
            End If

            ' The intermediary code is optional and validated only when not blank, with the same
            ' numeric/alphanumeric split as the main code.
            If Trim(txtINTERMEDIARIOCF.Text) <> "" Then
                If IsNumeric(txtINTERMEDIARIOCF.Text) Then
                    If CheckPartitaIVA(txtINTERMEDIARIOCF.Text, "IT") = False Then
                        If MsgBox("Campo 'codice fiscale del delegato' formalmente errato. Forzatura?", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, "Controllo") = MsgBoxResult.No Then
                            txtINTERMEDIARIOCF.Focus()
                            ControllaDati = False
                            Exit Function
                        End If
                    End If
                Else
                    If CheckCodFiscale(txtINTERMEDIARIOCF.Text) = False Then
                        If MsgBox("Campo 'codice fiscale del delegato' formalmente errato. Forzatura?", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, "Controllo") = MsgBoxResult.No Then
                            txtINTERMEDIARIOCF.Focus()
                            ControllaDati = False
                            Exit Function
                        End If
                    End If
                End If
            End If

            ' For types 1 and 2 the protocol needs exactly 17 characters. Example: the "0" put
            ' there by optTipoInvio_CheckedChanged has length 1 and fails.
            If optTipoInvio_0.Checked = False Then
                If Len(txtPROTOCOLLO_SOST_ANN.Text) <> 17 Then
                    MsgBox("Campo protocollo telematico non corretto. Previsti 17 caratteri.", MsgBoxStyle.Exclamation, "Controllo")

                    txtPROTOCOLLO_SOST_ANN.Focus()
                    ControllaDati = False
                    Exit Function
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Validates and saves, then prepares frmModello either as a new model or from the existing
    ''' frontispiece of this code and type, and closes toward it.
    ''' </summary>
    Private Sub cmdModello_Click(sender As Object, e As EventArgs) Handles cmdModello.Click
        Dim rsF As New ADODB.Recordset
        ' If no option is checked the type stays "0"; a later checked option overrides an earlier
        ' one.
        Dim TipoInvio As String = "0"

        If ControllaDati() = True Then
            SalvaDatiAnagrafici()

            If optTipoInvio_0.Checked = True Then
                TipoInvio = "0"
            End If

            If optTipoInvio_1.Checked = True Then
                TipoInvio = "1"
            End If

            If optTipoInvio_2.Checked = True Then
                TipoInvio = "2"
            End If

            With rsF
                .Open(CreaComando("SELECT * FROM [FRONTESPIZIO] WHERE CodiceAz=? AND TIPOINVIO='" & TipoInvio & "'", CodAnaAzienda), , ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockReadOnly)

                ' The shared ModelloNuovo records whether this code has no frontispiece of this
                ' type yet.
                ModelloNuovo = .EOF

                If ModelloNuovo = True Then
                    '*** CREO MODELLO
                    .Close()

                    frmModello.CreaModello(TipoInvio, txtPROTOCOLLO_SOST_ANN.Text, "", "")

                    ' A new type 1 or 2 model is loaded with the ID of the type 0 frontispiece if
                    ' one exists, otherwise 0, passing True in both cases; a new type 0 gets 0 and
                    ' False.
                    If TipoInvio <> "0" Then
                        Dim rsInvioOriginale As New ADODB.Recordset

                        With rsInvioOriginale
                            .Open(CreaComando("SELECT * FROM [FRONTESPIZIO] WHERE CodiceAz=? AND TIPOINVIO='0'", CodAnaAzienda), , ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockReadOnly)

                            If Not .EOF Then
                                frmModello.RichiamaModelloEsistente(.Fields("ID").Value, True)
                            Else
                                frmModello.RichiamaModelloEsistente(0, True)
                            End If

                            .Close()
                        End With
                    Else
                        frmModello.RichiamaModelloEsistente(0, False)
                    End If

                    ' Must be set before Close so FormClosing shows frmModello instead of
                    ' returning to frmInputAzienda.
                    frmDaAprire = "frmModello"
                    Me.Close()
                    Me.Dispose()
                Else
                    ' The stored protocol replaces the typed one before CreaModello, then the
                    ' existing ID is loaded with False.
                    If IsDBNull(.Fields("PROTOCOLLO_SOST_ANN").Value) = False Then
                        txtPROTOCOLLO_SOST_ANN.Text = .Fields("PROTOCOLLO_SOST_ANN").Value
                    End If

                    frmModello.CreaModello(TipoInvio, txtPROTOCOLLO_SOST_ANN.Text, "", "")
                    frmModello.RichiamaModelloEsistente(.Fields("ID").Value, False)

                    frmDaAprire = "frmModello"
                    .Close()
                    Me.Close()
                    Me.Dispose()
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Closes with the default frmDaAprire, so FormClosing saves or asks and reopens
    ''' frmInputAzienda.
    ''' </summary>
    Private Sub cmdCambioAzienda_Click(sender As Object, e As EventArgs) Handles cmdCambioAzienda.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Fires for both the unchecked and the checked option, so one switch runs it twice; the second
    ''' run sees the final state.
    ''' </summary>
    Private Sub optTipoInvio_CheckedChanged(sender As Object, e As EventArgs) Handles optTipoInvio_0.CheckedChanged, optTipoInvio_1.CheckedChanged, optTipoInvio_2.CheckedChanged
        Dim rsF As New ADODB.Recordset
        Dim TipoInvio As String = "0"

        ' Each change resets the protocol to "0"; for type 1 or 2 the stored protocol then
        ' replaces it if a frontispiece exists.
        txtPROTOCOLLO_SOST_ANN.Text = 0

        ' The protocol and its label are editable only for types 1 and 2.
        Label15.Enabled = Not (optTipoInvio_0.Checked)
        txtPROTOCOLLO_SOST_ANN.Enabled = Not (optTipoInvio_0.Checked)

        If optTipoInvio_0.Checked = True Then
            TipoInvio = "0"
        End If

        If optTipoInvio_1.Checked = True Then
            TipoInvio = "1"
        End If

        If optTipoInvio_2.Checked = True Then
            TipoInvio = "2"
        End If

        If TipoInvio <> "0" Then
            With rsF
                .Open(CreaComando("SELECT * FROM [FRONTESPIZIO] WHERE CodiceAz=? AND TIPOINVIO='" & TipoInvio & "'", CodAnaAzienda), , ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockReadOnly)

                If Not .EOF Then
                    If IsDBNull(.Fields("PROTOCOLLO_SOST_ANN").Value) = False Then
                        txtPROTOCOLLO_SOST_ANN.Text = .Fields("PROTOCOLLO_SOST_ANN").Value
                    End If
                End If

                .Close()
            End With
        End If
    End Sub

    ''' <summary>
    ''' Text that IsDate cannot parse is cleared, so ControllaDati then reports the birth date as
    ''' missing instead of saving it.
    ''' </summary>
    Private Sub txtDATA_LostFocus(sender As Object, e As EventArgs) Handles txtDATANASCITA.LostFocus
        Select Case CType(sender, Janus.Windows.GridEX.EditControls.MaskedEditBox).Name
            Case "txtDATANASCITA"
                If IsDate(txtDATANASCITA.Text) = False Then
                    txtDATANASCITA.Text = ""
                End If
        End Select
    End Sub
End Class
