Imports System.Globalization
Imports Intrastat2023.basGestioneErrore
Imports RegistrazioneIntrastat2023
Imports ADODB
Imports Intrastat2023.basModulo

''' <summary>
''' Form di avvio del programma
''' </summary>
Public Class frmStart
    Public Enum SplashScreenCommand
        SomeCommandId
    End Enum

    Private ValoreOP As Double
    ''' <summary>
    ''' Costruttore classe frmStart
    ''' </summary>
    Public Sub New()
        ' Lo strumento di progettazione Windows Form richiede questa chiamata.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Gestione degli specifici comandi impartiti allo splash screen.
    ''' </summary>
    ''' <param name="cmd">Comando di tipo String da elaborare.</param>
    ''' <param name="arg">Eventuale parametro del comando.</param>
    Public Overrides Sub ProcessCommand(ByVal cmd As [Enum], ByVal arg As Object)
        MyBase.ProcessCommand(cmd, arg)
    End Sub

    ''' <summary>
    ''' Caricamento del formStart. Verrà impostato lo stile Italia per la gestione di numeri e date. DateSeparator in modo particolare sarà rappresentato dal carattere / mentre
    ''' TimeSeparator dal : 
    ''' Verranno inoltre impostati:
    ''' - "Versione"
    ''' - il CurrencyDecimalSeparator = ",";
    ''' - il CurrencyGroupSeparator = ".".
    ''' </summary>
    Private Sub frmStart_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' Only this thread gets the Italian formats; for example, 1234.5 is shown as "1.234,5".
        System.Threading.Thread.CurrentThread.CurrentCulture =
            New CultureInfo("it-IT")
        System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyDecimalSeparator = ","
        System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyGroupSeparator = "."
        System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator = ","
        System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberGroupSeparator = "."
        System.Threading.Thread.CurrentThread.CurrentCulture.DateTimeFormat.DateSeparator = "/"
        System.Threading.Thread.CurrentThread.CurrentCulture.DateTimeFormat.TimeSeparator = ":"

        Version.Text =
            "Versione: " & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor
        Copyright.Text = My.Application.Info.Copyright
        Timer1.Enabled = True
        Timer2.Enabled = True
        ValoreOP = 1
        SaveSetting("Intrastat2023", "Run", "ChiudiXErrore", "")
    End Sub

    ''' <summary>
    ''' Cliccando sullo Splash Screen verrà richiamata la funzione EseguiProgramma.
    ''' </summary>
    Private Sub frmStart_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Me.MouseClick
        EseguiProgramma()
    End Sub

    ''' <summary>
    ''' La funzione Esegui Programma avvierà progressivamente il programma all'apertura.
    ''' </summary>
    Private Sub EseguiProgramma()
        On Error GoTo errori

        LanciaLogDiAccesso()

        ' Stopping both timers and disabling the form keeps the 5-second Timer1 tick and a mouse
        ' click from starting EseguiProgramma a second time.
        Timer1.Enabled = False
        Timer2.Enabled = False
        Enabled = False
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        'Inserimento connessione
        CartellaDtb = GetSetting("Intrastat2023", "Costanti", "Connessione", "")
        ' A blank or missing setting falls back to the shared data folder, and that path is saved
        ' for later runs.
        If Trim(CartellaDtb) = "" Then
            CartellaDtb = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData)
            CartellaDtb = CartellaDtb & "\ZallaFen\Intrastat2023\DatiIntrastat2023.mdb"
            SaveSetting("Intrastat2023", "Costanti", "Connessione", CartellaDtb)
        End If
        If IO.File.Exists(CartellaDtb) Then
            StringaConnessioneDB =
                "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & CartellaDtb &
                ";Mode=ReadWrite|Share Deny None;Persist Security Info=False;Jet OLEDB:Database Password=<DB_PASSWORD>;"
            Base.ConnectionString = StringaConnessioneDB
        Else
            Enabled = True
            openfiledialogDatabase.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData)
            openfiledialogDatabase.ShowDialog()
            ' The dialog starts with FileName "DatiIntrastat2023.mdb", so an unchanged name means
            ' the user cancelled or picked no other file, and the program ends.
            If openfiledialogDatabase.FileName <> "DatiIntrastat2023.mdb" Then
                SaveSetting("Intrastat2023", "Costanti", "Connessione", openfiledialogDatabase.FileName)
                CartellaDtb = openfiledialogDatabase.FileName
                StringaConnessioneDB =
                    "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & CartellaDtb &
                    ";Mode=ReadWrite|Share Deny None;Persist Security Info=False;Jet OLEDB:Database Password=<DB_PASSWORD>;"
                Base.ConnectionString = StringaConnessioneDB
            Else
                End
            End If


        End If

        ' The licence check runs after the connection string is set but before Base.Open.
        PrimoControlloLicenza()
        Base.CursorLocation = CursorLocationEnum.adUseServer
        Base.Open()

        lblConversioni.Visible = True
        ' Lets the conversion label paint before Conversioni runs on the UI thread.
        Application.DoEvents()
        ' Company selection opens and the splash closes only when Conversioni returns True.
        If Conversioni() = True Then
            lblConversioni.Visible = False
            System.Windows.Forms.Cursor.Current = Cursors.Default
            Enabled = True
            frmInputAzienda.Show()
            Close()
            Dispose()
        End If

        Exit Sub
errori:

        ' Unless GestioneERRORE answers "N", execution resumes at the statement after the one that
        ' failed.
        If GestioneERRORE(Err.Number, Err.Description, Text & " EseguiProgramma", False) <> "N" Then
            Resume Next
        End If
    End Sub

    ''' <summary>
    ''' PrimoControlloLicenza - Prima chiamata passaggio parametri da regione e verifica del server. Verranno quindi verificate via seriale e licenza se condizioni idonee
    ''' all'avvio del programma. Il programma si chiuderà in caso non venga attivata l'applicazione.
    ''' </summary>
    Private Sub PrimoControlloLicenza()
        Dim Licenza As New RegistrazioneIntrastat2023.clsRegistrazioneInra2023
        Licenza.ControlloAttivazione()
        System.Windows.Forms.Cursor.Current = Cursors.Default
        'Attende il completamento della verifica di attivazione
        Do Until Licenza.FinitoAttivazione = True
            Application.DoEvents()
        Loop

        ' Without a licence the process ends here, before the database is opened.
        If Licenza.PresenzaLicenza = False Then
            End 'Chiude il programma
        End If
        Licenza = Nothing

    End Sub

    ''' <summary>
    ''' If the splash is not clicked, the program starts by itself after 5000 ms.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer1.Tick
        EseguiProgramma()
    End Sub

End Class
