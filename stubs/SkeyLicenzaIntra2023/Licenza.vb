' Stand-in for the maker's licence-key library SkeyLicenzaIntra2023 (Licenza): every copy is a demo.
Namespace SkeyLicenzaIntra2023
    Public Class Licenza
        Private Chiave As String = ""
        Private Demo As Boolean = True

        ''' <summary>Reads the stored licence key of the program.</summary>
        Public Sub RecuperaLicenza()
            Chiave = GetSetting("Intrastat2023", "Licenza", "Licenza", "")
        End Sub

        ''' <summary>The key can't be checked without the maker's library: the copy stays a demo whatever the key.</summary>
        Public Sub ControlloLicenza()
            Demo = True
        End Sub

        ''' <summary>True when the copy runs as a demo.</summary>
        Public Function RestuisciM15GG() As Boolean
            Return Demo
        End Function
    End Class
End Namespace
