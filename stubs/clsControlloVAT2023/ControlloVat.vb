' Stand-in for the maker's online VAT-number check clsControlloVAT2023 (ControlloVat): looks numbers up in a local register.
Imports System.Configuration
Imports System.IO

Namespace clsControlloVAT2023
    Public Class ControlloVat
        Private ErrorePIVA As String = ""

        ''' <summary>
        ''' True when "STATO NUMERO" is a line of the register: the file named by the appSettings key
        ''' RegistroPartiteIVA, or RegistroPartiteIVA.txt beside this library.
        ''' </summary>
        Public Function ControlloPartitaIVA(ByVal Stato As String, ByVal PartitaIVA As String) As Boolean
            ErrorePIVA = ""
            Dim Registro As String = ConfigurationManager.AppSettings("RegistroPartiteIVA")
            If String.IsNullOrEmpty(Registro) Then
                Registro = Path.Combine(Path.GetDirectoryName(GetType(ControlloVat).Assembly.Location), "RegistroPartiteIVA.txt")
            End If
            Dim Righe() As String
            Try
                Righe = File.ReadAllLines(Registro)
            Catch ex As Exception
                ErrorePIVA = "Servizio non disponibile, riprovare più tardi"
                Return False
            End Try
            Dim Cercata As String = Trim(Stato).ToUpperInvariant() & " " & Trim(PartitaIVA).ToUpperInvariant()
            For Each Riga As String In Righe
                Dim Parti() As String = Riga.Split(New Char() {" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
                If Parti.Length = 2 AndAlso String.Join(" ", Parti).ToUpperInvariant() = Cercata Then Return True
            Next
            Return False
        End Function

        ''' <summary>Reason of the last failed check; "" when the number is simply not valid.</summary>
        Public Function RestituisciErrorePIVA() As String
            Return ErrorePIVA
        End Function
    End Class
End Namespace
