' Lists the companies in the AZIENDE table in a grid and routes the user from there to other
' forms: opening a selected company, creating a new one, deleting one, or going to telematic
' sending. The shared CodAnaAzienda value is set to the chosen CodiceAz, or cleared to empty for a
' new company, before frmGestioneModello is shown. Every navigation path shows the next form and
' then closes and disposes this one. The Load handler fills the grid, and that load also enables
' or disables the buttons that need an existing company.
Imports System.Math
Public Class frmInputAzienda
    Private Sub frmInputAzienda_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ControlloAggiornamentoSito(True)
        CaricaListaAziende()
    End Sub
    ''' <summary>
    ''' Fills the grid with one row per company. Column 0 holds CF, column 1 holds RS, COGNOME and
    ''' NOME joined by spaces, and column 2 holds CodiceAz; null fields become empty strings. The
    ''' form is disabled and shows a wait cursor while the rows load.
    ''' </summary>
    Private Sub CaricaListaAziende()
        On Error GoTo errori

        'carica nella listbox Lista le aziende prese dalla tabella Azienda 
        Dim rsAzienda As New ADODB.Recordset
        Dim r As Janus.Windows.GridEX.GridEXRow
        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False
        Dim strSQL As String

        rptcLista.ClearItems()
        strSQL = "SELECT * FROM AZIENDE Order by CF"
        rsAzienda.Open(strSQL, Base, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockReadOnly)
        'vedo se la tabella azienda è piena 
        If (Not rsAzienda.EOF) Then

            cmdGestioneIntrastat.Enabled = True
            cmdEliminaAzienda.Enabled = True
            cmdTelematico.Enabled = True
        Else

            cmdGestioneIntrastat.Enabled = False
            cmdEliminaAzienda.Enabled = False
            cmdTelematico.Enabled = False
        End If

        Do While Not rsAzienda.EOF

            r = rptcLista.AddItem()
            r.BeginEdit()
            If Not IsDBNull(rsAzienda!CF.Value) Then
                r.Cells(0).Value = rsAzienda!CF.Value
            Else
                r.Cells(0).Value = ""
            End If
            If Not IsDBNull(rsAzienda!RS.Value) Then
                r.Cells(1).Value = rsAzienda!RS.Value
            Else
                r.Cells(1).Value = ""
            End If
            ' Trim drops the leading space left by an empty RS; for example, an empty RS, COGNOME
            ' "A" and NOME "B" give "A B".
            If Not IsDBNull(rsAzienda!COGNOME.Value) Then
                r.Cells(1).Value = Trim(r.Cells(1).Value & " " & rsAzienda!COGNOME.Value)
            End If
            If Not IsDBNull(rsAzienda!NOME.Value) Then
                r.Cells(1).Value = Trim(r.Cells(1).Value & " " & rsAzienda!NOME.Value)
            End If
            If Not IsDBNull(rsAzienda!CodiceAz.Value) Then
                r.Cells(2).Value = rsAzienda!CodiceAz.Value
            Else
                r.Cells(2).Value = ""
            End If
            r.EndEdit()
            rsAzienda.MoveNext()
        Loop
        rsAzienda.Close()

        ' Selecting the first row gives the handlers that read SelectedItems(0) a current item
        ' right after loading.
        If rptcLista.RowCount > 0 Then
            rptcLista.Row = 0
        End If

        Me.Cursor = Cursors.Default
        Me.Enabled = True
        Exit Sub
errori:
        ' When GestioneErrore returns "N", execution resumes at the statement after the one that
        ' failed.
        If GestioneErrore(Err.Number, Err.Description, Me.Text & " CaricaListaAziende", False) = "N" Then
            Resume Next
        End If
    End Sub

    Private Sub rptcLista_RowDoubleClick(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowActionEventArgs) Handles _
        rptcLista.RowDoubleClick
        ' Column 2 holds CodiceAz, so the double-clicked company's code becomes the shared
        ' CodAnaAzienda before the next form opens.
        CodAnaAzienda = e.Row.Cells(2).Value
        frmGestioneModello.Show()
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub cmdCreaNuova_Click( sender As Object,  e As EventArgs) Handles cmdCreaNuova.Click
        Dim rsCODICEAZIENDA As New ADODB.Recordset()

        rsCODICEAZIENDA.Open("SELECT CodiceAz FROM AZIENDE", Base, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockReadOnly)
        ' If at least one company already exists and VersioneMultiaziendale returns False,
        ' creation stops here; with an empty table, a first company can always be created.
        If Not rsCODICEAZIENDA.EOF Then
            If VersioneMultiaziendale() = False Then
                rsCODICEAZIENDA.Close()
                Exit Sub
            End If
        End If

        rsCODICEAZIENDA.Close()
        ' Cleared to empty, unlike the open paths, which set it to an existing code.
        CodAnaAzienda = ""
        frmGestioneModello.Show()
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub cmdAnnulla_Click( sender As Object,  e As EventArgs) Handles cmdAnnulla.Click

        'Fine del programma
        Base.Close()
        End
    End Sub

    Private Sub cmdGestioneIntrastat_Click(sender As Object, e As EventArgs) Handles cmdGestioneIntrastat.Click
        Dim r As Janus.Windows.GridEX.GridEXRow

        ' Reads the first selected row, which the load routine sets after filling a non-empty
        ' grid.
        r = rptcLista.SelectedItems(0).GetRow
        CodAnaAzienda = r.Cells(2).Value
        frmGestioneModello.Show()

        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub cmdEliminaAzienda_Click( sender As Object,  e As EventArgs) Handles cmdEliminaAzienda.Click
        ' Does nothing when the grid is empty, since there would be no selected row to read.
        If rptcLista.RecordCount > 0 Then
            Dim r As Janus.Windows.GridEX.GridEXRow
            Dim CodiceAz As String = ""
            Dim rs As String = ""
            r = rptcLista.SelectedItems(0).GetRow
            CodiceAz = r.Cells(2).Value
            rs = r.Cells(1).Value

            If MsgBox("Attenzione! Eliminando l'azienda " + rs + " verranno eliminati anche tutti i suoi modelli. Confermi?", vbQuestion + vbYesNo + vbDefaultButton2, "Eliminazione archivio azienda") = vbYes Then
                Me.Cursor = Cursors.WaitCursor
                ' Doubles single quotes so the code fits inside an SQL string literal; for
                ' example, O'K becomes O''K.
                Dim CodiceAzSql As String = Replace(CodiceAz, "'", "''")
                ' Removes the company's FRONTESPIZIO and RIGHE records before its AZIENDE row,
                ' then reloads the list so the grid and button states reflect the deletion.
                Base.Execute("DELETE * FROM FRONTESPIZIO WHERE CodiceAz='" + CodiceAzSql + "'")
                Base.Execute("DELETE * FROM RIGHE WHERE CodiceAz='" + CodiceAzSql + "'")
                Base.Execute("DELETE * FROM AZIENDE WHERE CodiceAz='" + CodiceAzSql + "'")
                Call CaricaListaAziende()
                Me.Cursor = Cursors.Default
            End If
        End If

    End Sub

    Private Sub cmdTelematico_Click( sender As Object,  e As EventArgs) Handles cmdTelematico.Click

        frmInvioTelematico.Show()
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub cmdHelp_Click( sender As Object,  e As EventArgs) Handles cmdHelp.Click
        Call basModulo.ApriLink("https://www.softwarehouse.example/prodotti/retteasili/manuale.aspx")
    End Sub

    Private Sub cmdFaq_Click( sender As Object,  e As EventArgs) Handles cmdFaq.Click
        Call basModulo.ApriLink("https://www.softwarehouse.example/prodotti/retteasili/faq.aspx")
    End Sub

    Private Sub cmdCSV_Click(sender As Object, e As EventArgs) Handles cmdCSV.Click
        ' Hides two controls on the import form before opening it modally, so this form stays open
        ' and waits until the dialog closes.
        frmImportaCSV.chkIntestazioneSuPrimaRigaCSV.Visible = False
        frmImportaCSV.cmdImporta.Visible = False
        frmImportaCSV.ShowDialog()

    End Sub

    Private Sub cmdIstruzioni_Ministeriali_Click(sender As Object, e As EventArgs) Handles cmdIstruzioni_Ministeriali.Click
        ' Builds the PDF path in the Modelli\Pagine folder under the directory that contains
        ' CartellaDtb.
        Dim CartellaApplicazione As String = System.IO.Path.GetDirectoryName(CartellaDtb) + "\Modelli\Pagine\"

        Call basModulo.ApriLink(CartellaApplicazione + "Istruzioni+al+modello+polivalente.pdf")
    End Sub
End Class
