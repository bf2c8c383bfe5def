' Edits one row held in the shared Dato array, indexes 0 to 6, as a dialog whose layout depends on
' the record type, 1 or 2. A caller runs Rigo after construction to load an existing row into the
' controls; a new row keeps the constructor defaults. OK, or Yes on the Cancel question, runs
' ControllaDati, and only if it passes does Salva copy the controls back into Dato and set Dato(0)
' before the form closes. AbilitaCambiTipoRecord switches which fields are enabled and the label
' texts, and ControllaDati reuses those label texts in its messages.
Imports ZallaFenGestioneErrore.basGestioneErrore
Imports RetteAsilo2017.basCheckCFPIVA

Public Class frmRiga

    ''' <summary>
    ''' Set by Rigo and read only there, to decide whether Dato is loaded into the controls.
    ''' </summary>
    Private Modifica As Boolean = False

    Public Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        Me.txtANNO_RIMB.Value = 2017L
        ' The designer gives cmdCancel the DialogResult Cancel, which would close the dialog
        ' whatever the answer to its question; cmdCancel_Click closes it itself.
        Me.cmdCancel.DialogResult = Windows.Forms.DialogResult.None
    End Sub

    ''' <summary>
    ''' With bModifica False nothing is loaded, so the form keeps the year 2017 set in the
    ''' constructor and the designer's radio state.
    ''' </summary>
    Public Sub Rigo(ByVal bModifica As Boolean)

        Modifica = bModifica

        If Modifica = True Then
            If Dato(1) = 1 Then
                optTIPORECORD_1.Checked = True
                optTIPORECORD_2.Checked = False
            ElseIf Dato(1) = 2 Then
                optTIPORECORD_1.Checked = False
                optTIPORECORD_2.Checked = True
            End If
            ' Called directly because assigning Checked raises CheckedChanged only when the value
            ' actually changes, so an already checked button would leave the layout unset; a
            ' Dato(1) other than 1 or 2 changes neither radios nor layout.
            AbilitaCambiTipoRecord(Dato(1))
            Me.txtCF_ISCRITTO.Text = Dato(2)
            Me.cmbTIPO_SOGGETTO.SelectedValue = Dato(3)
            Me.txtCF_SOGG_SPESA_RIMB.Text = Dato(4)
            Me.txtANNO_RIMB.Value = Dato(5)
            Me.txtSPESA_RIMB.Value = Dato(6)
        End If

    End Sub

    ''' <summary>
    ''' On failed validation the form stays open, with focus left on the field ControllaDati
    ''' rejected.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        If ControllaDati() = True Then
            Salva()
            Me.Close()
            Me.Dispose()
        End If
    End Sub

    Private Sub Salva()
        ' Salva sets Dato(0) and the No branch of cmdCancel_Click clears it, so after the form
        ' closes Dato(0) shows whether the row was saved.
        Dato(0) = "1"
        If optTIPORECORD_1.Checked = True Then
            Dato(1) = 1
        Else
            Dato(1) = 2
        End If
        Dato(2) = Me.txtCF_ISCRITTO.Text

        ' Type 2 disables the combo, so its row is stored with subject type 0 rather than a stale
        ' selection.
        Dato(3) = 0
        If Me.cmbTIPO_SOGGETTO.Enabled = True Then
            Dato(3) = Me.cmbTIPO_SOGGETTO.SelectedValue
        End If
        Dato(4) = Me.txtCF_SOGG_SPESA_RIMB.Text
        ' Stored for both types; for type 1 the field is disabled, so this is whatever it held,
        ' 2017 by default.
        Dato(5) = Me.txtANNO_RIMB.Value
        Dato(6) = Me.txtSPESA_RIMB.Value
    End Sub

    ''' <summary>
    ''' Checks run in a fixed order and stop at the first failure. Format errors in a fiscal code
    ''' can be forced with Yes, with No as the default button; empty required fields cannot.
    ''' </summary>
    Private Function ControllaDati() As Boolean
        ' On any runtime error the handler at errControllaDati decides whether to resume after the
        ' failing statement or leave the function.
        On Error GoTo errControllaDati

        ControllaDati = True

        If Trim(Me.txtCF_ISCRITTO.Text) = "" Then
            MsgBox("Campo 'Codice Fiscale dell'iscritto' obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")
            Me.txtCF_ISCRITTO.Focus()
            ControllaDati = False
            Exit Function
        End If
        If Trim(Me.txtCF_ISCRITTO.Text) <> "" Then
            If CheckCodFiscale(Me.txtCF_ISCRITTO.Text) = False Then
                If MsgBox("Campo 'Codice Fiscale dell'iscritto' formalmente errato. Forzatura?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Controllo") = vbNo Then
                    Me.txtCF_ISCRITTO.Focus()
                    ControllaDati = False
                    Exit Function
                End If
            End If
        End If

        If Me.optTIPORECORD_1.Checked = True Then
            ' For type 1 the payer's code is checked only when subject type 0 is selected; any
            ' other selection skips both checks.
            If Me.cmbTIPO_SOGGETTO.SelectedValue = 0 Then
                If Trim(Me.txtCF_SOGG_SPESA_RIMB.Text) = "" Then
                    MsgBox("Campo '" & Me.lblCF_SOGG_SPESA_RIMB.Text & "' obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")
                    Me.txtCF_SOGG_SPESA_RIMB.Focus()
                    ControllaDati = False
                    Exit Function
                End If
                If Trim(Me.txtCF_SOGG_SPESA_RIMB.Text) <> "" Then
                    If CheckCodFiscale(Me.txtCF_SOGG_SPESA_RIMB.Text) = False Then
                        If MsgBox("Campo '" & Me.lblCF_SOGG_SPESA_RIMB.Text & "' formalmente errato. Forzatura?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Controllo") = vbNo Then
                            Me.txtCF_SOGG_SPESA_RIMB.Focus()
                            ControllaDati = False
                            Exit Function
                        End If
                    End If
                End If
            End If
        Else
            If Trim(Me.txtCF_SOGG_SPESA_RIMB.Text) = "" Then
                MsgBox("Campo '" & Me.lblCF_SOGG_SPESA_RIMB.Text & "' obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")
                Me.txtCF_SOGG_SPESA_RIMB.Focus()
                ControllaDati = False
                Exit Function
            End If
            If Trim(Me.txtCF_SOGG_SPESA_RIMB.Text) <> "" Then
                If CheckCodFiscale(Me.txtCF_SOGG_SPESA_RIMB.Text) = False Then
                    If MsgBox("Campo '" & Me.lblCF_SOGG_SPESA_RIMB.Text & "' formalmente errato. Forzatura?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Controllo") = vbNo Then
                        Me.txtCF_SOGG_SPESA_RIMB.Focus()
                        ControllaDati = False
                        Exit Function
                    End If
                End If
            End If

            ' Only type 2 enables the year, so only there is it bounded: 2018 shows the message,
            ' focuses the year and returns False, while 2017 passes.
            If Me.txtANNO_RIMB.Value > 2017 Then
                MsgBox("Il campo '" & Me.lblANNO_RIMB.Text & "' non può essere superiore al " & 2017, MsgBoxStyle.Exclamation, "Controllo")
                Me.txtANNO_RIMB.Focus()
                ControllaDati = False
                Exit Function
            End If

        End If

        ' Applies to both record types; only an exact zero is rejected here.
        If Me.txtSPESA_RIMB.Value = 0 Then
            MsgBox("Campo '" & Me.lblSPESA_RIMB.Text & "' obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")
            Me.txtSPESA_RIMB.Focus()
            ControllaDati = False
            Exit Function
        End If

        Exit Function
