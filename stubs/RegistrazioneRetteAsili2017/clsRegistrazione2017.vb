' Stand-in for the licence/activation component (RegistrazioneRetteAsili2017), which can't be
' had here. As a licence stand-in it always refuses: no key, setting, date or start passes it.
Imports System.Windows.Forms

Namespace Global.RegistrazioneRetteAsili2017
    Public Class clsRegistrazione2017
        Private Finito As Boolean = False

        Public Sub ControlloAttivazione(ByVal MostraMaschera As Boolean)
            MessageBox.Show("Nessuna licenza attiva per questo programma.", "Licenza", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Finito = True
        End Sub

        Public Function FinitoAttivazione() As Boolean
            Return Finito
        End Function

        Public Function PresenzaLicenza() As Boolean
            Return False
        End Function
    End Class
End Namespace
