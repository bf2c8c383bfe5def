Module basModulo
    ' Connessione al file dati, aperta da frmStart e usata da tutte le form.
    Public Base As New ADODB.Connection
    Public CartellaDtb As String = ""
    Public ConnessioneVista As String = ""
    ' CodiceAz del dichiarante aperto; "" per un dichiarante nuovo.
    Public CodAnaAzienda As String = ""
    Public ModelloNuovo As Boolean = False
    ' Rigo scambiato tra frmModello, frmRiga e frmImportaCSV: Dato(0) è "1" quando il rigo è
    ' confermato, Dato(1) a Dato(6) sono TIPORECORD, CF_ISCRITTO, TIPO_SOGGETTO,
    ' CF_SOGG_SPESA_RIMB, ANNO_RIMB e SPESA_RIMB.
    Public Dato(6) As Object
    Public InsRigoDaImportazione As Boolean = False

    Private Const SitoAggiornamenti As String = "https://www.softwarehouse.example/prodotti/retteasili/versione.txt"

    ''' <summary>
    ''' Porta il file dati alla versione corrente creando le tabelle che mancano.
    ''' </summary>
    Public Function Conversioni() As Boolean
        CreaTabellaMancante("AZIENDE", "CodiceAz TEXT(50), CF TEXT(16), Persona BIT, COGNOME TEXT(24), NOME TEXT(20), SESSO TEXT(1), DATANASCITA TEXT(10), COMUNENASCITA TEXT(40), PROVINCIANASCITA TEXT(2), RS TEXT(60), COMUNE TEXT(40), PR TEXT(2), INTERMEDIARIOCF TEXT(16), TIPOSOGGETTO LONG, EMAIL TEXT(100)")
        CreaTabellaMancante("FRONTESPIZIO", "ID COUNTER PRIMARY KEY, CodiceAz TEXT(50), ANNO LONG, TIPOINVIO TEXT(1), PROTOCOLLO_SOST_ANN TEXT(17), TIPO_IMPEGNO TEXT(1), INVIATO BIT")
        CreaTabellaMancante("RIGHE", "ID LONG, CodiceAz TEXT(50), PROGRESSIVO LONG, TIPORECORD LONG, CF_ISCRITTO TEXT(16), TIPO_SOGGETTO LONG, CF_SOGG_SPESA_RIMB TEXT(16), ANNO_RIMB LONG, SPESA_RIMB CURRENCY")
        Conversioni = True
    End Function

    Private Sub CreaTabellaMancante(ByVal Tabella As String, ByVal Campi As String)
        Try
            Base.Execute("SELECT * FROM " & Tabella & " WHERE 1=0")
        Catch
            Base.Execute("CREATE TABLE " & Tabella & " (" & Campi & ")")
        End Try
    End Sub

    ''' <summary>
    ''' Con CodAnaAzienda vuoto aggiunge il dichiarante con un nuovo CodiceAz e lo imposta in
    ''' CodAnaAzienda; altrimenti aggiorna il dichiarante CodAnaAzienda.
    ''' </summary>
    Public Sub SalvaAZIENDE(ByVal CF As String, ByVal Persona As Boolean, ByVal COGNOME As String, ByVal NOME As String, ByVal SESSO As String, ByVal DATANASCITA As String, ByVal COMUNENASCITA As String, ByVal PROVINCIANASCITA As String, ByVal RS As String, ByVal COMUNE As String, ByVal PR As String, ByVal INTERMEDIARIOCF As String, ByVal TIPOSOGGETTO As Integer, ByVal EMAIL As String)
        Dim rsAz As New ADODB.Recordset
        Dim cmd As New ADODB.Command
        Dim Nuovo As Long = 0

        If CodAnaAzienda = "" Then
            rsAz.Open("SELECT CodiceAz FROM AZIENDE", Base, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockReadOnly)
            Do While Not rsAz.EOF
                If Val(rsAz!CodiceAz.Value & "") > Nuovo Then Nuovo = Val(rsAz!CodiceAz.Value & "")
                rsAz.MoveNext()
            Loop
            rsAz.Close()
            CodAnaAzienda = Format(Nuovo + 1, "00000")
        End If

        cmd.ActiveConnection = Base
        cmd.CommandText = "SELECT * FROM AZIENDE WHERE CodiceAz=?"
        cmd.Parameters.Append(cmd.CreateParameter("CodiceAz", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, 255, CodAnaAzienda))
        rsAz.Open(cmd, , ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockOptimistic)
        If rsAz.EOF Then
            rsAz.AddNew()
            rsAz.Fields("CodiceAz").Value = CodAnaAzienda
        End If
        rsAz.Fields("CF").Value = CF
        rsAz.Fields("Persona").Value = Persona
        rsAz.Fields("COGNOME").Value = COGNOME
        rsAz.Fields("NOME").Value = NOME
        rsAz.Fields("SESSO").Value = SESSO
        rsAz.Fields("DATANASCITA").Value = DATANASCITA
        rsAz.Fields("COMUNENASCITA").Value = COMUNENASCITA
        rsAz.Fields("PROVINCIANASCITA").Value = PROVINCIANASCITA
        rsAz.Fields("RS").Value = RS
        rsAz.Fields("COMUNE").Value = COMUNE
        rsAz.Fields("PR").Value = PR
        rsAz.Fields("INTERMEDIARIOCF").Value = INTERMEDIARIOCF
        rsAz.Fields("TIPOSOGGETTO").Value = TIPOSOGGETTO
        rsAz.Fields("EMAIL").Value = EMAIL
        rsAz.Update()
        rsAz.Close()
    End Sub

    ''' <summary>
    ''' True quando la licenza permette più dichiaranti; altrimenti avvisa l'utente.
    ''' </summary>
    Public Function VersioneMultiaziendale() As Boolean
        Dim RegAttivazione As New RegistrazioneRetteAsili2017.clsRegistrazione2017

        VersioneMultiaziendale = RegAttivazione.PresenzaLicenza()
        If VersioneMultiaziendale = False Then
            MsgBox("La versione in uso gestisce un solo dichiarante.", MsgBoxStyle.Exclamation, "Licenza")
        End If
    End Function

    ''' <summary>
    ''' True quando manca la licenza (versione dimostrativa); avvisa l'utente.
    ''' </summary>
    Public Function VersioneDemo() As Boolean
        Dim RegAttivazione As New RegistrazioneRetteAsili2017.clsRegistrazione2017

        VersioneDemo = Not RegAttivazione.PresenzaLicenza()
        If VersioneDemo = True Then
            MsgBox("Funzione non disponibile nella versione dimostrativa.", MsgBoxStyle.Exclamation, "Licenza")
        End If
    End Function

    ''' <summary>
    ''' Apre un indirizzo web o un file con il programma associato dal sistema (xdg-open fuori da
    ''' Windows, dove Mono non apre gli indirizzi da sé).
    ''' </summary>
    Public Sub ApriLink(ByVal Link As String)
        On Error GoTo Errore
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            Process.Start("xdg-open", """" & Link.Replace("\", "/") & """")
        Else
            Process.Start(Link)
        End If
        Exit Sub
Errore:
        GestioneERRORE(Err.Number, Err.Description, "ApriLink " & Link, False)
    End Sub

    ''' <summary>
    ''' Legge l'ultima versione dall'indirizzo degli aggiornamenti (impostazione
    ''' RetteAsili2017/Costanti/Aggiornamento) e avvisa quando è più recente di quella in uso; con
    ''' Silenzioso False dice anche che non ce n'è o che il controllo non è riuscito.
    ''' </summary>
    Public Sub ControlloAggiornamentoSito(ByVal Silenzioso As Boolean)
        Dim Ultima As Version

        Try
            Dim Richiesta As Net.WebRequest = Net.WebRequest.Create(GetSetting("RetteAsili2017", "Costanti", "Aggiornamento", SitoAggiornamenti))
            Richiesta.Timeout = 5000
            Using Lettore As New IO.StreamReader(Richiesta.GetResponse().GetResponseStream())
                Ultima = New Version(Trim(Lettore.ReadLine()))
            End Using
        Catch
            If Not Silenzioso Then MsgBox("Controllo aggiornamenti non riuscito.", MsgBoxStyle.Exclamation, "Aggiornamenti")
            Exit Sub
        End Try

        If Ultima > My.Application.Info.Version Then
            MsgBox("È disponibile la nuova versione " & Ultima.ToString() & ".", MsgBoxStyle.Information, "Aggiornamenti")
        ElseIf Not Silenzioso Then
            MsgBox("Nessun aggiornamento disponibile.", MsgBoxStyle.Information, "Aggiornamenti")
        End If
    End Sub

    ''' <summary>
    ''' Aggiunge data, ora, utente e computer al registro degli accessi.
    ''' </summary>
    Public Sub LanciaLogDiAccesso()
        Dim Cartella As String = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\ZallaFen\RetteAsili2017"

        IO.Directory.CreateDirectory(Cartella)
        IO.File.AppendAllText(Cartella & "\Accessi.log", Format(Now, "dd/MM/yyyy HH:mm:ss") & vbTab & Environment.UserName & vbTab & Environment.MachineName & vbCrLf)
    End Sub
End Module
