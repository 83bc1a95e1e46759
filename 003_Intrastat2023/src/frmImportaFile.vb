' Imports a fixed-width Intrastat exchange file chosen by the user into the ADO database. Each
' line is cut into fields by character position, and each record becomes one new row in a header
' table or in a detail table. The click handler calls ImportaCEE, which first runs
' ProvaLetturaFile as a read-through check and then reads the file a second time, line by line. A
' code-0 record inserts a M_INTRA_FRONTESPIZIO row and resolves the declarant in Anagrafiche. It
' also leaves the header ID, model type, year, periodicity and period in locals, which every later
' detail record (codes 1 to 5) reuses until the next header. LNeg supports the header parse by
' turning a trailing letter back into a digit for one signed total.
Imports ADODB
''' <summary>
''' Form that holds the import entry points. Apart from the OpenFileDialog member, every piece of
''' parsing state lives in locals of ImportaCEE, so each import run starts from a clean context and
''' nothing carries over between two imports.
''' </summary>
Public Class frmImportaFile
    ''' <summary>
    ''' Runs the whole import synchronously on the UI thread. ImportaCEE disables the form itself
    ''' while it works, so this handler only forwards the click.
    ''' </summary>
    Private Sub txtImportCEE_Click(sender As Object, e As EventArgs) Handles txtImportCEE.Click
        ImportaCEE()
    End Sub
    ''' <summary>
    ''' Pre-check that returns True unless the file cannot be read or its first line fails the
    ''' 75-character rule. Only the very first line read is inspected, because PrimoGiro is cleared
    ''' after the first pass whatever that line held. A blank first line, or one starting with EURO,
    ''' therefore passes with no length check at all. The rest of the file is read only to reach the
    ''' end, so a read error anywhere still turns into False. Every failure shows its own message
    ''' box, so the caller only tests the result.
    ''' </summary>
    Private Function ProvaLetturaFile(ByVal NF As String) As Boolean

        ' Success is the default; only the length test and the Catch block set the result to
        ' False.
        ProvaLetturaFile = True

        Dim Riga As String = ""
        ' True only during the first loop iteration; it decides which single line gets the length
        ' test.
        Dim PrimoGiro As Boolean = True

        Try

            ' StreamReader opened on a path detects a byte-order mark and otherwise decodes as
            ' UTF-8, so Len below counts decoded characters, not bytes.
            Using sr As New IO.StreamReader(NF)

                Do
                    'Legge una riga
                    Riga = sr.ReadLine

                    ' ReadLine returns Nothing at end of file; the Loop Until test on the same
                    ' variable then ends the loop after this pass.
                    If Not IsNothing(Riga) Then

                        If Trim(Riga) <> "" Then
                            ' Lines that begin with EURO are data records with their own, longer
                            ' layouts, so the 75-character rule is meant only for a protocol line
                            ' placed in front of them.
                            If Mid(Riga, 1, 4) <> "EURO" Then

                                If PrimoGiro Then

                                    ' Example: a first line of exactly 75 characters passes, while
                                    ' one of 74 or 76 characters fails and stops reading at once.
                                    If Len(Riga) <> 75 Then

                                        ProvaLetturaFile = False
                                        MsgBox("Il file non ha le specifiche scambi.cee o non è un flusso di tipo Intrastat", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Controllo file scambi.cee")

                                        ' Leaving the loop early still reaches the Close below and
                                        ' the end of the Using block, so the file is released on
                                        ' this path too.
                                        Exit Do

                                    End If

                                End If

                            End If

                        End If

                    End If

                    ' Cleared after every pass, a blank first line included, so at most one line
                    ' is ever length-checked.
                    PrimoGiro = False
                Loop Until IsNothing(Riga)

                sr.Close()

            End Using

        Catch ex As Exception

            ' Any exception from opening or reading, such as a missing file or denied access,
            ' becomes False plus a message; nothing is rethrown to the caller.
            ProvaLetturaFile = False
            MsgBox("Errore durante la lettura del file. " & ex.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Controllo file scambi.cee")

        End Try

    End Function
    ''' <summary>
    ''' Lets the user pick a file, validates it with ProvaLetturaFile, then reads it again and turns
    ''' each EURO record into a database row. A non-EURO line is taken as a 75-character protocol
    ''' line whose identifier must match a fixed pattern and which must be followed directly by a
    ''' EURO line. Any mismatch aborts with a message, leaving rows already written in place. Header
    ''' records (code 0) set the context that the detail records (codes 1 to 5) after them rely on.
    ''' ModelliImportati and AziendeImportate only choose the closing message.
    ''' </summary>
    Private Sub ImportaCEE()
        Dim NomeFile As String
        ' Set True as soon as any non-blank line reaches the record handling, whatever its record
        ' code; it stays False only for a file holding nothing but blank lines.
        Dim ModelliImportati As Boolean = False
        ' Set True whenever SalvaAnagraficha is called for a declarant not yet in Anagrafiche; it
        ' switches the final message to the longer one about the missing company name.
        Dim AziendeImportate As Boolean = False
        ' Source of NRIFERIMENTO for headers read before any protocol line. It starts at 1 on
        ' every run and rises by one per such header, so numbering is not continued from earlier
        ' imports.
        Dim NumeroProgressivo As Long = 1

        ' Clearing FileName first means a dialog closed without a choice leaves an empty name,
        ' which the test below treats as nothing to do; the ShowDialog result itself is not
        ' checked.
        OpenFileDialog.FileName = ""
        OpenFileDialog.Title = "Importa file scambi.cee"
        OpenFileDialog.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
        OpenFileDialog.ShowDialog()
        NomeFile = OpenFileDialog.FileName

        ' An empty name ends the method silently, with the form never disabled.
        If NomeFile <> "" Then

            ' The check opens and reads the file once; the import then opens it again from the
            ' start, so the file must still be readable between the two passes.
            If ProvaLetturaFile(NomeFile) Then


                Dim RigaFile As String = ""

                Try

                    Using sr As New IO.StreamReader(NomeFile)

                        ' Two ADO recordsets are reused for every query and insert. Each Open on
                        ' one of them is paired with a Close before its next Open, since an ADO
                        ' Recordset cannot be opened again while it is still open.
                        Dim MyR As New Recordset
                        Dim MyR2 As New Recordset

                        ' Protocol-line fields; only indices 1, 3, 5, 7 and 8 are filled. They
                        ' keep their values across later records until another protocol line
                        ' overwrites them.
                        Dim aDatiProtocollo(8) As String
                        ' Scratch array reused for every record. Indices 1 to 4 hold the common
                        ' EURO prefix, and higher indices hold record-specific fields whose
                        ' meaning depends on the record code and the model type.
                        Dim aDati(22) As String

                        ' TipoRecord, PeriodicitàFlusso, PeriodoFlusso and AnnoFlusso are copied
                        ' from the latest code-0 record. TipoRecord picks the INTRA-1 tables for
                        ' 'C' and the INTRA-2 tables otherwise, and periodicity 'M' enables the
                        ' monthly-only columns. Year and period are stored on each detail row.
                        ' Before the first header they are all empty, so early details go to the
                        ' INTRA-2 tables.
                        Dim TipoRecord As String = ""
                        Dim PeriodicitàFlusso As String = ""
                        Dim PeriodoFlusso As String = ""
                        Dim AnnoFlusso As String = ""
                        ' Anagrafiche data of the current declarant: 0 CodiceAna, 1
                        ' RagioneSociale, 2 Nome, 3 DelegatoRagioneSociale, 4 CodiceUA, 5
                        ' SezioneDoganale, 6 ProgressivoSede. They are reset on each header and
                        ' copied into the header row, and CodiceAna also into every detail row.
                        Dim DatiFiscali(6) As String

                        Dim Persona As Boolean = False

                        Dim x As Integer

                        ' ID of the header row inserted last; each detail row stores it in its own
                        ' ID column. It is 0 for details that come before any header.
                        Dim IDTestata As Long = 0

                        ' Becomes True at the first valid protocol line and is never reset. From
                        ' then on, every later header takes NRIFERIMENTO, DataFile and NFile from
                        ' protocol data instead of from NumeroProgressivo, and Anagrafiche rows
                        ' are created with protocol fields.
                        Dim NumeroFlussoMigliorato As Boolean = False

                        ' The form is disabled and the wait cursor shown for the whole run. Every
                        ' exit below, whether an early Exit Sub, the normal end or the Catch
                        ' block, restores both.
                        Me.Enabled = False
                        Cursor.Current = Cursors.WaitCursor

                        Do

                            ' Each iteration consumes one line; the protocol branch below may
                            ' consume a second one.
                            RigaFile = sr.ReadLine

                            If Not IsNothing(RigaFile) Then

                                ' Blank or whitespace-only lines are skipped entirely and never
                                ' count as records.
                                If Trim(RigaFile) <> "" Then

                                    ' Any non-EURO line is handled as a protocol line, so protocol
                                    ' lines may appear before any EURO block, not only at the top
                                    ' of the file.
                                    If Mid(RigaFile, 1, 4) <> "EURO" Then
                                        'Prima riga (deve essere solo una se esiste)


                                        If Len(RigaFile) <> 75 Then

                                            ' Unlike ProvaLetturaFile, which tests only the first
                                            ' line, every non-EURO line is length-checked here. A
                                            ' stray short line late in the file therefore aborts
                                            ' the import after earlier rows were already written.
                                            MsgBox("Il file non ha le specifiche scambi.cee o non è un flusso di tipo Intrastat", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Controllo file scambi.cee")
                                            Me.Enabled = True
                                            Cursor.Current = Cursors.Default
                                            Exit Sub

                                        Else

                                            ' Positions in the 75-character protocol line, 1-based
                                            ' as Mid counts them: 1-4, 17-28, 41-46, 51-66 and
                                            ' 67-69. Each value is trimmed.
                                            aDatiProtocollo(1) = Trim(Mid(RigaFile, 1, 4)) 'Indicazione flusso (deve essere EURO)
                                            aDatiProtocollo(3) = Trim(Mid(RigaFile, 17, 12)) 'Numero identificativo del flusso
                                            aDatiProtocollo(5) = Trim(Mid(RigaFile, 41, 6)) 'Codice ditta
                                            aDatiProtocollo(7) = Trim(Mid(RigaFile, 51, 16)) 'Nome file che verrà creato
                                            aDatiProtocollo(8) = Trim(Mid(RigaFile, 67, 3)) 'Codice flusso (dovrà essere SEC, SED o SES)

                                            If aDatiProtocollo(3) Like "????????.I??" Then
                                            Else

                                                MsgBox("Il file non ha le specifiche scambi.cee o non è un flusso di tipo Intrastat", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Controllo file scambi.cee")
                                                Me.Enabled = True
                                                Cursor.Current = Cursors.Default
                                                Exit Sub

                                            End If

                                            ' Set only after the pattern test, so a rejected
                                            ' protocol line never switches the numbering mode.
                                            NumeroFlussoMigliorato = True

                                            'Prima riga del flusso in Intra (quella con EURO)
                                            RigaFile = sr.ReadLine()
                                            ' The line after a protocol line must be a EURO
                                            ' record. At end of file ReadLine returns Nothing, Mid
                                            ' yields an empty string, and this check aborts as
                                            ' well. A valid EURO line read here falls through to
                                            ' the record handling below as the current line.
                                            If Mid(RigaFile, 1, 4) <> "EURO" Then

                                                MsgBox("Il file non ha le specifiche scambi.cee o non è un flusso di tipo Intrastat", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Controllo file scambi.cee")
                                                Me.Enabled = True
                                                Cursor.Current = Cursors.Default
                                                Exit Sub

                                            End If

                                        End If

                                    End If

                                    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                                    'INIZIO GESTIONE RECORDS
                                    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

                                    'Azzero aDati
                                    For x = 0 To 22

                                        ' Clears every field so nothing from the previous record
                                        ' leaks into this one; the record-specific branches clear
                                        ' their own ranges again.
                                        aDati(x) = ""

                                    Next

                                    ' Any line reaching this point counts as imported, even when
                                    ' its record code matches none of the cases below.
                                    ModelliImportati = True

                                    'aDati(0) - Nessuno
                                    'aDati(1) - Indicazione costante Euro
                                    aDati(1) = Trim(Mid(RigaFile, 1, 5))

                                    'aDati(2) - Numero progressivo in file scambi.cee
                                    aDati(2) = Trim(Mid(RigaFile, 6, 11))

                                    'aDati(3) - Numero progressivo a 6 cifre - numero del file trasmesso
                                    aDati(3) = Trim(Mid(RigaFile, 17, 6))

                                    'aDati(4) - Codice record: 0,1,2,3,4,5
                                    aDati(4) = Trim(Mid(RigaFile, 23, 1))

                                    ' The record code at position 23 selects the layout. Codes
                                    ' other than 0 to 5 fall through with nothing written, and
                                    ' codes 1 to 5 rely on the context left by the latest code-0
                                    ' record.
                                    Select Case aDati(4)

                                        ' Header record: stores model type, year, periodicity and
                                        ' period for the details that follow. It then resolves the
                                        ' declarant in Anagrafiche and inserts a
                                        ' M_INTRA_FRONTESPIZIO row whose ID links those details.
                                        Case "0"

                                            'RECORD DI TESTATA

                                            'aDati(5) - Progressivo record
                                            aDati(5) = Trim(Mid(RigaFile, 24, 5))
                                            'aDati(6) - Tipo record
                                            aDati(6) = Trim(Mid(RigaFile, 29, 1))
                                            'Capiamo che tipo di modello e che periodo è dal TipoRecord (aDati6)
                                            TipoRecord = aDati(6)

                                            'aDati(7) - Anno
                                            aDati(7) = Trim(Mid(RigaFile, 30, 2))
                                            'Capiamo l'anno (prime due cifre) del flusso
                                            AnnoFlusso = aDati(7)

                                            'aDati(8) - Periodicità (mensile o trimestrale)
                                            aDati(8) = Trim(Mid(RigaFile, 32, 1))
                                            'Capiamo la periodicità del flusso che stiamo importando
                                            PeriodicitàFlusso = aDati(8)

                                            'aDati(9) - Periodo di riferimento (numero tra 1 e 12 se mensile, o da 1 a 4 se trimestrale)
                                            aDati(9) = Trim(Mid(RigaFile, 33, 2))
                                            'Capiamo qual è il Periodo di riferimento
                                            PeriodoFlusso = aDati(9)

                                            'aDati(10) - Partita IVA del dichiarante
                                            aDati(10) = Trim(Mid(RigaFile, 35, 11))

                                            'aDati(11) - Contenuto dell'elenco ('0','1','2','3','4')
                                            aDati(11) = Trim(Mid(RigaFile, 46, 1))

                                            'aDati(12) - Casi particolari
                                            aDati(12) = Trim(Mid(RigaFile, 47, 1))

                                            'aDati(13) - Codice fiscale dell'incaricato alla trasmissione
                                            aDati(13) = Trim(Mid(RigaFile, 48, 11))

                                            'aDati(14) - Numero righe del modello INTRA-1 Bis
                                            aDati(14) = Trim(Mid(RigaFile, 59, 5))
                                            'aDati(15) - Totale euro INTRA-1 Bis
                                            aDati(15) = Trim(Mid(RigaFile, 64, 13))

                                            'aDati(16) - Numero righe del modello INTRA-2 Bis
                                            aDati(16) = Trim(Mid(RigaFile, 77, 5))
                                            'aDati(17) - Totale euro INTRA-2 Bis
                                            aDati(17) = Trim(Mid(RigaFile, 82, 13))

                                            'aDati(18) - Numero righe del modello INTRA-1 Ter
                                            aDati(18) = Trim(Mid(RigaFile, 95, 5))
                                            'aDati(19) - Totale euro INTRA-1 Ter
                                            aDati(19) = Trim(Mid(RigaFile, 100, 13))

                                            'aDati(20) - Numero righe del modello INTRA-2 Ter
                                            aDati(20) = Trim(Mid(RigaFile, 113, 5))
                                            'aDati(21) - Totale euro INTRA-2 Ter
                                            aDati(21) = Trim(Mid(RigaFile, 118, 13))

                                            ' Positions 131-135 are read only for model 'C'. For
                                            ' any other model the count is forced to '0', so the
                                            ' CInt for NRIGHE5 never meets an empty string here.
                                            If aDati(6) = "C" Then
                                                aDati(22) = Trim(Mid(RigaFile, 131, 5))
                                            Else
                                                aDati(22) = "0"
                                            End If

                                            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                                            'DATI FISCALI
                                            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                                            For x = 0 To 6

                                                ' Clears the declarant data so a failed Anagrafiche
                                                ' read below leaves empty strings instead of the
                                                ' previous header's values.
                                                DatiFiscali(x) = ""

                                            Next
                                            Persona = False

                                            ' Looks up the declarant by VAT number. Single quotes
                                            ' are doubled so the value stays inside the SQL string
                                            ' literal.
                                            MyR.Open("SELECT * FROM Anagrafiche WHERE PartitaIVA='" & Replace(aDati(10), "'", "''") & "'", basModulo.Base)
                                            If MyR.EOF Then

                                                basModulo.CodAnaAzienda = ""

                                                'Aggiungo un nuovo record    
                                                'Se il CodiceDelegato è tutto a zeri salvo "" in anagrafica
                                                If aDati(13) = "00000000000" Then
                                                    ' An all-zero delegate code is stored as empty,
                                                    ' which also skips the delegate lookup below.
                                                    ' Example: '00000000000' becomes ''.
                                                    aDati(13) = ""
                                                End If

                                                If aDati(13) <> "" Then

                                                    ' Searches for an existing row that already carries
                                                    ' this delegate code, so its delegate details can be
                                                    ' reused for the new declarant.
                                                    MyR2.Open("SELECT * FROM Anagrafiche WHERE DelegatoPartitaIVA='" & Replace(aDati(13), "'", "''") & "'", basModulo.Base)

                                                    If MyR2.EOF Then

                                                        ' New declarant and unknown delegate. Without
                                                        ' protocol data the last three arguments are empty;
                                                        ' with protocol data they are protocol fields 1, 5
                                                        ' and 8.
                                                        If Not NumeroFlussoMigliorato Then

                                                            basModulo.SalvaAnagraficha("", "", "IT", aDati(10), False, "", "IT", aDati(13), "", "", "")
                                                            AziendeImportate = True

                                                        Else

                                                            'Da flusso devo prendere i dati fiscali del dichiar., non del delegato
                                                            basModulo.SalvaAnagraficha("", "", "IT", aDati(10), False, "", "IT", aDati(13), aDatiProtocollo(1), aDatiProtocollo(5), aDatiProtocollo(8))
                                                            AziendeImportate = True

                                                        End If

                                                    Else

                                                        If Not NumeroFlussoMigliorato Then

                                                            ' Known delegate and no protocol line:
                                                            ' DelegatoRagioneSociale, CodiceUA, SezioneDoganale
                                                            ' and ProgressivoSede are copied from the matching
                                                            ' row. Appending '' turns a DBNull value into an
                                                            ' empty string.
                                                            basModulo.SalvaAnagraficha("", "", "IT", aDati(10), False, MyR2.Fields("DelegatoRagioneSociale").Value & "", "IT", aDati(13), MyR2.Fields("CodiceUA").Value & "", MyR2.Fields("SezioneDoganale").Value & "", MyR2.Fields("ProgressivoSede").Value & "")
                                                            AziendeImportate = True

                                                        Else

                                                            ' Known delegate but protocol data present: the
                                                            ' protocol fields are passed instead of the stored
                                                            ' delegate details.
                                                            basModulo.SalvaAnagraficha("", "", "IT", aDati(10), False, "", "IT", aDati(13), aDatiProtocollo(1), aDatiProtocollo(5), aDatiProtocollo(8))
                                                            AziendeImportate = True

                                                        End If

                                                    End If
                                                    ' MyR2 is closed only on this path, the only one
                                                    ' that opened it.
                                                    MyR2.Close()

                                                Else

                                                    ' No delegate code: the same argument choice as
                                                    ' above applies, driven only by
                                                    ' NumeroFlussoMigliorato.
                                                    If Not NumeroFlussoMigliorato Then

                                                        basModulo.SalvaAnagraficha("", "", "IT", aDati(10), False, "", "IT", aDati(13), "", "", "")
                                                        AziendeImportate = True

                                                    Else

                                                        basModulo.SalvaAnagraficha("", "", "IT", aDati(10), False, "", "IT", aDati(13), aDatiProtocollo(1), aDatiProtocollo(5), aDatiProtocollo(8))
                                                        AziendeImportate = True

                                                    End If

                                                End If

                                            End If
                                            ' Closed before the re-query, since the same Recordset
                                            ' object is reused for it.
                                            MyR.Close()

                                            ' Re-reads by VAT number so that a row just created
                                            ' and one that already existed are handled alike when
                                            ' DatiFiscali is filled.
                                            MyR.Open("SELECT * FROM Anagrafiche WHERE PartitaIVA='" & Replace(aDati(10), "'", "''") & "'", basModulo.Base)

                                            ' If the row is still missing, DatiFiscali stays empty
                                            ' and Persona stays False, and the header is written
                                            ' with blank registry fields.
                                            If Not MyR.EOF Then

                                                ' Each column is copied only when it is not DBNull,
                                                ' because assigning DBNull to a String element would
                                                ' throw; any missing value stays ''.
                                                If Not IsDBNull(MyR.Fields("CodiceAna").Value) Then
                                                    DatiFiscali(0) = MyR.Fields("CodiceAna").Value
                                                End If
                                                If Not IsDBNull(MyR.Fields("RagioneSociale").Value) Then
                                                    DatiFiscali(1) = MyR.Fields("RagioneSociale").Value
                                                End If
                                                If Not IsDBNull(MyR.Fields("Nome").Value) Then
                                                    DatiFiscali(2) = MyR.Fields("Nome").Value
                                                End If
                                                If Not IsDBNull(MyR.Fields("Persona").Value) Then
                                                    Persona = MyR.Fields("Persona").Value
                                                End If
                                                If Not IsDBNull(MyR.Fields("DelegatoRagioneSociale").Value) Then
                                                    DatiFiscali(3) = MyR.Fields("DelegatoRagioneSociale").Value
                                                End If

                                                If Not IsDBNull(MyR.Fields("CodiceUA").Value) Then
                                                    DatiFiscali(4) = MyR.Fields("CodiceUA").Value
                                                End If
                                                If Not IsDBNull(MyR.Fields("SezioneDoganale").Value) Then
                                                    DatiFiscali(5) = MyR.Fields("SezioneDoganale").Value
                                                End If
                                                If Not IsDBNull(MyR.Fields("ProgressivoSede").Value) Then
                                                    DatiFiscali(6) = MyR.Fields("ProgressivoSede").Value
                                                End If

                                            End If
                                            MyR.Close()
                                            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

                                            'INTESTAZIONE
                                            MyR.Open("SELECT * FROM M_INTRA_FRONTESPIZIO", basModulo.Base, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)

                                            'Aggiungo un nuovo record
                                            MyR.AddNew()

                                            ' Registry values come from DatiFiscali, so they are
                                            ' empty whenever the declarant could not be read back.
                                            MyR.Fields("CodiceAna").Value = DatiFiscali(0)
                                            MyR.Fields("RagioneSociale").Value = DatiFiscali(1)
                                            MyR.Fields("Nome").Value = DatiFiscali(2)
                                            ' The country prefix is fixed to IT for both declarant
                                            ' and delegate on import.
                                            MyR.Fields("PartitaIVASigla").Value = "IT"
                                            MyR.Fields("PartitaIVA").Value = aDati(10)
                                            MyR.Fields("Persona").Value = Persona

                                            MyR.Fields("DelegatoRagioneSociale").Value = DatiFiscali(3)
                                            MyR.Fields("DelegatoPartitaIVASigla").Value = "IT"
                                            MyR.Fields("DelegatoPartitaIVA").Value = aDati(13)
                                            MyR.Fields("CodiceUA").Value = DatiFiscali(4)
                                            MyR.Fields("SezioneDoganale").Value = DatiFiscali(5)
                                            MyR.Fields("ProgressivoSede").Value = DatiFiscali(6)

                                            MyR.Fields("TIPO").Value = aDati(6) 'C o T (modello)
                                            MyR.Fields("ANNO").Value = aDati(7)
                                            MyR.Fields("PERIODICITA").Value = aDati(8)
                                            MyR.Fields("PERIODO").Value = aDati(9)
                                            MyR.Fields("CONTENUTOELENCHI").Value = aDati(11)
                                            MyR.Fields("CASIPARTICOLARI").Value = aDati(12)
                                            MyR.Fields("DelegatoPartitaIVA").Value = aDati(13)

                                            ' Counts and totals are converted with CInt or CLng
                                            ' without a blank-to-zero fallback, so a blank or
                                            ' non-numeric field here throws and ends the import
                                            ' through the Catch block.
                                            MyR.Fields("NRIGHE1").Value = CInt(aDati(14))
                                            MyR.Fields("AMMONTARERIGHE1").Value = CLng(aDati(15))
                                            MyR.Fields("NRIGHE2").Value = CInt(aDati(16))
                                            ' The 13th character of this total may be a letter
                                            ' from p to y in place of the last digit, marking a
                                            ' negative value. LNeg turns the letter back into its
                                            ' digit and the result is negated. Example:
                                            ' '000000001234s' becomes '000000001234' & '3', that
                                            ' is 12343, stored as -12343.
                                            If Not IsNumeric(Mid(aDati(17), 13, 1)) Then
                                                MyR.Fields("AMMONTARERIGHE2").Value = CLng(Strings.Left(aDati(17), Len(aDati(17)) - 1) & LNeg(aDati(17))) * (-1)
                                            Else
                                                MyR.Fields("AMMONTARERIGHE2").Value = CLng(aDati(17))
                                            End If
                                            MyR.Fields("NRIGHE3").Value = CInt(aDati(18))
                                            MyR.Fields("AMMONTARERIGHE3").Value = CLng(aDati(19))
                                            MyR.Fields("NRIGHE4").Value = CInt(aDati(20))
                                            MyR.Fields("AMMONTARERIGHE4").Value = CLng(aDati(21))
                                            MyR.Fields("NRIGHE5").Value = CInt(aDati(22))

                                            ' With protocol data, NRIFERIMENTO comes from
                                            ' positions 17-22 of the header line, and the file
                                            ' date and number come from the protocol identifier.
                                            If NumeroFlussoMigliorato Then
                                                MyR.Fields("NRIFERIMENTO").Value = CLng(aDati(3))

                                                ' Characters 7-8 and 5-6 of the identifier become
                                                ' day and month, and the year is fixed at 2023;
                                                ' parsing follows the current culture's date
                                                ' settings. Example: 'xxxx0315.I02' gives
                                                ' '15/03/2023'. If that is not a valid date, the
                                                ' current date and time are stored instead.
                                                If IsDate(Mid(aDatiProtocollo(3), 7, 2) & "/" & Mid(aDatiProtocollo(3), 5, 2) & "/2023") Then
                                                    MyR.Fields("DataFile").Value = CDate(Mid(aDatiProtocollo(3), 7, 2) & "/" & Mid(aDatiProtocollo(3), 5, 2) & "/2023")
                                                Else
                                                    MyR.Fields("DataFile").Value = Now
                                                End If

                                                ' Characters 11-12 of the identifier give the file
                                                ' number, for example '02' gives 2; anything
                                                ' non-numeric falls back to 1.
                                                If IsNumeric(Mid(aDatiProtocollo(3), 11, 2)) Then
                                                    MyR.Fields("NFile").Value = CInt(Mid(aDatiProtocollo(3), 11, 2))
                                                Else
                                                    MyR.Fields("NFile").Value = 1

                                                End If


                                            Else
                                                ' No protocol line seen yet: headers are numbered 1,
                                                ' 2, 3 and so on in file order, for this run only.
                                                MyR.Fields("NRIFERIMENTO").Value = NumeroProgressivo
                                                NumeroProgressivo = NumeroProgressivo + 1

                                            End If

                                            ' TipoCompilazione is set on the header and on the bis
                                            ' detail rows only; the ter, quater, quinquies and
                                            ' sexsies inserts leave it unset.
                                            MyR.Fields("TipoCompilazione").Value = "Nessun controllo"

                                            ' ID is read from the pending row before Update and
                                            ' kept for the detail rows, so those rows link to
                                            ' whatever value the recordset exposes at this point.
                                            IDTestata = MyR.Fields("ID").Value
                                            MyR.Update()
                                            MyR.Close()
                                            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                                            'FINE GESTIONE RECORD 0
                                            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

                                        Case "1"
                                            ' Code 1 goes to M_INTRA_1_BIS for model 'C' and to
                                            ' M_INTRA_2_BIS otherwise. The two layouts differ from
                                            ' position 56 on, because the INTRA-2 layout places a
                                            ' 13-character currency amount there.
                                            If TipoRecord = "C" Then

                                                ' Only indices 5 to 19 are cleared again; indices 1
                                                ' to 4 still hold this line's prefix.
                                                For x = 5 To 19

                                                    'Azzero aDati
                                                    aDati(x) = ""

                                                Next
                                                'aDati(5) - Progressivo record
                                                aDati(5) = Trim(Mid(RigaFile, 24, 5))
                                                ' Fields after the record number: 29-30 country,
                                                ' 31-42 VAT code, 43-55 amount, 56 transaction
                                                ' nature, 57-64 commodity code. The block from 65 to
                                                ' 106 is read only for periodicity 'M'.
                                                aDati(6) = Trim(Mid(RigaFile, 29, 2))
                                                aDati(7) = Trim(Mid(RigaFile, 31, 12))
                                                aDati(8) = Trim(Mid(RigaFile, 43, 13))
                                                aDati(9) = Trim(Mid(RigaFile, 56, 1))
                                                aDati(10) = Trim(Mid(RigaFile, 57, 8))
                                                ' For any periodicity other than 'M' the monthly
                                                ' fields stay empty. Numeric ones become '0' below,
                                                ' and text ones are stored as empty strings.
                                                Select Case PeriodicitàFlusso
                                                    Case "M"
                                                        'Modello mensile
                                                        aDati(11) = Trim(Mid(RigaFile, 65, 10))
                                                        aDati(12) = Trim(Mid(RigaFile, 75, 10))
                                                        aDati(13) = Trim(Mid(RigaFile, 85, 13))
                                                        aDati(14) = Trim(Mid(RigaFile, 98, 1))
                                                        aDati(15) = Trim(Mid(RigaFile, 99, 1))
                                                        aDati(16) = Trim(Mid(RigaFile, 100, 2))
                                                        aDati(17) = Trim(Mid(RigaFile, 102, 2))
                                                        aDati(18) = Trim(Mid(RigaFile, 104, 1))
                                                        aDati(19) = Trim(Mid(RigaFile, 105, 2))
                                                    Case Else
                                                End Select

                                                ' Opened on the whole table only to append one row;
                                                ' ID is set explicitly to the header's ID instead of
                                                ' being generated.
                                                MyR.Open("SELECT * FROM M_INTRA_1_BIS", basModulo.Base, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockPessimistic)
                                                MyR.AddNew()
                                                MyR.Fields("ID").Value = IDTestata
                                                MyR.Fields("CodiceAna").Value = DatiFiscali(0)
                                                MyR.Fields("ANNO").Value = AnnoFlusso
                                                MyR.Fields("PERIODO").Value = PeriodoFlusso
                                                ' The record number has no blank-to-zero fallback,
                                                ' so a blank progressive number raises an error and
                                                ' aborts the import.
                                                MyR.Fields("C01PROGRESSIVO").Value = CLng(aDati(5))
                                                MyR.Fields("C02STATO").Value = aDati(6)
                                                MyR.Fields("C03CODICEIVA").Value = aDati(7)
                                                ' Blank numeric fields default to '0' before CLng,
                                                ' which would otherwise throw on an empty string.
                                                If aDati(8) = "" Then aDati(8) = "0"
                                                MyR.Fields("C04AMMONTAREEURO").Value = CLng(aDati(8))
                                                MyR.Fields("C05NATURATRANSA").Value = aDati(9)
                                                MyR.Fields("C07NOMENCLATURA").Value = aDati(10)

                                                If aDati(11) = "" Then aDati(11) = "0"
                                                MyR.Fields("C08MASSANETTA").Value = CLng(aDati(11))

                                                If aDati(12) = "" Then aDati(12) = "0"
                                                MyR.Fields("C09UNITASUPPLEMENTARI").Value = CLng(aDati(12))

                                                If aDati(13) = "" Then aDati(13) = "0"
                                                MyR.Fields("C10VALSTATEURO").Value = CLng(aDati(13))
                                                MyR.Fields("C11CONCONS").Value = aDati(14)

                                                If aDati(15) = "" Then aDati(15) = "0"
                                                MyR.Fields("C12MODOTRASP").Value = CLng(aDati(15))
                                                MyR.Fields("C13PAESEDEST").Value = aDati(16)
                                                MyR.Fields("C14PROVORIG").Value = aDati(17)
                                                ' Transaction nature B sits at position 104 inside
                                                ' the monthly block, so it is stored empty for
                                                ' non-monthly files even though its column is
                                                ' numbered 06.
                                                MyR.Fields("C06NATURATRANSB").Value = aDati(18)
                                                MyR.Fields("C15PAESEORIG").Value = aDati(19)

                                                MyR.Fields("TipoCompilazione").Value = "Nessun controllo"
                                                MyR.Update()
                                                MyR.Close()

                                            Else
                                                'Record secondario o supplementare

                                                For x = 5 To 20

                                                    'Azzero aDati
                                                    aDati(x) = ""

                                                Next

                                                'aDati(5) - Progressivo record
                                                aDati(5) = Trim(Mid(RigaFile, 24, 5))
                                                aDati(6) = Trim(Mid(RigaFile, 29, 2))
                                                aDati(7) = Trim(Mid(RigaFile, 31, 12))
                                                aDati(8) = Trim(Mid(RigaFile, 43, 13))
                                                ' The extra 13-character currency amount at 56-68
                                                ' shifts transaction nature and commodity code 13
                                                ' positions later than in INTRA-1 bis: 69 and 70-77
                                                ' instead of 56 and 57-64.
                                                aDati(9) = Trim(Mid(RigaFile, 56, 13))
                                                aDati(10) = Trim(Mid(RigaFile, 69, 1))
                                                aDati(11) = Trim(Mid(RigaFile, 70, 8))

                                                ' Monthly block for INTRA-2 bis runs from 78 to 120,
                                                ' including the two provinces and nature B, which
                                                ' INTRA-1 bis lacks in this form.
                                                Select Case PeriodicitàFlusso
                                                    Case "M"
                                                        'Modello mensile
                                                        aDati(12) = Trim(Mid(RigaFile, 78, 10))
                                                        aDati(13) = Trim(Mid(RigaFile, 88, 10))
                                                        aDati(14) = Trim(Mid(RigaFile, 98, 13))
                                                        aDati(15) = Trim(Mid(RigaFile, 111, 1))
                                                        aDati(16) = Trim(Mid(RigaFile, 112, 1))
                                                        aDati(17) = Trim(Mid(RigaFile, 113, 2))
                                                        aDati(18) = Trim(Mid(RigaFile, 115, 2))
                                                        aDati(19) = Trim(Mid(RigaFile, 117, 2))
                                                        aDati(20) = Trim(Mid(RigaFile, 119, 2))


                                                    Case Else

                                                End Select

                                                MyR.Open("SELECT * FROM M_INTRA_2_BIS", basModulo.Base, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockPessimistic)
                                                MyR.AddNew()
                                                MyR.Fields("ID").Value = IDTestata
                                                MyR.Fields("CodiceAna").Value = DatiFiscali(0)
                                                MyR.Fields("ANNO").Value = AnnoFlusso
                                                MyR.Fields("PERIODO").Value = PeriodoFlusso
                                                MyR.Fields("C01PROGRESSIVO").Value = CLng(aDati(5))
                                                MyR.Fields("C02STATO").Value = aDati(6)
                                                MyR.Fields("C03CODICEIVA").Value = aDati(7)
                                                If aDati(8) = "" Then aDati(8) = "0"
                                                MyR.Fields("C04AMMONTAREEURO").Value = CLng(aDati(8))
                                                If aDati(9) = "" Then aDati(9) = "0"
                                                ' When StatoConValutaEuro returns True for the
                                                ' country code, the currency amount is overwritten
                                                ' with 0 whatever the file held.
                                                If StatoConValutaEuro(aDati(6)) Then aDati(9) = "0"
                                                MyR.Fields("C05AMMONTAREVALUTA").Value = CLng(aDati(9))
                                                MyR.Fields("C06NATURATRANSA").Value = aDati(10)
                                                MyR.Fields("C08NOMENCLATURA").Value = aDati(11)
                                                If aDati(12) = "" Then aDati(12) = "0"
                                                MyR.Fields("C09MASSANETTA").Value = CLng(aDati(12))

                                                If aDati(13) = "" Then aDati(13) = "0"
                                                MyR.Fields("C10UNITASUPPLEMENTARI").Value = CLng(aDati(13))
                                                If aDati(14) = "" Then aDati(14) = "0"
                                                MyR.Fields("C11VALSTATEURO").Value = CLng(aDati(14))
                                                MyR.Fields("C12CONCONS").Value = aDati(15)
                                                If aDati(16) = "" Then aDati(16) = "0"
                                                MyR.Fields("C13MODOTRASP").Value = CLng(aDati(16))
                                                MyR.Fields("C14PAESEPROV").Value = aDati(17)
                                                MyR.Fields("C15PROVORIG").Value = aDati(18)
                                                MyR.Fields("C16PROVDEST").Value = aDati(19)
                                                MyR.Fields("C07NATURATRANSB").Value = aDati(20)
                                                MyR.Fields("TipoCompilazione").Value = "Nessun controllo"
                                                MyR.Update()
                                                MyR.Close()

                                            End If

                                        ' Code 2 goes to M_INTRA_1_TER for model 'C' and to
                                        ' M_INTRA_2_TER otherwise.
                                        Case "2"

                                            If TipoRecord = "C" Then

                                                For x = 5 To 16

                                                    'Azzero aDati
                                                    aDati(x) = ""

                                                Next
                                                'aDati(5) - Progressivo record
                                                aDati(5) = Trim(Mid(RigaFile, 24, 5))
                                                ' Fields: 29-30 go to C02MESE, 31 to C03TRIMESTRE,
                                                ' 32-33 to C04ANNO, 34-35 country, 36-47 VAT code,
                                                ' 48 sign, 49-61 amount, 62 nature, 63-70 commodity
                                                ' code. Only the statistical value at 71-83 depends
                                                ' on periodicity 'M'.
                                                aDati(6) = Trim(Mid(RigaFile, 29, 2))
                                                aDati(7) = Trim(Mid(RigaFile, 31, 1))
                                                aDati(8) = Trim(Mid(RigaFile, 32, 2))
                                                aDati(9) = Trim(Mid(RigaFile, 34, 2))
                                                aDati(10) = Trim(Mid(RigaFile, 36, 12))
                                                aDati(11) = Trim(Mid(RigaFile, 48, 1))
                                                aDati(12) = Trim(Mid(RigaFile, 49, 13))
                                                aDati(13) = Trim(Mid(RigaFile, 62, 1))
                                                aDati(14) = Trim(Mid(RigaFile, 63, 8))

                                                Select Case PeriodicitàFlusso
                                                    Case "M"
                                                        'Modello mensile
                                                        aDati(15) = Trim(Mid(RigaFile, 71, 13))
                                                    Case Else

                                                End Select

                                                ' This Select has only Case Else, so the insert runs
                                                ' for every periodicity; only the monthly value
                                                ' differs.
                                                Select Case PeriodicitàFlusso
                                                    Case Else
                                                        MyR.Open("SELECT * FROM M_INTRA_1_TER", basModulo.Base, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockPessimistic)
                                                        MyR.AddNew()
                                                        MyR.Fields("ID").Value = IDTestata
                                                        MyR.Fields("CodiceAna").Value = DatiFiscali(0)
                                                        MyR.Fields("ANNO").Value = AnnoFlusso
                                                        MyR.Fields("PERIODO").Value = PeriodoFlusso
                                                        MyR.Fields("C01PROGRESSIVO").Value = CLng(aDati(5))
                                                        If aDati(6) = "" Then aDati(6) = "0"
                                                        ' Month, quarter and year each default to 0 when
                                                        ' blank, so a row can carry a month with no quarter
                                                        ' or the reverse.
                                                        MyR.Fields("C02MESE").Value = CInt(aDati(6))
                                                        If aDati(7) = "" Then aDati(7) = "0"
                                                        MyR.Fields("C03TRIMESTRE").Value = CInt(aDati(7))
                                                        If aDati(8) = "" Then aDati(8) = "0"
                                                        MyR.Fields("C04ANNO").Value = CInt(aDati(8))
                                                        MyR.Fields("C05STATO").Value = aDati(9)
                                                        MyR.Fields("C06CODICEIVA").Value = aDati(10)
                                                        MyR.Fields("C07SEGNO").Value = aDati(11)
                                                        If aDati(12) = "" Then aDati(12) = "0"
                                                        MyR.Fields("C08AMMONTAREEURO").Value = CLng(aDati(12))
                                                        MyR.Fields("C09NATURATRANSA").Value = aDati(13)
                                                        MyR.Fields("C11NOMENCLATURA").Value = aDati(14)
                                                        If aDati(15) = "" Then aDati(15) = "0"
                                                        MyR.Fields("C12VALSTATEURO").Value = CLng(aDati(15))
                                                        MyR.Fields("C10NATURATRANSB").Value = aDati(16)

                                                        MyR.Update()
                                                        MyR.Close()

                                                End Select



                                            Else
                                                'Record supplementare

                                                For x = 5 To 16

                                                    'Azzero aDati
                                                    aDati(x) = ""

                                                Next
                                                'aDati(5) - Progressivo record
                                                aDati(5) = Trim(Mid(RigaFile, 24, 5))
                                                ' Same start as the INTRA-1 ter layout, but a
                                                ' 13-character currency amount at 62-74 shifts
                                                ' nature to 75, commodity code to 76-83 and the
                                                ' monthly value to 84-96.
                                                aDati(6) = Trim(Mid(RigaFile, 29, 2))
                                                aDati(7) = Trim(Mid(RigaFile, 31, 1))
                                                aDati(8) = Trim(Mid(RigaFile, 32, 2))
                                                aDati(9) = Trim(Mid(RigaFile, 34, 2))
                                                aDati(10) = Trim(Mid(RigaFile, 36, 12))
                                                aDati(11) = Trim(Mid(RigaFile, 48, 1))
                                                aDati(12) = Trim(Mid(RigaFile, 49, 13))
                                                aDati(13) = Trim(Mid(RigaFile, 62, 13))
                                                aDati(14) = Trim(Mid(RigaFile, 75, 1))
                                                aDati(15) = Trim(Mid(RigaFile, 76, 8))

                                                Select Case PeriodicitàFlusso
                                                    Case "M"
                                                        'Modello mensile
                                                        aDati(16) = Trim(Mid(RigaFile, 84, 13))

                                                    Case Else

                                                End Select

                                                Select Case PeriodicitàFlusso
                                                    Case Else
                                                        MyR.Open("SELECT * FROM M_INTRA_2_TER", basModulo.Base, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockPessimistic)
                                                        MyR.AddNew()
                                                        MyR.Fields("ID").Value = IDTestata
                                                        MyR.Fields("CodiceAna").Value = DatiFiscali(0)
                                                        MyR.Fields("ANNO").Value = AnnoFlusso
                                                        MyR.Fields("PERIODO").Value = PeriodoFlusso
                                                        MyR.Fields("C01PROGRESSIVO").Value = CLng(aDati(5))
                                                        If aDati(6) = "" Then aDati(6) = "0"
                                                        MyR.Fields("C02MESE").Value = CInt(aDati(6))
                                                        If aDati(7) = "" Then aDati(7) = "0"
                                                        MyR.Fields("C03TRIMESTRE").Value = CInt(aDati(7))
                                                        If aDati(8) = "" Then aDati(8) = "0"
                                                        MyR.Fields("C04ANNO").Value = CInt(aDati(8))
                                                        MyR.Fields("C05STATO").Value = aDati(9)
                                                        MyR.Fields("C06CODICEIVA").Value = aDati(10)
                                                        MyR.Fields("C07SEGNO").Value = aDati(11)
                                                        If aDati(12) = "" Then aDati(12) = "0"
                                                        MyR.Fields("C08AMMONTAREEURO").Value = CLng(aDati(12))

                                                        If aDati(13) = "" Then aDati(13) = "0"
                                                        ' Here the euro test uses the country from positions
                                                        ' 34-35 (aDati(9)), because this layout keeps the
                                                        ' country there rather than at 29-30.
                                                        If StatoConValutaEuro(aDati(9)) Then aDati(13) = "0"
                                                        MyR.Fields("C09AMMONTAREVALUTA").Value = CLng(aDati(13))

                                                        MyR.Fields("C10NATURATRANS").Value = aDati(14)
                                                        MyR.Fields("C11NOMENCLATURA").Value = aDati(15)
                                                        If aDati(16) = "" Then aDati(16) = "0"
                                                        MyR.Fields("C12VALSTATEURO").Value = CLng(aDati(16))

                                                        MyR.Update()
                                                        MyR.Close()


                                                End Select

                                            End If

                                        ' Code 3 goes to M_INTRA_1_QUATER for model 'C' and to
                                        ' M_INTRA_2_QUATER otherwise; this layout does not depend
                                        ' on periodicity.
                                        Case "3"

                                            If TipoRecord = "C" Then

                                                For x = 5 To 14

                                                    'Azzero aDati
                                                    aDati(x) = ""

                                                Next
                                                'aDati(5) - Progressivo record
                                                aDati(5) = Trim(Mid(RigaFile, 24, 5))
                                                ' Fields: 29-30 country, 31-42 VAT code, 43-55
                                                ' amount, 56-70 invoice number, 71-76 invoice date,
                                                ' 77-82 service code, 83 and 84 single-letter modes,
                                                ' 85-86 country of payment.
                                                aDati(6) = Trim(Mid(RigaFile, 29, 2))
                                                aDati(7) = Trim(Mid(RigaFile, 31, 12))
                                                aDati(8) = Trim(Mid(RigaFile, 43, 13))
                                                aDati(9) = Trim(Mid(RigaFile, 56, 15))
                                                aDati(10) = Trim(Mid(RigaFile, 71, 6))
                                                aDati(11) = Trim(Mid(RigaFile, 77, 6))
                                                aDati(12) = Trim(Mid(RigaFile, 83, 1))
                                                aDati(13) = Trim(Mid(RigaFile, 84, 1))
                                                aDati(14) = Trim(Mid(RigaFile, 85, 2))

                                                MyR.Open("SELECT * FROM M_INTRA_1_QUATER", basModulo.Base, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockPessimistic)
                                                MyR.AddNew()
                                                MyR.Fields("ID").Value = IDTestata
                                                MyR.Fields("CodiceAna").Value = DatiFiscali(0)
                                                MyR.Fields("ANNO").Value = AnnoFlusso
                                                MyR.Fields("PERIODO").Value = PeriodoFlusso
                                                MyR.Fields("C01PROGRESSIVO").Value = CLng(aDati(5))
                                                MyR.Fields("C02STATO").Value = aDati(6)
                                                MyR.Fields("C03CODICEIVA").Value = aDati(7)
                                                If aDati(8) = "" Then aDati(8) = "0"
                                                ' The amount is assigned as text without CLng, so
                                                ' conversion is left to the column's type; a blank
                                                ' value is still mapped to '0'.
                                                MyR.Fields("C04AMMONTAREEURO").Value = aDati(8)
                                                MyR.Fields("C05NUMEROFT").Value = aDati(9)
                                                ' Six characters are split into three pairs joined
                                                ' by slashes, for example '150323' becomes
                                                ' '15/03/23'. An empty field becomes '//'.
                                                aDati(10) = Mid(aDati(10), 1, 2) & "/" & Mid(aDati(10), 3, 2) & "/" & Mid(aDati(10), 5, 2)
                                                MyR.Fields("C06DATAFT").Value = aDati(10)
                                                MyR.Fields("C07CODICESERVIZIO").Value = aDati(11)
                                                ' Single-letter codes are expanded to
                                                ' code-plus-description text; any unknown or empty
                                                ' code is stored as 'I - Istantanea'.
                                                Select Case aDati(12)
                                                    Case "I"
                                                        aDati(12) = "I - Istantanea"
                                                    Case "R"
                                                        aDati(12) = "R - A più riprese"
                                                    Case Else
                                                        aDati(12) = "I - Istantanea"
                                                End Select
                                                MyR.Fields("C08MODEROGAZIONE").Value = aDati(12)
                                                ' Unknown or empty payment codes are stored as 'X -
                                                ' Altro'.
                                                Select Case aDati(13)
                                                    Case "A"
                                                        aDati(13) = "A - Accredito"
                                                    Case "B"
                                                        aDati(13) = "B - Bonifico"
                                                    Case "X"
                                                        aDati(13) = "X - Altro"
                                                    Case Else
                                                        aDati(13) = "X - Altro"
                                                End Select
                                                MyR.Fields("C09MODINCASSO").Value = aDati(13)
                                                MyR.Fields("C10PAESEPAG").Value = aDati(14)
                                                MyR.Update()
                                                MyR.Close()

                                            Else
                                                'Record supplementare

                                                For x = 5 To 15

                                                    'Azzero aDati
                                                    aDati(x) = ""

                                                Next

                                                'aDati(5) - Progressivo record
                                                aDati(5) = Trim(Mid(RigaFile, 24, 5))
                                                ' The currency amount at 56-68 pushes invoice
                                                ' number, date, service code, modes and country of
                                                ' payment 13 positions further than in INTRA-1
                                                ' quater.
                                                aDati(6) = Trim(Mid(RigaFile, 29, 2))
                                                aDati(7) = Trim(Mid(RigaFile, 31, 12))
                                                aDati(8) = Trim(Mid(RigaFile, 43, 13))
                                                aDati(9) = Trim(Mid(RigaFile, 56, 13))
                                                aDati(10) = Trim(Mid(RigaFile, 69, 15))
                                                aDati(11) = Trim(Mid(RigaFile, 84, 6))
                                                aDati(12) = Trim(Mid(RigaFile, 90, 6))
                                                aDati(13) = Trim(Mid(RigaFile, 96, 1))
                                                aDati(14) = Trim(Mid(RigaFile, 97, 1))
                                                aDati(15) = Trim(Mid(RigaFile, 98, 2))

                                                MyR.Open("SELECT * FROM M_INTRA_2_QUATER", basModulo.Base, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockPessimistic)
                                                MyR.AddNew()
                                                MyR.Fields("ID").Value = IDTestata
                                                MyR.Fields("CodiceAna").Value = DatiFiscali(0)
                                                MyR.Fields("ANNO").Value = AnnoFlusso
                                                MyR.Fields("PERIODO").Value = PeriodoFlusso
                                                MyR.Fields("C01PROGRESSIVO").Value = CLng(aDati(5))
                                                MyR.Fields("C02STATO").Value = aDati(6)
                                                MyR.Fields("C03CODICEIVA").Value = aDati(7)
                                                If aDati(8) = "" Then aDati(8) = "0"
                                                MyR.Fields("C04AMMONTAREEURO").Value = aDati(8)
                                                If aDati(9) = "" Then aDati(9) = "0"
                                                ' The euro test uses the country at 29-30; a True
                                                ' result zeroes the currency amount, which is then
                                                ' stored as text like the euro amount.
                                                If StatoConValutaEuro(aDati(6)) Then aDati(9) = "0"
                                                MyR.Fields("C05AMMONTAREVALUTA").Value = aDati(9)
                                                MyR.Fields("C06NUMEROFT").Value = aDati(10)
                                                aDati(11) = Mid(aDati(11), 1, 2) & "/" & Mid(aDati(11), 3, 2) & "/" & Mid(aDati(11), 5, 2)
                                                MyR.Fields("C07DATAFT").Value = aDati(11)
                                                MyR.Fields("C08CODICESERVIZIO").Value = aDati(12)
                                                Select Case aDati(13)
                                                    Case "I"
                                                        aDati(13) = "I - Istantanea"
                                                    Case "R"
                                                        aDati(13) = "R - A più riprese"
                                                    Case Else
                                                        aDati(13) = "I - Istantanea"
                                                End Select
                                                MyR.Fields("C09MODEROGAZIONE").Value = aDati(13)
                                                Select Case aDati(14)
                                                    Case "A"
                                                        aDati(14) = "A - Accredito"
                                                    Case "B"
                                                        aDati(14) = "B - Bonifico"
                                                    Case "X"
                                                        aDati(14) = "X - Altro"
                                                    Case Else
                                                        aDati(14) = "X - Altro"
                                                End Select
                                                MyR.Fields("C10MODINCASSO").Value = aDati(14)
                                                MyR.Fields("C11PAESEPAG").Value = aDati(15)
                                                MyR.Update()
                                                MyR.Close()

                                            End If

                                        ' Code 4 goes to M_INTRA_1_QUINQUIES for model 'C' and to
                                        ' M_INTRA_2_QUINQUIES otherwise.
                                        Case "4"

                                            If TipoRecord = "C" Then

                                                For x = 5 To 18

                                                    'Azzero aDati
                                                    aDati(x) = ""

                                                Next
                                                'aDati(5) - Progressivo record
                                                aDati(5) = Trim(Mid(RigaFile, 24, 5))
                                                ' Fields: 29-34 customs section, 35-36 year, 37-42
                                                ' protocol, 43-47 section progressive, 48-49
                                                ' country, 50-61 VAT code, 62-74 amount, 75-89
                                                ' invoice number, 90-95 date, 96-101 service code,
                                                ' 102 and 103 modes, 104-105 country of payment.
                                                aDati(6) = Trim(Mid(RigaFile, 29, 6))
                                                aDati(7) = Trim(Mid(RigaFile, 35, 2))
                                                aDati(8) = Trim(Mid(RigaFile, 37, 6))
                                                aDati(9) = Trim(Mid(RigaFile, 43, 5))
                                                aDati(10) = Trim(Mid(RigaFile, 48, 2))
                                                aDati(11) = Trim(Mid(RigaFile, 50, 12))
                                                aDati(12) = Trim(Mid(RigaFile, 62, 13))
                                                aDati(13) = Trim(Mid(RigaFile, 75, 15))
                                                aDati(14) = Trim(Mid(RigaFile, 90, 6))
                                                aDati(15) = Trim(Mid(RigaFile, 96, 6))
                                                aDati(16) = Trim(Mid(RigaFile, 102, 1))
                                                aDati(17) = Trim(Mid(RigaFile, 103, 1))
                                                aDati(18) = Trim(Mid(RigaFile, 104, 2))

                                                MyR.Open("SELECT * FROM M_INTRA_1_QUINQUIES", basModulo.Base, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockPessimistic)
                                                MyR.AddNew()
                                                MyR.Fields("ID").Value = IDTestata
                                                MyR.Fields("CodiceAna").Value = DatiFiscali(0)
                                                MyR.Fields("ANNO").Value = AnnoFlusso
                                                MyR.Fields("PERIODO").Value = PeriodoFlusso
                                                MyR.Fields("C01PROGRESSIVO").Value = CLng(aDati(5))
                                                If aDati(6) = "" Then aDati(6) = "0"
                                                MyR.Fields("C02SEZDOGANALE").Value = CLng(aDati(6))
                                                If aDati(7) = "" Then aDati(7) = "0"
                                                MyR.Fields("C03ANNO").Value = CInt(aDati(7))
                                                If aDati(8) = "" Then aDati(8) = "0"
                                                MyR.Fields("C04PROTOCOLLO").Value = CLng(aDati(8))
                                                If aDati(9) = "" Then aDati(9) = "0"
                                                ' Defaulted to '0' when blank but stored as text,
                                                ' unlike the neighbouring numeric fields.
                                                MyR.Fields("C05PROGSEZ3").Value = aDati(9)
                                                MyR.Fields("C06STATO").Value = aDati(10)
                                                MyR.Fields("C07CODICEIVA").Value = aDati(11)
                                                If aDati(12) = "" Then aDati(12) = "0"
                                                MyR.Fields("C08AMMONTAREEURO").Value = CLng(aDati(12))
                                                MyR.Fields("C09NUMEROFT").Value = aDati(13)
                                                aDati(14) = Mid(aDati(14), 1, 2) & "/" & Mid(aDati(14), 3, 2) & "/" & Mid(aDati(14), 5, 2)
                                                MyR.Fields("C10DATAFT").Value = aDati(14)
                                                MyR.Fields("C11CODICESERVIZIO").Value = aDati(15)
                                                Select Case aDati(16)
                                                    Case "I"
                                                        aDati(16) = "I - Istantanea"
                                                    Case "R"
                                                        aDati(16) = "R - A più riprese"
                                                    Case Else
                                                        aDati(16) = "I - Istantanea"
                                                End Select
                                                MyR.Fields("C12MODEROGAZIONE").Value = aDati(16)
                                                Select Case aDati(17)
                                                    Case "A"
                                                        aDati(17) = "A - Accredito"
                                                    Case "B"
                                                        aDati(17) = "B - Bonifico"
                                                    Case "X"
                                                        aDati(17) = "X - Altro"
                                                    Case Else
                                                        aDati(17) = "X - Altro"
                                                End Select
                                                MyR.Fields("C13MODINCASSO").Value = aDati(17)
                                                MyR.Fields("C14PAESEPAG").Value = aDati(18)
                                                MyR.Update()
                                                MyR.Close()

                                            Else
                                                'Record supplementare

                                                For x = 5 To 19

                                                    'Azzero aDati
                                                    aDati(x) = ""

                                                Next

                                                'aDati(5) - Progressivo record
                                                aDati(5) = Trim(Mid(RigaFile, 24, 5))
                                                ' Same start as the INTRA-1 quinquies layout up to
                                                ' 74, then a 13-character currency amount at 75-87
                                                ' shifts every following field by 13.
                                                aDati(6) = Trim(Mid(RigaFile, 29, 6))
                                                aDati(7) = Trim(Mid(RigaFile, 35, 2))
                                                aDati(8) = Trim(Mid(RigaFile, 37, 6))
                                                aDati(9) = Trim(Mid(RigaFile, 43, 5))
                                                aDati(10) = Trim(Mid(RigaFile, 48, 2))
                                                aDati(11) = Trim(Mid(RigaFile, 50, 12))
                                                aDati(12) = Trim(Mid(RigaFile, 62, 13))
                                                aDati(13) = Trim(Mid(RigaFile, 75, 13))
                                                aDati(14) = Trim(Mid(RigaFile, 88, 15))
                                                aDati(15) = Trim(Mid(RigaFile, 103, 6))
                                                aDati(16) = Trim(Mid(RigaFile, 109, 6))
                                                aDati(17) = Trim(Mid(RigaFile, 115, 1))
                                                aDati(18) = Trim(Mid(RigaFile, 116, 1))
                                                aDati(19) = Trim(Mid(RigaFile, 117, 2))

                                                MyR.Open("SELECT * FROM M_INTRA_2_QUINQUIES", basModulo.Base, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockPessimistic)
                                                MyR.AddNew()
                                                MyR.Fields("ID").Value = IDTestata
                                                MyR.Fields("CodiceAna").Value = DatiFiscali(0)
                                                MyR.Fields("ANNO").Value = AnnoFlusso
                                                MyR.Fields("PERIODO").Value = PeriodoFlusso
                                                MyR.Fields("C01PROGRESSIVO").Value = CLng(aDati(5))
                                                If aDati(6) = "" Then aDati(6) = "0"
                                                MyR.Fields("C02SEZDOGANALE").Value = CLng(aDati(6))
                                                If aDati(7) = "" Then aDati(7) = "0"
                                                MyR.Fields("C03ANNO").Value = CInt(aDati(7))
                                                If aDati(8) = "" Then aDati(8) = "0"
                                                MyR.Fields("C04PROTOCOLLO").Value = CLng(aDati(8))
                                                If aDati(9) = "" Then aDati(9) = "0"
                                                MyR.Fields("C05PROGSEZ3").Value = aDati(9)
                                                MyR.Fields("C06STATO").Value = aDati(10)
                                                MyR.Fields("C07CODICEIVA").Value = aDati(11)
                                                If aDati(12) = "" Then aDati(12) = "0"
                                                MyR.Fields("C08AMMONTAREEURO").Value = CLng(aDati(12))
                                                If aDati(13) = "" Then aDati(13) = "0"
                                                ' The euro test uses the country at 48-49
                                                ' (aDati(10)), matching where this layout stores it.
                                                If StatoConValutaEuro(aDati(10)) Then aDati(13) = "0"
                                                MyR.Fields("C09AMMONTAREVALUTA").Value = CLng(aDati(13))
                                                MyR.Fields("C10NUMEROFT").Value = aDati(14)
                                                aDati(15) = Mid(aDati(15), 1, 2) & "/" & Mid(aDati(15), 3, 2) & "/" & Mid(aDati(15), 5, 2)
                                                MyR.Fields("C11DATAFT").Value = aDati(15)
                                                MyR.Fields("C12CODICESERVIZIO").Value = aDati(16)
                                                Select Case aDati(17)
                                                    Case "I"
                                                        aDati(17) = "I - Istantanea"
                                                    Case "R"
                                                        aDati(17) = "R - A più riprese"
                                                    Case Else
                                                        aDati(17) = "I - Istantanea"
                                                End Select
                                                MyR.Fields("C13MODEROGAZIONE").Value = aDati(17)
                                                Select Case aDati(18)
                                                    Case "A"
                                                        aDati(18) = "A - Accredito"
                                                    Case "B"
                                                        aDati(18) = "B - Bonifico"
                                                    Case "X"
                                                        aDati(18) = "X - Altro"
                                                    Case Else
                                                        aDati(18) = "X - Altro"
                                                End Select
                                                MyR.Fields("C14MODINCASSO").Value = aDati(18)
                                                MyR.Fields("C15PAESEPAG").Value = aDati(19)
                                                MyR.Update()
                                                MyR.Close()

                                            End If

                                        ' Code 5 is written only for model 'C', to
                                        ' M_INTRA_1_SEXSIES; with any other model the line is read
                                        ' and counted, but nothing is stored.
                                        Case "5"

                                            If TipoRecord = "C" Then

                                                For x = 5 To 10

                                                    'Azzero aDati
                                                    aDati(x) = ""

                                                Next
                                                'aDati(5) - Progressivo record
                                                aDati(5) = Trim(Mid(RigaFile, 24, 5))
                                                ' Fields: 29-30 country, 31-42 VAT code, 43
                                                ' operation type, 44-45 second country, 46-57 second
                                                ' VAT code.
                                                aDati(6) = Trim(Mid(RigaFile, 29, 2))
                                                aDati(7) = Trim(Mid(RigaFile, 31, 12))
                                                aDati(8) = Trim(Mid(RigaFile, 43, 1))
                                                aDati(9) = Trim(Mid(RigaFile, 44, 2))
                                                aDati(10) = Trim(Mid(RigaFile, 46, 12))
                                                MyR.Open("SELECT * FROM M_INTRA_1_SEXSIES", basModulo.Base, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockPessimistic)
                                                MyR.AddNew()
                                                MyR.Fields("ID").Value = IDTestata
                                                MyR.Fields("CodiceAna").Value = DatiFiscali(0)
                                                MyR.Fields("ANNO").Value = AnnoFlusso
                                                MyR.Fields("PERIODO").Value = PeriodoFlusso
                                                MyR.Fields("C01PROGRESSIVO").Value = CLng(aDati(5))
                                                MyR.Fields("C02STATO").Value = aDati(6)
                                                ' Operation types 1 to 3 become their full
                                                ' descriptions; any other value, blank included, is
                                                ' stored as an empty string.
                                                Select Case aDati(8)
                                                    Case "1"
                                                        aDati(8) = "1 - Trasferimento di beni"
                                                    Case "2"
                                                        aDati(8) = "2 - Cancellazione di un precedente trasferimento di beni (per beni tornati al mittente)"
                                                    Case "3"
                                                        aDati(8) = "3 - Cancellazione di un precedente trasferimento di beni che sono stati spediti ad altro soggetto (in questa evenienza occorre indicare gli estremi del soggetto nelle colonne 5 e 6 del modello INTRA-1 Sexsies)"
                                                    Case Else
                                                        aDati(8) = ""
                                                End Select
                                                MyR.Fields("C03CODICEIVA").Value = aDati(7)
                                                MyR.Fields("C04TIPOOPERAZIONE").Value = aDati(8)
                                                MyR.Fields("C05STATO").Value = aDati(9)
                                                MyR.Fields("C06CODICEIVA").Value = aDati(10)
                                                MyR.Update()
                                                MyR.Close()

                                            End If

                                    End Select

                                End If

                            End If

                        Loop Until IsNothing(RigaFile)

                        ' Form and cursor are restored as soon as the loop reaches end of file,
                        ' before the closing message is shown.
                        Me.Enabled = True
                        Cursor.Current = Cursors.Default

                        sr.Close()


                        ' ModelliImportati is False only when the file held no non-blank line at
                        ' all, since every other line either aborts the import or sets the flag.
                        If ModelliImportati Then

                            ' The longer message is shown when at least one new Anagrafiche row
                            ' was created, since those rows were saved with empty name fields.
                            If AziendeImportate Then
                                MsgBox("Importazione file terminata." & vbNewLine & vbNewLine & "N.B. I file di import (scambi.cee, ecc...) NON contengono la ragione sociale dell'azienda, peraltro non richiesta nel file da trasmettere." & vbNewLine & "Sarà comunque sempre possibile aggiornare il campo ragione sociale per ogni modello, richiamando l'azienda in questione, compilando il campo della ragione sociale e cliccando sul bottone 'Aggiorna dati anagrafici dei modelli importati'.", MsgBoxStyle.Information, Me.Text)

                            Else
                                MsgBox("Importazione file terminata.", MsgBoxStyle.Information, Me.Text)
                            End If

                        Else
                            MsgBox("Nessun record trovato nel file.", MsgBoxStyle.Exclamation, Me.Text)

                        End If

                        ' Restored again once the message box is closed.
                        Me.Enabled = True
                        Cursor.Current = Cursors.Default

                    End Using

                Catch ex As Exception
                    ' Any failure in parsing or in a database write ends up here: a message is
                    ' shown and the form is restored. This method does not remove rows inserted
                    ' before the error, and the Using block still disposes the reader on the way
                    ' out.
                    MsgBox("Errore durante la lettura del file. " & ex.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Controllo file scambi.cee")
                    Me.Enabled = True
                    Cursor.Current = Cursors.Default
                    Exit Sub

                End Try


            End If
        End If

    End Sub
    ''' <summary>
    ''' Maps the last character of a signed amount to a digit: 'p' gives '0' and so on
    ''' alphabetically to 'y', which gives '9'. Any other last character, a digit or an empty string
    ''' included, returns '0'. Its only caller, the header parse, rebuilds the number with this
    ''' digit and negates it.
    ''' </summary>
    Private Function LNeg(ByVal Numero As String) As String

        LNeg = "0"

        Select Case Strings.Right(Numero, 1)

            Case "p"
                LNeg = "0"
            Case "q"
                LNeg = "1"
            Case "r"
                LNeg = "2"
            Case "s"
                LNeg = "3"
            Case "t"
                LNeg = "4"
            Case "u"
                LNeg = "5"
            Case "v"
                LNeg = "6"
            Case "w"
                LNeg = "7"
            Case "x"
                LNeg = "8"
            Case "y"
                LNeg = "9"

        End Select

    End Function

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Opens the help page through basModulo.ApriLink when the link label is clicked.
        basModulo.ApriLink("https://www.supporto-intrastat.example/prodotti/intrastat/faq.aspx#15")
    End Sub

    Private Sub frmImportaFile_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Disposes the form as soon as it closes, so showing it again needs a new instance.
        Me.Dispose()
    End Sub
End Class
