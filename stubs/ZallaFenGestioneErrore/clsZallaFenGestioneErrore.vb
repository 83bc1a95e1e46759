' Stand-in for the maker's error-report library ZallaFenGestioneErrore (clsZallaFenGestioneErrore).
Imports System.Windows.Forms

Namespace ZallaFenGestioneErrore
    Public Class clsZallaFenGestioneErrore
        ''' <summary>Shows the report, writes it to standard error and returns "Y" to go on or "N" to stop.</summary>
        Public Function GestioneErroreRest_Y_N(ByVal Testo As String) As String
            Console.Error.WriteLine(Testo)
            Dim risposta As DialogResult = MessageBox.Show(Testo & vbCrLf & vbCrLf & "Continuare?", "Gestione errore",
                                                           MessageBoxButtons.YesNo, MessageBoxIcon.Error)
            If risposta = DialogResult.Yes Then Return "Y"
            Return "N"
        End Function
    End Class
End Namespace