errControllaDati:
        ' Unless GestioneERRORE returns "N", Resume Next continues with the statement after the
        ' failing one; otherwise the function exits with the value ControllaDati holds at that
        ' moment.
        If GestioneERRORE(Err.Number, Err.Description, Me.Text & " ControllaDati", False) <> "N" Then
            Resume Next
        End If
        Exit Function
    End Function


    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Yes saves only if validation passes, and on failure the form stays open.
        Select Case MsgBox("Salvare prima di uscire?", MsgBoxStyle.Question + MsgBoxStyle.YesNoCancel, Me.Text)
            Case MsgBoxResult.No
                Dato(0) = ""
                Me.Close()
                Me.Dispose()
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Case MsgBoxResult.Yes
                If ControllaDati() = True Then
                    Salva()
                    Me.Close()
                    Me.Dispose()
                End If
            Case Else
                ' Cancel stays on the form to go on editing.
                Me.DialogResult = Windows.Forms.DialogResult.None
        End Select
    End Sub


    ''' <summary>
    ''' Both buttons share this handler, so one click raises it twice, once for each button; it
    ''' reads the Checked states rather than sender, so each call applies the same layout.
    ''' </summary>
    Private Sub optTIPORECORD_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optTIPORECORD_1.CheckedChanged, optTIPORECORD_2.CheckedChanged
        If optTIPORECORD_1.Checked Then
            AbilitaCambiTipoRecord(1)
        End If
        If optTIPORECORD_2.Checked Then
            AbilitaCambiTipoRecord(2)
        End If
    End Sub

    ''' <summary>
    ''' Type 1 enables the subject type and disables the year; type 2 does the reverse. Any other
    ''' value changes nothing.
    ''' </summary>
    Private Sub AbilitaCambiTipoRecord(ByVal Tipo As Integer)
        If Tipo = 1 Then
            Me.cmbTIPO_SOGGETTO.Enabled = True
            Me.lblCF_SOGG_SPESA_RIMB.Text = "Codice fiscale del soggetto che ha sostenuto la spesa (solo persona fisica):"
            Me.txtANNO_RIMB.Enabled = False
            Me.lblSPESA_RIMB.Text = "Spese sostenute nell'anno " & 2017 & ":"
        ElseIf Tipo = 2 Then
            Me.cmbTIPO_SOGGETTO.Enabled = False
            Me.lblCF_SOGG_SPESA_RIMB.Text = "Codice fiscale del soggetto che ha ottenuto il rimborso (solo persona fisica):"
            Me.txtANNO_RIMB.Enabled = True
            Me.lblSPESA_RIMB.Text = "Importo del rimborso riferito a spese sostenute per rette per la frequenza dell'asilo nido:"
        End If
    End Sub
End Class
