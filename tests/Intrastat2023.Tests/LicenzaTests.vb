Imports RegistrazioneIntrastat2023

''' <summary>
''' Licence checks: the activation at start is refused (by the stand-in server or for lack of a
''' server) and the user is told; the demo check answers demo and shows frmLicenza.
''' </summary>
Public Class LicenzaTests

    ''' <summary>Runs the activation as frmStart.PrimoControlloLicenza does, pumping until it ends.</summary>
    Private Function Attiva() As clsRegistrazioneInra2023
        Dim Licenza As New clsRegistrazioneInra2023
        Finestre.Esegui(Sub()
                            Licenza.ControlloAttivazione()
                            Dim limite = Date.Now.AddSeconds(60)
                            Do Until Licenza.FinitoAttivazione OrElse Date.Now > limite
                                Application.DoEvents()
                            Loop
                        End Sub)
        Return Licenza
    End Function

    <Fact>
    Public Sub AttivazioneRifiutataDalServer()
        Dim indirizzo As New Uri(New ServizioAttivazioniIntra2023.ServizioAttivazioniIntra2023().Url)
        Dim server = LicenzaServer.Programma.Avvia(indirizzo.Host, indirizzo.Port)
        Try
            Dim Licenza = Attiva()
            Assert.True(Licenza.FinitoAttivazione)
            Assert.False(Licenza.PresenzaLicenza)
            Assert.Contains("Licenza non valida", Finestre.Messaggi.Single())
        Finally
            server.Close()
        End Try
    End Sub

    <Fact>
    Public Sub AttivazioneSenzaServerRifiutata()
        Dim Licenza = Attiva()
        Assert.True(Licenza.FinitoAttivazione)
        Assert.False(Licenza.PresenzaLicenza)
        Assert.Contains("Licenza non valida", Finestre.Messaggi.Single())
    End Sub

    <Fact>
    Public Sub VersioneDemoApreFrmLicenza()
        Finestre.Esegui(Sub()
                            Assert.True(Global.Intrastat2023.basModulo.VersioneDemo())
                            Dim aperta = Application.OpenForms.OfType(Of Global.Intrastat2023.frmLicenza)().Single()
                            Assert.True(aperta.Visible AndAlso aperta.TopMost)
                            aperta.Close()
                        End Sub)
    End Sub
End Class
