' Brings the database behind the shared connection Base up to date. Conversioni reads the stored
' version from the Release table and runs the one-time import from the previous year's database.
' It then refreshes the transaction-nature lookup table and writes the running application's
' version back into Release. ConvertiDaIntrastat2022 copies Anagrafiche and ANA_CLI_FOR rows from
' the older database, whose path comes from that program's saved settings, and sets a registry
' flag so a finished run is not repeated. ChiudiRecordset and VerificaEsistenzaTabella are shared
' helpers: one closes a recordset whatever its state, the other probes for a table by querying it.
Imports ADODB
Module basConversioni
    ''' <summary>
    ''' Version strings built by Conversioni as three zero-padded three-digit groups for major,
    ''' minor and revision.
    ''' </summary>
    Dim VersioneCheConverte As String
    Dim VersioneDatabase As String
    Dim Fase As String = ""

    Public Function Conversioni() As Boolean
        On Error GoTo Errore
        Dim TRec As New ADODB.Recordset
        Dim Ok As Boolean
        ' Builds nine digits from the assembly version, e.g. 3.1.7 gives "003001007".
        VersioneCheConverte = Format(My.Application.Info.Version.Major, "000") & Format(My.Application.Info.Version.Minor, "000") & Format(My.Application.Info.Version.Revision, "000")

        ' Default kept when Release has no row or any of Major, Minor or Revision is null or
        ' non-numeric.
        VersioneDatabase = "001000000"
        ' Only the first row of Release is read; each field must pass both the null and the
        ' numeric check before it is used.
        TRec.Open("SELECT * FROM Release", Base, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
        If TRec.EOF = False Then
            If IsDBNull(TRec.Fields("Major").Value) = False Then
                If IsNumeric(TRec.Fields("Major").Value) = True Then
                    If IsDBNull(TRec.Fields("Minor").Value) = False Then
                        If IsNumeric(TRec.Fields("Minor").Value) = True Then
                            If IsDBNull(TRec.Fields("Revision").Value) = False Then
                                If IsNumeric(TRec.Fields("Revision").Value) = True Then

                                    ' Same layout as the application version, e.g. stored Major 1,
                                    ' Minor 0, Revision 5 give "001000005".
                                    VersioneDatabase = Format(CInt(TRec.Fields("Major").Value), "000") & Format(CInt(TRec.Fields("Minor").Value), "000") & Format(CInt(TRec.Fields("Revision").Value), "000")
                                End If
                            End If

                        End If
                    End If
                End If
            End If
        End If
        TRec.Close()

        ' Both conversions run on every call whatever version was stored, so each must guard
        ' itself: the import uses a registry flag and an empty-table check, and the lookup rewrite
        ' compares a description.
        ConvertiDaIntrastat2022()
        Conversione()

        ' Ok is set True unconditionally here, so reaching this point always rewrites the Release
        ' row.
        Ok = True

        If Ok = True Then
            TRec.Open("SELECT * FROM Release", Base, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
            ' An empty Release table gets a new row; otherwise the first row is overwritten, so
            ' the table keeps a single version record.
            If TRec.EOF = True Then
                TRec.AddNew()
            End If
            ' Values are written as zero-padded text such as "003"; the read path above accepts
            ' them because IsNumeric and CInt parse that text.
            TRec.Fields("Major").Value = Format(My.Application.Info.Version.Major, "000")
            TRec.Fields("Minor").Value = Format(My.Application.Info.Version.Minor, "000")
            TRec.Fields("Revision").Value = Format(My.Application.Info.Version.Revision, "000")
            TRec.Update()
            TRec.Close()
        End If

        Conversioni = Ok
        Exit Function
Errore:
        ' When GestioneERRORE returns anything but "N", Resume Next continues with the statement
        ' after the failing one, so later steps still run. With "N" the function returns Ok, which
        ' stays False if the error came before Ok was set.
        If GestioneERRORE(Err.Number, Err.Description, " Conversioni", False) <> "N" Then
            Resume Next
        End If

        Conversioni = Ok
    End Function
    ''' <summary>
    ''' Imports registry data from the previous year's database into Base. It runs only while the
    ''' registry flag is not "Si" and the new Anagrafiche table is empty, so existing data is never
    ''' duplicated.
    ''' </summary>
    Private Sub ConvertiDaIntrastat2022()
        Dim Percorso As String = ""
        Dim StringaConnessione As String = ""

        Dim BaseOld As New ADODB.Connection
        Dim AnagraficheNew As New ADODB.Recordset
        Dim AnagraficheOld As New ADODB.Recordset
        Dim TRec As New ADODB.Recordset
        Dim Cond As String


        Try
        ' Per-user registry flag; only the exact text "Si" skips the import.
        Cond = GetSetting("Intrastat2023", "Costanti", "Conversione2022", "No")

        If Cond <> "Si" Then

            '23/07/2022 CONTROLLO conversione da intrastat 2022
            AnagraficheNew.Open("SELECT * FROM Anagrafiche", Base, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
            ' Copying happens only into an empty table, which keeps rows from being inserted
            ' twice.
            If AnagraficheNew.EOF = True Then


                ' Path to the older database, taken from the previous program's registry settings;
                ' an empty default means nothing to import.
                Percorso = GetSetting("Intrastat2022", "Costanti", "Connessione", "")


                ' When the path is blank or the file is gone, nothing is copied, yet the flag
                ' below is still set, so the import is not tried again.
                If Trim(Percorso) <> "" Then
                    If System.IO.File.Exists(Percorso) Then

                        ' Opens the older file through the Jet OLE DB provider with shared
                        ' read/write access.
                        StringaConnessione = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Percorso & ";Mode=ReadWrite|Share Deny None;Persist Security Info=False;Jet OLEDB:Database Password=<DATABASE_PASSWORD>;"
                        BaseOld.ConnectionString = StringaConnessione
                        BaseOld.CursorLocation = CursorLocationEnum.adUseServer
                        BaseOld.Open()

                        ' Forward-only, read-only cursor: a single pass over the source rows is
                        ' all the copy needs.
                        AnagraficheOld.Open("SELECT * FROM Anagrafiche", BaseOld, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)

                        Do Until AnagraficheOld.EOF = True

                            ' Each field is copied by name, so the new Anagrafiche must have every
                            ' one of these columns; values, nulls included, are assigned
                            ' unchanged.
                            AnagraficheNew.AddNew()
                            AnagraficheNew.Fields("CodiceAna").Value = AnagraficheOld.Fields("CodiceAna").Value
                            AnagraficheNew.Fields("RagioneSociale").Value = AnagraficheOld.Fields("RagioneSociale").Value
                            AnagraficheNew.Fields("Nome").Value = AnagraficheOld.Fields("Nome").Value
                            AnagraficheNew.Fields("CodiceFiscale").Value = AnagraficheOld.Fields("CodiceFiscale").Value
                            AnagraficheNew.Fields("PartitaIVASigla").Value = AnagraficheOld.Fields("PartitaIVASigla").Value
                            AnagraficheNew.Fields("PartitaIVA").Value = AnagraficheOld.Fields("PartitaIVA").Value
                            AnagraficheNew.Fields("Persona").Value = AnagraficheOld.Fields("Persona").Value
                            AnagraficheNew.Fields("Comune").Value = AnagraficheOld.Fields("Comune").Value
                            AnagraficheNew.Fields("Provincia").Value = AnagraficheOld.Fields("Provincia").Value
                            AnagraficheNew.Fields("Sesso").Value = AnagraficheOld.Fields("Sesso").Value
                            AnagraficheNew.Fields("ComuneNascita").Value = AnagraficheOld.Fields("ComuneNascita").Value
                            AnagraficheNew.Fields("ProvinciaNascita").Value = AnagraficheOld.Fields("ProvinciaNascita").Value
                            AnagraficheNew.Fields("DataNascita").Value = AnagraficheOld.Fields("DataNascita").Value
                            AnagraficheNew.Fields("DelegatoRagioneSociale").Value = AnagraficheOld.Fields("DelegatoRagioneSociale").Value
                            AnagraficheNew.Fields("DelegatoPartitaIVASigla").Value = AnagraficheOld.Fields("DelegatoPartitaIVASigla").Value
                            AnagraficheNew.Fields("DelegatoPartitaIVA").Value = AnagraficheOld.Fields("DelegatoPartitaIVA").Value
                            AnagraficheNew.Fields("CodiceUA").Value = AnagraficheOld.Fields("CodiceUA").Value
                            AnagraficheNew.Fields("SezioneDoganale").Value = AnagraficheOld.Fields("SezioneDoganale").Value
                            AnagraficheNew.Fields("ProgressivoSede").Value = AnagraficheOld.Fields("ProgressivoSede").Value
                            AnagraficheNew.Update()

                            AnagraficheOld.MoveNext()

                        Loop
                        AnagraficheOld.Close()

                        ' The same recordset object is reused for the second source table after
                        ' being closed.
                        AnagraficheOld.Open("SELECT * FROM ANA_CLI_FOR", BaseOld, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                        Do Until AnagraficheOld.EOF = True

                            ' Looks up an existing row with the same CODICESTATO and CODICEIVA so
                            ' only missing pairs are added. Appending "" turns a null into an
                            ' empty string, and single quotes are doubled, e.g. O'Neil becomes
                            ' O''Neil inside the literal.
                            TRec.Open("SELECT * FROM ANA_CLI_FOR WHERE CODICESTATO='" & Replace(AnagraficheOld.Fields("CODICESTATO").Value & "", "'", "''") & "' AND CODICEIVA='" & Replace(AnagraficheOld.Fields("CODICEIVA").Value & "", "'", "''") & "'", Base, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
                            If TRec.EOF = True Then
                                TRec.AddNew()
                                TRec.Fields("CODICESTATO").Value = AnagraficheOld.Fields("CODICESTATO").Value
                                TRec.Fields("CODICEIVA").Value = AnagraficheOld.Fields("CODICEIVA").Value
                                TRec.Fields("DENOMINAZIONE").Value = AnagraficheOld.Fields("DENOMINAZIONE").Value
                                ' Row is added only when the lookup found nothing.
                                TRec.Update()
                            End If
                            TRec.Close()
                            AnagraficheOld.MoveNext()

                        Loop

                        BaseOld.Close()
                    End If
                End If
            End If
            AnagraficheNew.Close()
            ' Reached only if no exception occurred; an exception skips it and jumps to Finally,
            ' so the import is attempted again next time.
            SaveSetting("Intrastat2023", "Costanti", "Conversione2022", "Si")
        End If
        Finally
            ' Runs on success and on failure; ChiudiRecordset checks each state, so recordsets
            ' already closed above cause no error.
            ChiudiRecordset(TRec)
            ChiudiRecordset(AnagraficheOld)
            ChiudiRecordset(AnagraficheNew)
            ' The old connection is closed only if still open, e.g. after an exception part-way
            ' through a copy.
            If (BaseOld.State And ObjectStateEnum.adStateOpen) <> 0 Then BaseOld.Close()
        End Try


    End Sub

    ''' <summary>
    ''' Closes a recordset only when its State has the open bit set. A pending AddNew or edit is
    ''' cancelled first so that Close does not fail on an unsaved row.
    ''' </summary>
    Public Sub ChiudiRecordset(ByVal Rs As ADODB.Recordset)
        If (Rs.State And ObjectStateEnum.adStateOpen) <> 0 Then
            If Rs.EditMode <> EditModeEnum.adEditNone Then Rs.CancelUpdate()
            Rs.Close()
        End If
    End Sub

    ''' <summary>
    ''' Rewrites NATURA_TRANS_A when the description of code 1 differs from the expected text,
    ''' replacing the whole table with the fixed list of transaction natures.
    ''' </summary>
    Private Sub Conversione()
        Dim Rec As ADODB.Recordset
        Dim Cond As Boolean


        Cond = False
        Rec = New ADODB.Recordset

        Rec.Open("SELECT * FROM NATURA_TRANS_A WHERE CODICE ='1'", Base, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockReadOnly)

        ' An empty table, or one with no code 1, leaves Cond False, so nothing is rewritten.
        If Rec.EOF = False Then
            If Rec.Fields("DESCRIZIONE").Value <> "Transazioni che comportano un effettivo trasferimento della proprietà dietro corrispettivo finanziario (Nota N1)" Then

                Cond = True
            End If
        End If
        Rec.Close()

        If Cond = True Then

            ' All rows are removed before the list is inserted again. The connection is closed and
            ' reopened, and the recordset below is opened on the reopened connection.
            Base.Execute("DELETE * FROM NATURA_TRANS_A")
            Base.Close()
            Base.Open()

            ' Keyset cursor with optimistic locking so that AddNew and Update are allowed. Sixteen
            ' rows follow: codes 1 to 5 and 7 to 9, then A to H, which repeat the same
            ' descriptions prefixed for triangular operations.
            Rec.Open("SELECT * FROM NATURA_TRANS_A", Base, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockOptimistic)
            Rec.AddNew()
            Rec.Fields("CODICE").Value = "1"
            Rec.Fields("DESCRIZIONE").Value = "Transazioni che comportano un effettivo trasferimento della proprietà dietro corrispettivo finanziario (Nota N1)"
            Rec.Update()
            Rec.AddNew()
            Rec.Fields("CODICE").Value = "2"
            Rec.Fields("DESCRIZIONE").Value = "Restituzione e sostituzione di merci a titolo gratuito dopo la registrazione della transazione originaria"
            Rec.Update()
            Rec.AddNew()
            Rec.Fields("CODICE").Value = "3"
            Rec.Fields("DESCRIZIONE").Value = "Transazioni che prevedono un trasferimento di proprietà, o che comportano un trasferimento di proprietà senza corrispettivo finanziario (Nota N4)"
            Rec.Update()
            Rec.AddNew()
            Rec.Fields("CODICE").Value = "4"
            Rec.Fields("DESCRIZIONE").Value = "Transazioni finalizzate alla lavorazione per conto terzi (che non comportano un trasferimento della proprietà) (Nota N7)"
            Rec.Update()
            Rec.AddNew()
            Rec.Fields("CODICE").Value = "5"
            Rec.Fields("DESCRIZIONE").Value = "Transazioni successive a una lavorazione per conto terzi (che non comportano un trasferimento della proprietà) (Nota N7)"
            Rec.Update()
            Rec.AddNew()
            Rec.Fields("CODICE").Value = "7"
            Rec.Fields("DESCRIZIONE").Value = "Transazioni finalizzate allo sdoganamento o successive allo sdoganamento (non comportanti un trasferimento della proprietà, relative a merci in quasi importazione o quasi esportazione)"
            Rec.Update()
            Rec.AddNew()
            Rec.Fields("CODICE").Value = "8"
            Rec.Fields("DESCRIZIONE").Value = "Transazioni che implicano la fornitura di materiali da costruzione e di attrezzature tecniche nell'ambito di un contratto generale di costruzione o di genio civile per il quale ..."
            Rec.Update()
            Rec.AddNew()
            Rec.Fields("CODICE").Value = "9"
            Rec.Fields("DESCRIZIONE").Value = "Altre transazioni che non possono essere classificate sotto altri codici"
            Rec.Update()
            Rec.AddNew()
            Rec.Fields("CODICE").Value = "A"
            Rec.Fields("DESCRIZIONE").Value = "Operazioni triangolari - Transazioni che comportano un effettivo trasferimento della proprietà dietro corrispettivo finanziario (Nota N1)"
            Rec.Update()
            Rec.AddNew()
            Rec.Fields("CODICE").Value = "B"
            Rec.Fields("DESCRIZIONE").Value = "Operazioni triangolari - Restituzione e sostituzione di merci a titolo gratuito dopo la registrazione della transazione originaria"
            Rec.Update()
            Rec.AddNew()
            Rec.Fields("CODICE").Value = "C"
            Rec.Fields("DESCRIZIONE").Value = "Operazioni triangolari - Transazioni che prevedono un trasferimento di proprietà, o che comportano un trasferimento di proprietà senza corrispettivo finanziario (Nota N4)"
            Rec.Update()
            Rec.AddNew()
            Rec.Fields("CODICE").Value = "D"
            Rec.Fields("DESCRIZIONE").Value = "Operazioni triangolari - Transazioni finalizzate alla lavorazione per conto terzi (che non comportano un trasferimento della proprietà) (Nota N7)"
            Rec.Update()
            Rec.AddNew()
            Rec.Fields("CODICE").Value = "E"
            Rec.Fields("DESCRIZIONE").Value = "Operazioni triangolari - Transazioni successive a una lavorazione per conto terzi (che non comportano un trasferimento della proprietà) (Nota N7)"
            Rec.Update()
            Rec.AddNew()
            Rec.Fields("CODICE").Value = "F"
            Rec.Fields("DESCRIZIONE").Value = "Operazioni triangolari - Transazioni finalizzate allo sdoganamento o successive allo sdoganamento (non comportanti un trasferimento della proprietà, relative a merci in quasi importazione o quasi esportazione)"
            Rec.Update()
            Rec.AddNew()
            Rec.Fields("CODICE").Value = "G"
            Rec.Fields("DESCRIZIONE").Value = "Operazioni triangolari - Transazioni che implicano la fornitura di materiali da costruzione e di attrezzature tecniche nell'ambito di un contratto generale di costruzione o di genio civile per il quale non ..."
            Rec.Update()
            Rec.AddNew()
            Rec.Fields("CODICE").Value = "H"
            Rec.Fields("DESCRIZIONE").Value = "Operazioni triangolari - Altre transazioni che non possono essere classificate sotto altri codici"
            Rec.Update()

            Rec.Close()

        End If


    End Sub

    ''' <summary>
    ''' Reports whether a table can be queried. It assumes True and switches to False if opening any
    ''' row of NOME throws, so any failure counts as absent, not only a missing table. NOME is
    ''' placed into the SQL unchanged.
    ''' </summary>
    Public Function VerificaEsistenzaTabella(ByVal NOME As String) As Boolean
        Dim TL As ADODB.Recordset

        TL = New ADODB.Recordset
        VerificaEsistenzaTabella = True
        Try
            TL.Open("SELECT TOP 1 * FROM " & NOME & "", Base, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)

        Catch ex As Exception
            VerificaEsistenzaTabella = False
        End Try
        ' Closes the probe recordset in both outcomes; ChiudiRecordset skips it when the open
        ' failed.
        ChiudiRecordset(TL)
        TL = Nothing
    End Function


End Module
