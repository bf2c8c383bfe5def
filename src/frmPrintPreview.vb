Imports System.Drawing.Printing

Public Class frmPrintPreview
    ''' <summary>
    ''' Mostra l'anteprima del documento; il pulsante Stampa lo manda alla stampante.
    ''' </summary>
    Public Overloads Sub Show(ByVal Documento As PrintDocument, ByVal Proprietario As IWin32Window, ByVal Titolo As String)
        Me.Text = "Anteprima di stampa - " & Titolo
        ppcAnteprima.Document = Documento
        MyBase.Show(Proprietario)
    End Sub

    Private Sub cmdStampa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStampa.Click
        ' Sotto Mono l'anteprima lascia sul documento il proprio controller di stampa.
        ppcAnteprima.Document.PrintController = New StandardPrintController
        ppcAnteprima.Document.Print()
    End Sub
End Class
