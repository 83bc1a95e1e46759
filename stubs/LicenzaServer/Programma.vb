' Stand-in for the activation (licence) web service: answers VerificaLicenza, always refusing.
Imports System.Configuration
Imports System.IO
Imports System.Net
Imports System.Threading
Imports System.Xml.Linq

Public Module Programma
    Private ReadOnly NsTempuri As XNamespace = "http://tempuri.org/"
    Private ReadOnly NsSoap As XNamespace = "http://schemas.xmlsoap.org/soap/envelope/"

    ''' <summary>Uso: LicenzaServer.exe [porta]; senza argomento usa Host e Porta del config.</summary>
    Public Sub Main(ByVal args() As String)
        Dim Porta As Integer = If(args.Length > 0, CInt(args(0)), CInt(ConfigurationManager.AppSettings("Porta")))
        Dim Ascolto As HttpListener = Avvia(ConfigurationManager.AppSettings("Host"), Porta)
        Console.WriteLine("LicenzaServer in ascolto su " & String.Join(" ", Ascolto.Prefixes))
        Thread.Sleep(Timeout.Infinite)
    End Sub

    ''' <summary>Avvia l'ascolto su http://host:porta/ e serve le richieste su un thread in background.</summary>
    Public Function Avvia(ByVal Host As String, ByVal Porta As Integer) As HttpListener
        Dim Ascolto As New HttpListener
        Ascolto.Prefixes.Add("http://" & Host & ":" & Porta & "/")
        Ascolto.Start()
        Dim t As New Thread(Sub()
                                While Ascolto.IsListening
                                    Try
                                        Rispondi(Ascolto.GetContext())
                                    Catch ex As Exception
                                    End Try
                                End While
                            End Sub)
        t.IsBackground = True
        t.Start()
        Return Ascolto
    End Function

    Private Sub Rispondi(ByVal Contesto As HttpListenerContext)
        Dim Corpo As String
        Using r As New StreamReader(Contesto.Request.InputStream)
            Corpo = r.ReadToEnd()
        End Using
        Dim Risposta As String = Nothing
        Try
            Dim Richiesta As XElement = XDocument.Parse(Corpo).Descendants(NsTempuri + "VerificaLicenza").FirstOrDefault()
            If Richiesta IsNot Nothing Then
                Console.WriteLine("VerificaLicenza seriale '" & CStr(Richiesta.Element(NsTempuri + "Seriale")) & "': rifiutata")
                ' La licenza è sempre rifiutata.
                Risposta = New XDocument(New XElement(NsSoap + "Envelope", New XAttribute(XNamespace.Xmlns + "soap", NsSoap),
                    New XElement(NsSoap + "Body", New XElement(NsTempuri + "VerificaLicenzaResponse",
                        New XElement(NsTempuri + "VerificaLicenzaResult", False))))).ToString()
            End If
        Catch ex As Exception
        End Try
        If Risposta Is Nothing Then
            Contesto.Response.StatusCode = 400
            Contesto.Response.Close()
            Return
        End If
        Dim Dati() As Byte = Text.Encoding.UTF8.GetBytes("<?xml version=""1.0"" encoding=""utf-8""?>" & Risposta)
        Contesto.Response.KeepAlive = False
        Contesto.Response.ContentType = "text/xml; charset=utf-8"
        Contesto.Response.ContentLength64 = Dati.Length
        Contesto.Response.OutputStream.Write(Dati, 0, Dati.Length)
        Contesto.Response.Close()
    End Sub
End Module
