Module basCheckCFPIVA
    Private Const Omocodia As String = "LMNPQRSTUV"

    ''' <summary>
    ''' Controlla forma e carattere di controllo di un codice fiscale di persona fisica di 16
    ''' caratteri, anche con le lettere di omocodia al posto delle cifre.
    ''' </summary>
    Public Function CheckCodFiscale(ByVal CodiceFiscale As String) As Boolean
        Dim CF As String = UCase(Trim(CodiceFiscale))
        Dim Dispari() As Integer = {1, 0, 5, 7, 9, 13, 15, 17, 19, 21, 2, 4, 18, 20, 11, 3, 6, 8, 12, 14, 16, 10, 22, 25, 24, 23}
        Dim Somma As Integer = 0
        Dim i As Integer
        Dim c As Char

        If CF.Length <> 16 OrElse Not SostituisciOmocodia(CF) Like "[A-Z][A-Z][A-Z][A-Z][A-Z][A-Z]##[ABCDEHLMPRST]##[A-Z]###[A-Z]" Then
            Return False
        End If

        For i = 0 To 14
            c = CF(i)
            ' Cifre e lettere valgono 0-9 e 0-25; nelle posizioni dispari (1, 3, ... 15) si usa la
            ' tabella dei valori dispari.
            Dim Valore As Integer = If(Char.IsDigit(c), AscW(c) - AscW("0"c), AscW(c) - AscW("A"c))
            If i Mod 2 = 0 Then
                Somma += Dispari(Valore)
            Else
                Somma += Valore
            End If
        Next

        Return CF(15) = ChrW(AscW("A"c) + Somma Mod 26)
    End Function

    Private Function SostituisciOmocodia(ByVal CF As String) As String
        Dim Caratteri() As Char = CF.ToCharArray()

        For Each Posizione As Integer In {6, 7, 9, 10, 12, 13, 14}
            If Omocodia.IndexOf(Caratteri(Posizione)) >= 0 Then Caratteri(Posizione) = ChrW(AscW("0"c) + Omocodia.IndexOf(Caratteri(Posizione)))
        Next
        Return New String(Caratteri)
    End Function

    ''' <summary>
    ''' Controlla una partita IVA italiana di 11 cifre e la sua cifra di controllo.
    ''' </summary>
    Public Function CheckPartitaIVA(ByVal PartitaIVA As String, ByVal Nazione As String) As Boolean
        Dim PI As String = Trim(PartitaIVA)
        Dim Somma As Integer = 0
        Dim i As Integer

        If Not PI Like "###########" Then Return False

        For i = 0 To 9
            Dim Cifra As Integer = AscW(PI(i)) - AscW("0"c)
            If i Mod 2 = 1 Then
                Cifra *= 2
                If Cifra > 9 Then Cifra -= 9
            End If
            Somma += Cifra
        Next

        Return (10 - Somma Mod 10) Mod 10 = AscW(PI(10)) - AscW("0"c)
    End Function
End Module
