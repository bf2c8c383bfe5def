<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' What every test starts from: a new data file opened behind the licence check as frmStart opens
''' it, and answers to the message boxes and dialogs that the forms open.
''' </summary>
Friend Module Ambiente
    ' The texts of the message boxes shown, in order.
    Friend Messaggi As New List(Of String)
    Friend Cartella As String
    Friend ReadOnly Versione As String = IO.Path.Combine(IO.Path.GetTempPath(), "RetteAsilo2017.Tests.versione.txt")
    Private Risposte As New Queue(Of DialogResult)
    Private Azioni As New List(Of KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form)))
    Private WithEvents Risponditore As Timer

    Friend Sub NuovoArchivio()
        ' As frmStart sets it before the licence check.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("it-IT")
        ' My.Application.Info describes the entry assembly: the program's, as when it runs.
        GetType(ApplicationServices.ApplicationBase).GetField("m_AssemblyInfo", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(MyProject.Application, New ApplicationServices.AssemblyInfo(GetType(frmStart).Assembly))
        For Each f As Form In New List(Of Form)(Application.OpenForms.Cast(Of Form))
            f.Dispose()
        Next
        Try
            Base.Close()
        Catch
        End Try
        Cartella = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(Cartella)
        CartellaDtb = IO.Path.Combine(Cartella, "Dati2017.mdb")
        IO.File.WriteAllBytes(CartellaDtb, New Byte() {})
        ' The update check on the declarant list finds the program's own version. The setting
        ' keeps one value: Mono may read a setting back before its new value is stored.
        IO.File.WriteAllText(Versione, MyProject.Application.Info.Version.ToString())
        SaveSetting("RetteAsili2017", "Costanti", "Aggiornamento", New Uri(Versione).AbsoluteUri)
        ConnessioneVista = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & CartellaDtb & ";Mode=ReadWrite|Share Deny None;Persist Security Info=False;"
        Base.ConnectionString = ConnessioneVista
        Base.CursorLocation = ADODB.CursorLocationEnum.adUseServer
        Base.Open()
        Assert.True(Conversioni())
        CodAnaAzienda = ""
        Messaggi.Clear()
        Risposte.Clear()
        Azioni.Clear()
        If Risponditore Is Nothing Then Risponditore = New Timer With {.Interval = 50}
        Risponditore.Start()
    End Sub

    ''' <summary>The next message boxes get these answers; any other gets OK.</summary>
    Friend Sub Rispondi(ParamArray Scelte() As DialogResult)
        For Each s In Scelte
            Risposte.Enqueue(s)
        Next
    End Sub

    ''' <summary>When a form of type T opens, Azione runs on it once.</summary>
    Friend Sub Quando(Of T As Form)(ByVal Azione As Action(Of T))
        Azioni.Add(New KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form))(Function(f) TypeOf f Is T, Sub(f) Azione(DirectCast(f, T))))
    End Sub

    ''' <summary>When the file dialog (or, with Nothing, any file dialog) opens, Percorso is typed in and confirmed.</summary>
    Friend Sub ScegliFile(ByVal Dialogo As FileDialog, ByVal Percorso As String)
        Const Privati = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        Dim Proprietario = Function(f As Form) If(f.GetType().Name = "DialogForm", f.GetType().GetField("owner", Privati).GetValue(f), Nothing)
        Azioni.Add(New KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form))(
            Function(f) TypeOf Proprietario(f) Is FileDialog AndAlso (Dialogo Is Nothing OrElse Proprietario(f) Is Dialogo),
            Sub(f)
                CType(GetType(FileDialog).GetField("fileNameComboBox", Privati).GetValue(Proprietario(f)), ComboBox).Text = Percorso
                CType(GetType(FileDialog).GetField("openSaveButton", Privati).GetValue(Proprietario(f)), Button).PerformClick()
            End Sub))
    End Sub

    Private Sub Risponditore_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Risponditore.Tick
        For Each f As Form In New List(Of Form)(Application.OpenForms.Cast(Of Form))
            If f.GetType().Name = "MessageBoxForm" Then
                Messaggi.Add(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f))
                f.DialogResult = If(Risposte.Count > 0, Risposte.Dequeue(), DialogResult.OK)
            Else
                ' The action is posted, not run inside the tick, so that a dialog it opens still
                ' gets its answers from this timer.
                Dim Azione = Azioni.FirstOrDefault(Function(a) f.Visible AndAlso a.Key(f))
                If Azione.Value IsNot Nothing Then
                    Azioni.Remove(Azione)
                    f.BeginInvoke(Azione.Value, f)
                End If
            End If
        Next
    End Sub

    ''' <summary>Lets the forms run for the given time.</summary>
    Friend Sub Attendi(Optional ByVal Millisecondi As Integer = 300)
        Dim Fine = Now.AddMilliseconds(Millisecondi)
        Do While Now < Fine
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    ''' <summary>The named fields of the rows of a query on the data file, each row "|"-joined.</summary>
    Friend Function Leggi(ByVal Sql As String, ParamArray Campi() As String) As List(Of String)
        Dim rs As New ADODB.Recordset
        Dim Righe As New List(Of String)
        rs.Open(Sql, Base, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockReadOnly)
        Do While Not rs.EOF
            Righe.Add(String.Join("|", Campi.Select(Function(c) rs.Fields(c).Value.ToString())))
            rs.MoveNext()
        Loop
        rs.Close()
        Return Righe
    End Function

    ''' <summary>A person declarant saved as frmGestioneModello saves it; gives its code.</summary>
    Friend Function NuovoDichiarante() As String
        CodAnaAzienda = ""
        SalvaAZIENDE("RSSMRA85T10A562S", True, "ROSSI", "MARIO", "M", "10/12/1985", "ROMA", "RM", "", "", "", "", 0, "mario@rossi.it")
        Return CodAnaAzienda
    End Function

    ''' <summary>The pages that the document prints.</summary>
    Friend Function Pagine(ByVal Documento As Drawing.Printing.PrintDocument) As Integer
        Dim Anteprima As New Drawing.Printing.PreviewPrintController
        Documento.PrintController = Anteprima
        Documento.Print()
        Return Anteprima.GetPreviewPageInfo().Length
    End Function

    ''' <summary>Clicks the command with that key in a command bar or context menu, as the user does.</summary>
    Friend Sub Comando(ByVal Barra As Object, ByVal Chiave As String)
        Dim Strip = If(TypeOf Barra Is ToolStrip, Barra, Barra.GetType().GetField("Strip", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Barra))
        Trova(CType(Strip, ToolStrip).Items, Chiave).PerformClick()
    End Sub

    Private Function Trova(ByVal Voci As ToolStripItemCollection, ByVal Chiave As String) As ToolStripItem
        For Each Voce As ToolStripItem In Voci
            If TypeOf Voce.Tag Is Janus.Windows.UI.CommandBars.UICommand AndAlso CType(Voce.Tag, Janus.Windows.UI.CommandBars.UICommand).Key = Chiave Then Return Voce
            If TypeOf Voce Is ToolStripDropDownItem Then
                Dim Trovata = Trova(CType(Voce, ToolStripDropDownItem).DropDownItems, Chiave)
                If Trovata IsNot Nothing Then Return Trovata
            End If
        Next
        Return Nothing
    End Function
End Module
