' Stand-in for the maker's error-handling library (ZallaFenGestioneErrore), which can't be had
' here: it shows the error with the place where it happened and returns the user's answer.
Imports System.Windows.Forms

Namespace Global.ZallaFenGestioneErrore
    Public Module basGestioneErrore
        ''' <summary>
        ''' Returns "N" when the user chooses not to go on, "S" otherwise; the caller decides what
        ''' follows.
        ''' </summary>
        Public Function GestioneERRORE(ByVal Numero As Long, ByVal Descrizione As String, ByVal Dove As String, Optional ByVal Flag As Boolean = False) As String
            If MessageBox.Show("Errore " & Numero & ": " & Descrizione & vbCrLf & "in " & Dove & vbCrLf & vbCrLf & "Continuare?", "Errore", MessageBoxButtons.YesNo, MessageBoxIcon.Error) = DialogResult.No Then
                Return "N"
            End If
            Return "S"
        End Function
    End Module
End Namespace
