Namespace Global.RegistrazioneIntrastat2023
    ''' <summary>
    ''' Verifica dell'attivazione: chiede al servizio se seriale e licenza salvati sono validi.
    ''' </summary>
    Public Class clsRegistrazioneInra2023
        Private WithEvents Servizio As ServizioAttivazioniIntra2023.ServizioAttivazioniIntra2023

        ''' <summary>True quando la risposta del servizio (o il suo errore) è arrivata.</summary>
        Public Property FinitoAttivazione As Boolean
        ''' <summary>Risposta del servizio; False in caso di errore.</summary>
        Public Property PresenzaLicenza As Boolean

        Public Sub New()
            FinitoAttivazione = False
            PresenzaLicenza = False
        End Sub

        ''' <summary>
        ''' Legge seriale e licenza dalle impostazioni e avvia la verifica asincrona.
        ''' </summary>
        Public Sub ControlloAttivazione()
            Dim Seriale As String = GetSetting("Intrastat2023", "Licenza", "Seriale", "")
            Dim Licenza As String = GetSetting("Intrastat2023", "Licenza", "Licenza", "")
            FinitoAttivazione = False
            PresenzaLicenza = False
            Try
                Servizio = New ServizioAttivazioniIntra2023.ServizioAttivazioniIntra2023
                Servizio.VerificaLicenzaAsync(Seriale, Licenza)
            Catch ex As Exception
                Concludi(False)
            End Try
        End Sub

        Private Sub Servizio_VerificaLicenzaCompleted(ByVal sender As Object, ByVal e As ServizioAttivazioniIntra2023.VerificaLicenzaCompletedEventArgs) Handles Servizio.VerificaLicenzaCompleted
            Dim Risposta As Boolean = False
            Try
                If e.Error Is Nothing AndAlso Not e.Cancelled Then Risposta = e.Result
            Catch ex As Exception
                Risposta = False
            End Try
            Concludi(Risposta)
        End Sub

        Private Sub Concludi(ByVal Risposta As Boolean)
            PresenzaLicenza = Risposta
            Try
                If Not Risposta Then
                    MessageBox.Show("Licenza non valida o servizio di attivazione non raggiungibile. Il programma verrà chiuso.",
                                    "Attivazione Intrastat 2023", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            Catch ex As Exception
            Finally
                FinitoAttivazione = True
            End Try
        End Sub
    End Class
End Namespace
