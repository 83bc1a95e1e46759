''' <summary>
''' Shared state and helpers: one ADO connection, Base, that every query here runs on, and the
''' current company code CodAnaAzienda, which SalvaAnagraficha fills through CreaCodiceAzienda when
''' it is empty and then reuses. The save methods open a keyed recordset, call AddNew when no row
''' matches, set the fields and Update, so each call either inserts or overwrites; the save and
''' lookup methods pass text values through FmtSQLPar before putting them into SQL. VAT codes are
''' checked offline against per-state patterns and online through the VAT-check class, and numeric
''' text is rounded or zero-padded for output. Other helpers open links or files, write the update
''' tool's registry settings and launch it at most once a day on automatic runs, and copy ADO
''' recordsets into DataSets.
''' </summary>
Module basModulo

    ''' <summary>
    ''' Current company code shared across the program; empty means no company record yet, and
    ''' SalvaAnagraficha then generates one and keeps it here so later saves update the same
    ''' Anagrafiche row.
    ''' </summary>
    Public CodAnaAzienda As String

    Public RisultatoRicerca As String
    Public RisultatoRicerca1 As String
    Public RisultatoRicerca2 As String
    Public RisultatoRicerca3 As String

    Public CartellaDtb As String
    Public StringaConnessioneDB As String

    ''' <summary>
    ''' The one ADO connection that every query in this module opens its recordsets on; it must be
    ''' open before any of them is called.
    ''' </summary>
    Public Base As New ADODB.Connection

    Public Const TipoModedello1 = "Nessun controllo"
    Public Const TipoModedello2 = "Trimestrale"
    Public Const TipoModedello3 = "Mensile per opzione"
    Public Const TipoModedello4 = "Mensile minore 20 milioni di euro"
    Public Const TipoModedello5 = "Mensile maggiore 20 milioni di euro"
    Public Const TipoModedello6 = "Mensile solo dati statistici minore 20 milioni di euro"
    Public Const TipoModedello7 = "Mensile solo dati statistici maggiore 20 milioni di euro"
    Public Const TipoModedello8 = "Triangolazioni"
    Public Const TipoModedello9 = ""
    Public Const TipoModedello10 = ""
    Public Const TipoModedello11 = ""

    ''' <summary>
    ''' Eighteen slots, indexes 0 to 17, since a VB array bound is the last index.
    ''' </summary>
    Public Dato(17) As Object

    '-------------------------------------------------------------------------------'
    '                   DICHIARAZIONI NECESSARIE                                    '
    '-------------------------------------------------------------------------------'
    Public strAppPath As String = My.Application.Info.DirectoryPath & "\"
    Public TipoFileTelematico As Boolean = True
    Public ModelloNuovo As Boolean = True
    Public InserisciNuovo As Boolean = False
    Public InsRigoDaImportazione As Boolean = False

    Public Sub SalvaAnagraficha(RagioneSociale As String, Nome As String, PartitaIVASigla As String, PartitaIVA As String, Persona As Boolean, DelegatoRagioneSociale As String, DelegatoPartitaIVASigla As String, DelegatoPartitaIVA As String, CodiceUA As String, SezioneDoganale As String, ProgressivoSede As String)
        On Error GoTo Errore
        Dim Rs As New ADODB.Recordset

        ' Generating the code here also stores it in the shared field, so the following calls save
        ' to this same record instead of creating new ones.
        If CodAnaAzienda = "" Then
            CodAnaAzienda = CreaCodiceAzienda()
        End If

        ' Dynamic cursor with optimistic locking so the row found, or the one added below, can be
        ' written back with Update.
        Rs.Open("SELECT * FROM Anagrafiche WHERE CodiceAna= '" & FmtSQLPar(CodAnaAzienda) & "'", Base, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
        If Rs.EOF Then
            Rs.AddNew()
        End If

        Rs.Fields("CodiceAna").Value = CodAnaAzienda
        Rs.Fields("RagioneSociale").Value = RagioneSociale
        Rs.Fields("Nome").Value = Nome
        ' Fiscal code, town, province, sex and birth data are blanked, and DataNascita is set to
        ' the current time, on every save, so whatever those columns held before is overwritten.
        Rs.Fields("CodiceFiscale").Value = ""
        Rs.Fields("PartitaIVASigla").Value = PartitaIVASigla
        Rs.Fields("PartitaIVA").Value = PartitaIVA
        Rs.Fields("Persona").Value = Persona
        Rs.Fields("Comune").Value = ""
        Rs.Fields("Provincia").Value = ""
        Rs.Fields("Sesso").Value = ""
        Rs.Fields("ComuneNascita").Value = ""
        Rs.Fields("ProvinciaNascita").Value = ""
        Rs.Fields("DataNascita").Value = Now
        Rs.Fields("DelegatoRagioneSociale").Value = DelegatoRagioneSociale
        Rs.Fields("DelegatoPartitaIVASigla").Value = DelegatoPartitaIVASigla
        Rs.Fields("DelegatoPartitaIVA").Value = DelegatoPartitaIVA
        Rs.Fields("CodiceUA").Value = CodiceUA
        Rs.Fields("SezioneDoganale").Value = SezioneDoganale
        Rs.Fields("ProgressivoSede").Value = ProgressivoSede

        Rs.Update()
        Rs.Close()

        ' Every record sharing this office code, including the one just saved, gets the same
        ' customs section and branch number; a blank code skips the pass.
        If CodiceUA <> "" Then
            Rs.Open("SELECT * FROM Anagrafiche WHERE CodiceUA= '" & FmtSQLPar(CodiceUA) & "'", Base, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
            Do While Not Rs.EOF
                Rs.Fields("CodiceUA").Value = CodiceUA
                Rs.Fields("SezioneDoganale").Value = SezioneDoganale
                Rs.Fields("ProgressivoSede").Value = ProgressivoSede
                Rs.Update()
                Rs.MoveNext()
            Loop
            Rs.Close()
        End If
        Exit Sub
Errore:
        ' GestioneERRORE decides: "N" ends the sub at the error, while any other answer resumes at
        ' the statement after the failing one, so a failed step can be followed by the remaining
        ' ones.
        If GestioneERRORE(Err.Number, Err.Description, " SalvaAnagrafica", False) <> "N" Then
            Resume Next
        End If

    End Sub
    Public Sub SalvaCliFor(sStato As String, sCodiceIVA As String, sDenominazione As String)
        On Error GoTo Errore
        Dim Rs As New ADODB.Recordset
        ' Both key parts must be non-blank after trimming, otherwise nothing is saved; the values
        ' stored are the untrimmed arguments, so " DE" and "DE" are different keys.
        If Trim(sStato) <> "" And Trim(sCodiceIVA) <> "" Then

            ' One row per state and VAT code pair: an existing one has its name replaced, a
            ' missing one is added.
            Rs.Open("SELECT * FROM [ANA_CLI_FOR] WHERE CODICESTATO='" & FmtSQLPar(sStato) & "' AND CODICEIVA='" & FmtSQLPar(sCodiceIVA) & "'", Base, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
            If Rs.EOF Then
                Rs.AddNew()
            End If

            Rs.Fields("CODICESTATO").Value = sStato
            Rs.Fields("CODICEIVA").Value = sCodiceIVA
            Rs.Fields("DENOMINAZIONE").Value = sDenominazione

            Rs.Update()
            Rs.Close()
        End If
        Exit Sub
Errore:
        If GestioneERRORE(Err.Number, Err.Description, " SalvaClFor", False) <> "N" Then
            Resume Next
        End If

    End Sub
    ''' <summary>
    ''' Row editors (Ter, Quinquies): when both state and VAT code are filled, shows the name kept in
    ''' ANA_CLI_FOR and warns about a malformed VAT code.
    ''' </summary>
    Public Sub MostraDenominazioneCliFor(sStato As String, sCodiceIVA As String, Denominazione As Control)
        On Error GoTo Errore
        Dim Rec As New ADODB.Recordset
        If Trim(sStato) <> "" And Trim(sCodiceIVA) <> "" Then
            Rec.Open("SELECT DENOMINAZIONE FROM [ANA_CLI_FOR] WHERE CODICESTATO='" & FmtSQLPar(sStato) & "' AND CODICEIVA='" & FmtSQLPar(sCodiceIVA) & "'", Base, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If Not Rec.EOF Then
                ' With no match or a Null name the control keeps its current text.
                If Not IsDBNull(Rec.Fields("DENOMINAZIONE").Value) Then Denominazione.Text = Rec.Fields("DENOMINAZIONE").Value
            End If
            Rec.Close()
            ' The offline format check runs whether or not a stored name was found, and it only
            ' warns; nothing is blocked.
            If ControlloCodiceIVAEuropeo(sStato, sCodiceIVA) = False Then
                MsgBox("Codice IVA formalmente errato.", MsgBoxStyle.Exclamation, "Controllo Partita IVA Europeo")
            End If
        End If
        Exit Sub
Errore:
        ' The form caption in the context tells which row editor failed.
        If GestioneERRORE(Err.Number, Err.Description, Denominazione.FindForm().Text & " Denominazione_CLIFOR", False) <> "N" Then Resume Next
    End Sub

    ''' <summary>
    ''' Row editors (Ter, Quinquies): asks the online VAT check about the state and VAT code and tells
    ''' the user its answer.
    ''' </summary>
    Public Sub ControllaPartitaIVAInLinea(sStato As String, sCodiceIVA As String, Finestra As Form)
        Dim ControlloVat As New clsControlloVAT2023.ControlloVat
        Finestra.Cursor = Cursors.WaitCursor
        If Trim(sStato) <> "" And Trim(sCodiceIVA) <> "" Then
            ' Three outcomes: True is reported as a correct code; False with an empty error text
            ' is reported as a wrong code; False with error text shows that text instead.
            If ControlloVat.ControlloPartitaIVA(sStato, sCodiceIVA) = True Then
                MsgBox("Codice IVA Corretto.", MsgBoxStyle.Information, "Controllo Partita IVA Europeo")
            ElseIf Len(ControlloVat.RestituisciErrorePIVA) = 0 Then
                MsgBox("Codice IVA errato.", MsgBoxStyle.Exclamation, "Controllo Partita IVA Europeo")
            Else
                ' The cursor is reset before the critical box so it is not a wait cursor while the
                ' user reads the error.
                Finestra.Cursor = Cursors.Default
                MsgBox(ControlloVat.RestituisciErrorePIVA, MsgBoxStyle.Critical, "Controllo Partita IVA Europeo")
            End If
        Else
            MsgBox("Dati insufficienti per fare il controllo del codice iva.", MsgBoxStyle.Exclamation, "Controllo Partita IVA Europeo")
        End If
        Finestra.Cursor = Cursors.Default
    End Sub

    ''' <summary>A numeric field of a row editor: "0" when blank, as AggiungiRiga converts it.</summary>
    Public Function NumeroOZero(ByVal Testo As String) As String
        ' Example: "  12 " gives "12" and "   " gives "0"; the text is not checked to be a number.
        If Trim(Testo) = "" Then Return "0"
        Return Trim(Testo)
    End Function

    ''' <summary>
    ''' Finds a free CodiceAna: starts from the row count as text and tries count+1, count+2 and so
    ''' on until no row has that code. Example: 3 rows coded 1, 3 and 4 give candidate "3" (taken),
    ''' then "4" (taken), then "5", which is returned; an empty table gives "0".
    ''' </summary>
    Public Function CreaCodiceAzienda() As String
        On Error GoTo Errore
        Dim Rs As ADODB.Recordset = New ADODB.Recordset, Ind As Integer = 1

        Rs.Open("SELECT COUNT(*) FROM Anagrafiche", Base, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        CreaCodiceAzienda = CStr(Rs.Fields(0).Value)
        Rs.Close()

        Do
            Rs.Open("SELECT * FROM Anagrafiche WHERE CodiceAna='" & CreaCodiceAzienda & "'", Base, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If Rs.EOF Then
                Rs.Close()
                Exit Do
            Else
                Rs.Close()
                ' The count is read again on each try, so the candidate is always the current
                ' count plus Ind.
                Rs.Open("SELECT COUNT(*) FROM Anagrafiche", Base, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                CreaCodiceAzienda = CStr(Rs.Fields(0).Value + Ind)
                Ind = Ind + 1
                Rs.Close()
            End If
        Loop
        Exit Function

Errore:
        ' On an "N" answer the function returns the candidate it held when the error occurred,
        ' which is empty if the first count failed.
        If GestioneERRORE(Err.Number, Err.Description, " CreaCodiceAzienda", False) <> "N" Then
            Resume Next
        End If
    End Function
    ''' <summary>
    ''' Turns amount text into a whole-number string: blank or non-numeric text becomes 0, an amount
    ''' strictly between 0 and 1 is raised to 1 so it does not round away to 0, and the rest is
    ''' rounded by CLng.
    ''' </summary>
    Public Function ArrotondaImporto(Importo As String) As String

        If Trim(Importo) = "" Then Importo = "0"
        If Not IsNumeric(Importo) Then Importo = "0"
        ' Example: "0.4" becomes 1 and returns "1"; "-0.4" is not raised and CLng gives 0.
        ' IsNumeric and CDbl follow the current culture's decimal separator.
        If CDbl(Importo) > 0 And CDbl(Importo) < 1 Then
            Importo = 1
        End If
        ' CLng rounds halves to even, so 2.5 gives 2 and 3.5 gives 4; FormatNumber with default
        ' tri-states takes digit grouping from the regional settings, so 1234 may come out as
        ' "1.234" or "1,234".
        ArrotondaImporto = FormatNumber(CLng(Importo), 0, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)

    End Function
    ''' <summary>
    ''' Zero-pads an integer to at least Lung digits: "42" with Lung 5 builds the mask "00000" and
    ''' returns "00042". Longer values are not cut ("123456" with 3 stays "123456"), blank gives all
    ''' zeros, and non-numeric text makes CLng throw, since there is no handler here.
    ''' </summary>
    Public Function FormattaNumero(Stringa As String, Lung As Integer) As String
        Dim Cont As Integer, Forma As String

        If Trim(Stringa) = "" Then Stringa = "0"

        Forma = ""
        For Cont = 1 To Lung
            Forma = Forma & "0"
        Next Cont

        FormattaNumero = Format(CLng(Stringa), Forma)

    End Function
    ''' <summary>
    ''' Opens a file or link with its associated program, trying up to three ways in turn.
    ''' </summary>
    Public Sub ApriLink(ByVal ILink As String)
        'FUNZIONE PER APRIRE LINK AL SITO DEL PRODUTTORE ED PER OPEN FILE
        Dim p As New Process
        Dim winLoc As String = System.Environment.GetFolderPath(Environment.SpecialFolder.System)

        Try
            p.StartInfo.FileName = ILink
            p.StartInfo.Arguments = ""
            ' UseShellExecute lets the shell choose the program from the file type or URL scheme.
            p.StartInfo.UseShellExecute = True
            p.Start()
        Catch ex As Exception When Environment.OSVersion.Platform = PlatformID.Unix
            ' Mono's shell start does not hand links to the desktop: xdg-open opens them on Linux.
            Process.Start(New ProcessStartInfo("xdg-open", """" & Trim(ILink) & """") With {.UseShellExecute = False})
        Catch ex As Exception
            ' Fallback on other platforms: rundll32 with OpenAs_RunDLL shows the Windows "Open
            ' with" dialog for the path so the user can pick a program; an error here is not
            ' caught.
            p.StartInfo.FileName = "rundll32.exe"
            p.StartInfo.Arguments = "shell32.dll,OpenAs_RunDLL " & ILink
            p.Start()
        End Try

    End Sub
    ''' <summary>
    ''' Loads and checks the licence, then returns the licence object's RestuisciM15GG answer; when
    ''' that is true it also opens the licence window non-modal and on top, so the caller goes on
    ''' while it is shown.
    ''' </summary>
    Public Function VersioneDemo() As Boolean

        Dim Licenza As New SkeyLicenzaIntra2023.Licenza
        Dim aa As Boolean


        Licenza.RecuperaLicenza()
        Licenza.ControlloLicenza()

        ' The returned value comes from this first call; the second call only decides whether to
        ' show the window.
        aa = Licenza.RestuisciM15GG()
        If Licenza.RestuisciM15GG() Then
            Dim FLicenza As New frmLicenza

            FLicenza.Show()
            FLicenza.TopMost = True

        End If
        Licenza = Nothing

        Return aa

    End Function
    ''' <summary>
    ''' Unless the "Priorità" setting is exactly "0" (a missing setting reads as "" and so counts as
    ''' not "0"), records in the update tool's registry section its install path, this program's
    ''' name and its release string, without starting the tool.
    ''' </summary>
    Public Sub LanciaLogDiAccesso()

        Dim PriorLogDiAccesso As String
        Dim Path As String, Rel As String

        PriorLogDiAccesso = GetSetting("ZallaFenLiveUpdate", "Intrastat2023", "Priorità", "")
        If PriorLogDiAccesso <> "0" Then
            ' The stored path wins; the Program Files default is used only when none is stored,
            ' and is then written back so it persists.
            Path = GetSetting("ZallaFenLiveUpdate", "Costanti", "PathLiveUpdate", System.Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) & "\WelvaNor\ZallaFenLiveUpdate\")
            SaveSetting("ZallaFenLiveUpdate", "Costanti", "PathLiveUpdate", Path)
            SaveSetting("ZallaFenLiveUpdate", "InfoProgramma", "NomeProgramma", "Intrastat2023")
            ' Release string: major, then minor and revision each padded to three digits, so
            ' version 3.2.15 gives "3002015"; the build number is not used.
            Rel = My.Application.Info.Version.Major & Format(My.Application.Info.Version.Minor, "000") & Format(My.Application.Info.Version.Revision, "000")
            SaveSetting("ZallaFenLiveUpdate", "InfoProgramma", "RelProgramma", Rel)
        End If


    End Sub

    ''' <summary>
    ''' Starts the update tool at most once per calendar day when Automatico is true, and every time
    ''' otherwise.
    ''' </summary>
    Public Sub ControlloAggiornamentoSito(Automatico As Boolean)

        Dim Rs As New ADODB.Recordset
        Dim EffAgg As Boolean = False
        Dim Path As String, Rel As String
        Dim PriorLogDiAccesso As String

        PriorLogDiAccesso = GetSetting("ZallaFenLiveUpdate", "Intrastat2023", "Priorità", "")
        Try
            ' A "0" priority turns an automatic call into a manual one, which always runs the
            ' update.
            If PriorLogDiAccesso = "0" Then
                Automatico = False
            End If
            If Automatico = True Then
                Rs.Open("SELECT * FROM COSTANTI WHERE CODICE='AGGIORNAMENTO'", Base, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
                ' First automatic run: the AGGIORNAMENTO row is created with today's date and the
                ' update runs.
                If Rs.EOF = True Then
                    Rs.AddNew()
                    Rs.Fields("Codice").Value = "AGGIORNAMENTO"
                    ' The date is stored as short-date text in the current culture, so it is read
                    ' back with IsDate and CDate under the same settings.
                    Rs.Fields("descrizione").Value = CStr(CDate(FormatDateTime(Now, DateFormat.ShortDate)))
                    Rs.Update()
                    EffAgg = True
                Else
                    ' Later automatic runs update only when today is after the stored date; a
                    ' stored text that is not a date stops automatic updates until a manual run
                    ' rewrites it.
                    If IsDate(Rs.Fields("descrizione").Value) Then
                        If CDate(FormatDateTime(Now, DateFormat.ShortDate)) > CDate(FormatDateTime(CDate(Rs.Fields("descrizione").Value), DateFormat.ShortDate)) Then EffAgg = True
                    End If
                End If
                Rs.Close()
            Else
                EffAgg = True
            End If

            If EffAgg = True Then
                Path = GetSetting("ZallaFenLiveUpdate", "Costanti", "PathLiveUpdate", System.Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) & "\WelvaNor\ZallaFenLiveUpdate\")

                SaveSetting("ZallaFenLiveUpdate", "Costanti", "PathLiveUpdate", Path)
                SaveSetting("ZallaFenLiveUpdate", "InfoProgramma", "NomeProgramma", "Intrastat2023")
                Rel = My.Application.Info.Version.Major & Format(My.Application.Info.Version.Minor, "000") & Format(My.Application.Info.Version.Revision, "000")
                SaveSetting("ZallaFenLiveUpdate", "InfoProgramma", "RelProgramma", Rel)

                ' The tool is launched only if its exe is in the stored folder; the date below is
                ' stamped either way.
                If (System.IO.File.Exists(Path & "ZallaFenLiveUpdate.exe")) Then
                    ApriLink(Path & "ZallaFenLiveUpdate.exe")
                End If

                ' Stamps today's date so further automatic calls that day do nothing; when no row
                ' exists yet (a manual run before any automatic one), nothing is written.
                Rs.Open("SELECT * FROM COSTANTI WHERE CODICE='AGGIORNAMENTO'", Base, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
                If Rs.EOF = False Then
                    Rs.Fields("Codice").Value = "AGGIORNAMENTO"
                    Rs.Fields("descrizione").Value = CStr(CDate(FormatDateTime(Now, DateFormat.ShortDate)))
                    Rs.Update()
                End If
                Rs.Close()
            End If
        Catch ex As Exception
            ' Any failure, in the database or the launch, ends the routine with its message shown.
            MsgBox(ex.Message, MsgBoxStyle.Information, "Controllo:")
        End Try

    End Sub
    Public Sub Aspetta(Secondi As Long)
        ' Thread.Sleep counts milliseconds; CInt throws OverflowException for values outside the
        ' Integer range.
        System.Threading.Thread.Sleep(CInt(Secondi))
    End Sub
    ''' <summary>
    ''' Compares version V with version N part by part and returns True when V is lower (Minore
    ''' true) or higher (Minore false); equal versions give False.
    ''' </summary>
    Public Function ControlloVersione(MajV As Integer, MinV As Integer, RevV As Integer, MajN As Integer, MinN As Integer, RevN As Integer, Minore As Boolean) As Boolean

        ControlloVersione = False

        If Minore = True Then
            ' Trace with Minore true: V 1.2.3 against N 1.3.0 fails the major test, then minor 2 <
            ' 3 with major 1 <= 1 gives True; V 1.5.0 against N 1.4.9 has revision 0 < 9 but minor
            ' 5 > 4, so False.
            If MajV < MajN Then GoTo FineControllo
            If MinV < MinN Then If MajV <= MajN Then GoTo FineControllo
            If RevV < RevN Then If MajV <= MajN Then If MinV <= MinN Then GoTo FineControllo
        Else
            ' The same tests with V and N swapped: True when N is lower than V.
            If MajN < MajV Then GoTo FineControllo
            If MinN < MinV Then If MajN <= MajV Then GoTo FineControllo
            If RevN < RevV Then If MajN <= MajV Then If MinN <= MinV Then GoTo FineControllo
        End If

        Exit Function

FineControllo:

        ControlloVersione = True

    End Function
    ''' <summary>
    ''' Access/Jet SQL reads text between # signs as a date literal; the default pattern puts the
    ''' month before the day.
    ''' </summary>
    Public Function DQ(DataVB As Date, Optional Formato As String = "MM/dd/yyyy") As String

        DQ = "#" & Format(DataVB, Formato) & "#"

    End Function
    ''' <summary>
    ''' False only for the ten listed codes; any other code, including an empty or unknown one,
    ''' counts as using the euro.
    ''' </summary>
    Public Function StatoConValutaEuro(cStato As String) As Boolean

        Select Case cStato

            Case "BG", "CZ", "DK", "EE", "GB", "HU", "LV", "PL", "RO", "SE"

                StatoConValutaEuro = False

            Case Else

                StatoConValutaEuro = True

        End Select

    End Function
    ''' <summary>
    ''' Offline format check of a VAT number without its state prefix: every character must first be
    ''' a letter A–Z or a digit, then the text must fit one of the state's patterns. Unlisted states
    ''' always pass.
    ''' </summary>
    Public Function ControlloCodiceIVAEuropeo(CodiceStato As String, CodiceIVA As String) As Boolean
        '------------------------------------------------------------------------------------------------------------
        Dim Ind As Integer
        ControlloCodiceIVAEuropeo = False


        For Ind = 1 To Len(CodiceIVA)
            ' Spaces, dots and hyphens make the function return False at once; "123 456" fails
            ' while "123456" goes on to the state patterns.
            If Mid(CodiceIVA, Ind, 1) Like "[!A-Z]" Then
                If Not (Mid(CodiceIVA, Ind, 1) Like "#") Then Exit Function
            End If
        Next

        ' In Like patterns # is one digit, ? any one character and [A-Z] one letter, and the whole
        ' text must match, so the length is fixed by the pattern: IT "01234567890" passes, a
        ' 10-digit one fails.
        Select Case CodiceStato
            Case "AT" 'Austria	        AT – UNO DI CUI ALCUNE PARTI
                If CodiceIVA Like "U########" Then ControlloCodiceIVAEuropeo = True
            Case "BE" 'Belgio	        BE 0999.999.999
                If CodiceIVA Like "0#########" Then ControlloCodiceIVAEuropeo = True
            Case "BG" 'Bulgaria	        BG 999999999 oppure 9999999999
                If CodiceIVA Like "#########" Then ControlloCodiceIVAEuropeo = True
                If CodiceIVA Like "##########" Then ControlloCodiceIVAEuropeo = True
            Case "CY" 'Cipro	        CY AA99999A
                If CodiceIVA Like "########[A-Z]" Then ControlloCodiceIVAEuropeo = True
            Case "DK" 'Danimarca	    DK – 9999 9999
                If CodiceIVA Like "########" Then ControlloCodiceIVAEuropeo = True
            Case "EE" 'Estonia	        EE 999999999
                If CodiceIVA Like "#########" Then ControlloCodiceIVAEuropeo = True
            Case "FI" 'Finlandia	    FI 99999999
                If CodiceIVA Like "########" Then ControlloCodiceIVAEuropeo = True
            Case "FR" 'Francia	        FR 99 999999999
                ' The first two characters may be any digits or letters, since the loop above
                ' already allowed only those; the last nine must be digits.
                If Len(CodiceIVA) = 11 Then
                    If Mid(CodiceIVA, 3, 9) Like "#########" Then
                        If Mid(CodiceIVA, 1, 2) Like "??" Then
                            ControlloCodiceIVAEuropeo = True
                        ElseIf Mid(CodiceIVA, 1, 2) Like "##" Then
                            ControlloCodiceIVAEuropeo = True

                        End If
                    End If
                End If

            Case "DE" 'Germania	        DE 999999999
                If CodiceIVA Like "#########" Then ControlloCodiceIVAEuropeo = True
            ' The length selects the pattern; any other length leaves the result False.
            Case "GB" 'Gran Bretagna	    GB 999 9999 12 o 999 9999 12//42 oppure  GDxxx o HAxxx
                Select Case Len(CodiceIVA)
                    Case 9 'GB 999 9999 12
                        If CodiceIVA Like "#########" Then ControlloCodiceIVAEuropeo = True
                    Case 12 'GB 999 9999 12//42   
                        If CodiceIVA Like "############" Then ControlloCodiceIVAEuropeo = True
                    Case 5 'GB GDxxx o GB HAxxx
                        If CodiceIVA Like "GD###" Then ControlloCodiceIVAEuropeo = True
                        If CodiceIVA Like "HA###" Then ControlloCodiceIVAEuropeo = True

                End Select
            Case "HR" 'Croazia	        HR 99999999999
                If CodiceIVA Like "###########" Then ControlloCodiceIVAEuropeo = True
            Case "EL" 'Grecia	        EL 999999999
                If CodiceIVA Like "#########" Then ControlloCodiceIVAEuropeo = True
            Case "IE" 'Irlanda	        IE 9?99999A oppure IE 9?99999AA
                Select Case Len(CodiceIVA)
                    Case 8
                        If CodiceIVA Like "#?#####[A-Z]" Then ControlloCodiceIVAEuropeo = True
                    Case 9
                        If CodiceIVA Like "#######[A-Z][A-Z]" Then ControlloCodiceIVAEuropeo = True
                End Select
            Case "IT" 'Italia	        IT 99999999999
                If CodiceIVA Like "###########" Then ControlloCodiceIVAEuropeo = True
            Case "LV" 'Lettonia	        LV 99999999999
                If CodiceIVA Like "###########" Then ControlloCodiceIVAEuropeo = True
            Case "LT" 'Lituania         LT 999999999 oppure 999999999999
                Select Case Len(CodiceIVA)
                    Case 9
                        If CodiceIVA Like "#########" Then ControlloCodiceIVAEuropeo = True
                    Case 12
                        If CodiceIVA Like "############" Then ControlloCodiceIVAEuropeo = True
                End Select
            Case "LU" 'Lussemburgo	    LU 99999999
                If CodiceIVA Like "########" Then ControlloCodiceIVAEuropeo = True
            Case "MT" 'Malta	        MT 99999999
                If CodiceIVA Like "########" Then ControlloCodiceIVAEuropeo = True
            Case "NL" 'Olanda	        NL 999999999B99
                ' The "B" is literal: "123456789B01" passes.
                If CodiceIVA Like "#########B##" Then ControlloCodiceIVAEuropeo = True
            Case "PL" 'Polania	        PL 9999999999
                If CodiceIVA Like "##########" Then ControlloCodiceIVAEuropeo = True
            Case "PT" 'Portogallo	    PT 999999999
                If CodiceIVA Like "#########" Then ControlloCodiceIVAEuropeo = True
            Case "CZ" 'repubblica Ceca	CZ 99999999, oppure 999999999, oppure 9999999999
                Select Case Len(CodiceIVA)
                    Case 8
                        If CodiceIVA Like "########" Then ControlloCodiceIVAEuropeo = True
                    Case 9
                        If CodiceIVA Like "#########" Then ControlloCodiceIVAEuropeo = True
                    Case 10
                        If CodiceIVA Like "##########" Then ControlloCodiceIVAEuropeo = True
                End Select
            ' Any all-digit text of 2 to 10 characters passes; a single digit or 11 digits fail.
            Case "RO" 'Romania	        RO 2 – 10 cifre (almeno una cifra)
                If (Len(CodiceIVA) >= 2) And (Len(CodiceIVA) <= 10) Then
                    Select Case Len(CodiceIVA)
                        Case 2
                            If CodiceIVA Like "##" Then ControlloCodiceIVAEuropeo = True
                        Case 3
                            If CodiceIVA Like "###" Then ControlloCodiceIVAEuropeo = True
                        Case 4
                            If CodiceIVA Like "####" Then ControlloCodiceIVAEuropeo = True
                        Case 5
                            If CodiceIVA Like "#####" Then ControlloCodiceIVAEuropeo = True
                        Case 6
                            If CodiceIVA Like "######" Then ControlloCodiceIVAEuropeo = True
                        Case 7
                            If CodiceIVA Like "#######" Then ControlloCodiceIVAEuropeo = True
                        Case 8
                            If CodiceIVA Like "########" Then ControlloCodiceIVAEuropeo = True
                        Case 9
                            If CodiceIVA Like "#########" Then ControlloCodiceIVAEuropeo = True
                        Case 10
                            If CodiceIVA Like "##########" Then ControlloCodiceIVAEuropeo = True
                    End Select
                End If
            Case "SK" 'Slovacchia	    SK 9999999999
                If CodiceIVA Like "##########" Then ControlloCodiceIVAEuropeo = True
            Case "SI" 'Slovenia	        SI 99999999
                If CodiceIVA Like "########" Then ControlloCodiceIVAEuropeo = True
            ' Three shapes pass: a letter plus eight digits, eight digits plus a letter, or a
            ' letter, seven digits and a letter.
            Case "ES" 'Spagna	        ES L9999999L
                If CodiceIVA Like "[A-Z]########" Then ControlloCodiceIVAEuropeo = True
                If CodiceIVA Like "########[A-Z]" Then ControlloCodiceIVAEuropeo = True
                If CodiceIVA Like "[A-Z]#######[A-Z]" Then ControlloCodiceIVAEuropeo = True
            Case "SE" 'Svezia	        SE – 999999999999:
                If CodiceIVA Like "############" Then ControlloCodiceIVAEuropeo = True
            Case "HU" 'Ungheria	        HU 99999999
                If CodiceIVA Like "########" Then ControlloCodiceIVAEuropeo = True
            ' Codes of unlisted states are not pattern-checked; any text that passed the character
            ' loop, even an empty one, is accepted.
            Case Else
                ControlloCodiceIVAEuropeo = True
        End Select

    End Function
    ''' <summary>
    ''' Doubles every single quote so the text can sit inside a quoted SQL literal. Trace "O'Neil":
    ''' the quote at position 2 gives "O''Neil", and the index jumps past the added quote so it is
    ''' not doubled again.
    ''' </summary>
    Public Function FmtSQLPar(Par As String) As String
        Dim Ind As Integer

        Ind = 1
        Do While Ind <= Len(Par)
            If Mid(Par, Ind, 1) = "'" Then
                Par = Left(Par, Ind) & "'" & Mid(Par, Ind + 1)
                Ind = Ind + 1
            End If
            Ind = Ind + 1
        Loop

        FmtSQLPar = Par

    End Function

    ''' <summary>
    ''' Sets the page orientation and, by numeric command value, hides two preview commands and
    ''' shows eleven others.
    ''' </summary>
    Public Sub ImpostaAnteprimaListe(pb As DevExpress.XtraPrinting.PrintingSystemBase, LandScape As Boolean)
        pb.PageSettings.Landscape = LandScape
        pb.SetCommandVisibility(CType(64, DevExpress.XtraPrinting.PrintingSystemCommand), DevExpress.XtraPrinting.CommandVisibility.None)
        pb.SetCommandVisibility(CType(65, DevExpress.XtraPrinting.PrintingSystemCommand), DevExpress.XtraPrinting.CommandVisibility.None)
        pb.SetCommandVisibility(CType(69, DevExpress.XtraPrinting.PrintingSystemCommand), DevExpress.XtraPrinting.CommandVisibility.All)
        pb.SetCommandVisibility(CType(7, DevExpress.XtraPrinting.PrintingSystemCommand), DevExpress.XtraPrinting.CommandVisibility.All)
        pb.SetCommandVisibility(CType(42, DevExpress.XtraPrinting.PrintingSystemCommand), DevExpress.XtraPrinting.CommandVisibility.All)
        pb.SetCommandVisibility(CType(47, DevExpress.XtraPrinting.PrintingSystemCommand), DevExpress.XtraPrinting.CommandVisibility.All)
        pb.SetCommandVisibility(CType(45, DevExpress.XtraPrinting.PrintingSystemCommand), DevExpress.XtraPrinting.CommandVisibility.All)
        pb.SetCommandVisibility(CType(44, DevExpress.XtraPrinting.PrintingSystemCommand), DevExpress.XtraPrinting.CommandVisibility.All)
        pb.SetCommandVisibility(CType(46, DevExpress.XtraPrinting.PrintingSystemCommand), DevExpress.XtraPrinting.CommandVisibility.All)
        pb.SetCommandVisibility(CType(43, DevExpress.XtraPrinting.PrintingSystemCommand), DevExpress.XtraPrinting.CommandVisibility.All)
        pb.SetCommandVisibility(CType(40, DevExpress.XtraPrinting.PrintingSystemCommand), DevExpress.XtraPrinting.CommandVisibility.All)
        pb.SetCommandVisibility(CType(41, DevExpress.XtraPrinting.PrintingSystemCommand), DevExpress.XtraPrinting.CommandVisibility.All)
        pb.SetCommandVisibility(CType(48, DevExpress.XtraPrinting.PrintingSystemCommand), DevExpress.XtraPrinting.CommandVisibility.All)

    End Sub

    ''' <summary>
    ''' Copies the recordset's columns (same order and types) and its rows, from the current one to the
    ''' end, into the named table of the data set, creating it when missing, as
    ''' OleDbDataAdapter.Fill did with a recordset. The rows come in unchanged, so Delete marks them.
    ''' </summary>
    Public Sub RiempiDataSet(ds As DataSet, rs As ADODB.Recordset, Tabella As String)
        Dim Dt As DataTable = ds.Tables(Tabella), i As Integer
        ' An existing table is reused: columns already there keep their type and new rows are
        ' appended, so filling twice duplicates the rows.
        If Dt Is Nothing Then Dt = ds.Tables.Add(Tabella)
        For i = 0 To rs.Fields.Count - 1
            If Not Dt.Columns.Contains(rs.Fields(i).Name) Then Dt.Columns.Add(rs.Fields(i).Name, TipoColonna(rs.Fields(i).Type))
        Next
        ' Reads from the recordset's current position and leaves it at EOF; the caller must
        ' reposition it to read it again.
        Do Until rs.EOF
            Dim Riga As DataRow = Dt.NewRow
            For i = 0 To rs.Fields.Count - 1
                ' Null field values arrive as DBNull and are stored as such.
                Riga(rs.Fields(i).Name) = rs.Fields(i).Value
            Next
            Dt.Rows.Add(Riga)
            Riga.AcceptChanges()
            rs.MoveNext()
        Loop
    End Sub
    ''' <summary>
    ''' ADO types without a case here, including the other text types, become Object columns holding
    ''' the raw values.
    ''' </summary>
    Private Function TipoColonna(Tipo As ADODB.DataTypeEnum) As Type
        Select Case Tipo
            Case ADODB.DataTypeEnum.adVarWChar : Return GetType(String)
            Case ADODB.DataTypeEnum.adBoolean : Return GetType(Boolean)
            Case ADODB.DataTypeEnum.adDate : Return GetType(Date)
            Case ADODB.DataTypeEnum.adDouble : Return GetType(Double)
            Case ADODB.DataTypeEnum.adSingle : Return GetType(Single)
            Case ADODB.DataTypeEnum.adBigInt : Return GetType(Long)
            Case ADODB.DataTypeEnum.adInteger : Return GetType(Integer)
            Case ADODB.DataTypeEnum.adSmallInt : Return GetType(Short)
            Case Else : Return GetType(Object)
        End Select
    End Function

End Module
