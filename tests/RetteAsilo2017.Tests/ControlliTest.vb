''' <summary>
''' Checks the two identifier validators on sample values. CheckCodFiscale is expected to accept
''' upper or lower case and an omocodic variant, and to reject a wrong check character, an invalid
''' month letter, a short code and an eleven-digit number. CheckPartitaIVA is expected to accept
''' only eleven digits ending in the right check digit.
''' </summary>
Public Class ControlliTest
    <Fact>
    Sub CodiceFiscale_ControllaFormaECarattereDiControllo()
        Assert.True(CheckCodFiscale("RSSMRA85T10A562S"))
        Assert.True(CheckCodFiscale("rssmra85t10a562s"))
        ' Omocodia: the last digit 2 written as N changes the check character.
        Assert.True(CheckCodFiscale("RSSMRA85T10A56NH"))
        Assert.False(CheckCodFiscale("RSSMRA85T10A562T"))
        Assert.False(CheckCodFiscale("RSSMRA85Z10A562S"))
        Assert.False(CheckCodFiscale("RSSMRA85T10A56"))
        Assert.False(CheckCodFiscale("01234567897"))
    End Sub

    <Fact>
    Sub PartitaIVA_ControllaCifreECifraDiControllo()
        Assert.True(CheckPartitaIVA("01234567897", "IT"))
        Assert.False(CheckPartitaIVA("01234567890", "IT"))
        Assert.False(CheckPartitaIVA("0123456789", "IT"))
        Assert.False(CheckPartitaIVA("0123456789A", "IT"))
    End Sub
End Class
