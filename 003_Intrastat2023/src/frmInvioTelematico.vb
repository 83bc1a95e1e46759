' Lists the current year's Intrastat models for a chosen declarant and period in a grid, and
' writes the models the user ticks to a fixed-width ASCII file. Two check boxes pick one of three
' modes, which decide whether the key in cmbCodiceUA is a user code, a company VAT number or a
' delegate VAT number; most lookups by key rebuild their WHERE clause from that choice.
' RiempiComboAbilitati fills the combo. RichiamaModelli loads the grid and the next reference and
' send numbers. cmdTelematico_Click writes each model with those numbers and then stamps it. The
' ADODB connection Base, the ListaModelli table and the form controls carry the shared state.
Imports ADODB
Imports System.Text
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid

Public Class frmInvioTelematico

    ''' <summary>
    ''' Every way of leaving the form runs through here, including cmdCambioAzienda, which calls
    ''' Close. So the company input form is always shown again when this one goes away.
    ''' </summary>
    Private Sub frmInvioTelematico_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        frmInputAzienda.Show()
    End Sub

    ''' <summary>
    ''' The saved flags are read before RiempiComboAbilitati so that the combo is filled for the
    ''' last mode used. cmdTelematico_Click stores them as 0 or 1, and they become Boolean when
    ''' assigned to Checked. If the value really changes, assigning Checked also raises the
    ''' CheckedChanged handlers, and those refill the combo on their own.
    ''' </summary>
    Private Sub frmInvioTelematico_Load(sender As Object, e As EventArgs) Handles Me.Load
        On Error GoTo Errore

        chkEntratel.Checked = GetSetting("Intrastat2023", "Costanti", "chkEntratel", 0)
        chkConDelegato.Checked = GetSetting("Intrastat2023", "Costanti", "chkConDelegato", 0)
        RiempiComboAbilitati()
        Exit Sub
Errore:
        ' GestioneERRORE decides how to go on. When it returns "N", execution resumes at the
        ' statement after the one that failed; otherwise the procedure simply ends. Most handlers
        ' in the class follow this same pattern.
        If GestioneERRORE(Err.Number, Err.Description, Me.Text & " frmInvioTelematico_Load", False) = "N" Then
            Resume Next
        Else

        End If

    End Sub

    ''' <summary>
    ''' Makes a value fit inside a single-quoted SQL literal by doubling each apostrophe, so O'Hara
    ''' becomes O''Hara. Concatenating with "" first turns Nothing into an empty string instead of
    ''' failing.
    ''' </summary>
    Private Function TestoSQL(Valore As Object) As String
        TestoSQL = Replace(Valore & "", "'", "''")
    End Function

    ''' <summary>
    ''' Rebuilds the ListaModelli grid for the selected key and period and refreshes txtNRiferimento
    ''' and udProgressivo. cmdTelematico_Click later reads both of those for the file name and the
    ''' numbering. The combo, date and button handlers call it, and so does the export after each
    ''' file is written, so it must tolerate repeated runs. The table is cleared each time, so rows
    ''' never pile up.
    ''' </summary>
    Private Sub RichiamaModelli()
        On Error GoTo Errore
        Dim FiltroInviati As String = "", Mese As String = ""
        Dim RSModelli As New ADODB.Recordset
        Dim Periodicita As String = "M"
        Dim WhereEntratel As String = ""

        ' Monthly is the default, with PERIODO taken from udMese. The quarterly option switches to
        ' "T" and the quarter spinner, so the same PERIODO column holds either a month or a
        ' quarter number, depending on PERIODICITA.
        Periodicita = "M"
        Mese = udMese.Text
        FiltroInviati = ""

        If optPeriodo2.Checked = True Then
            Periodicita = "T"
            Mese = udTrimestre.Text
        End If
        ' The grid is cleared before the key is checked, so an empty selection shows both the
        ' warning and an empty grid.
        DataSetListaModelli.Tables("ListaModelli").Clear()
        ' The key maps to a different column in each mode. Entratel with a delegate matches
        ' DelegatoPartitaIVA. Entratel alone matches PartitaIVA. In both Entratel cases the row
        ' must also carry the fixed code ZENT; the generic mode matches CodiceUA directly.
        ' NumeroRiferimentoModello and NumeroProgressivoInvio build the same clause, so any change
        ' here must be repeated there.
        If Trim(cmbCodiceUA.EditValue) <> "" Then
            If (chkEntratel.Checked = True) Then
                If chkConDelegato.Checked = True Then
                    WhereEntratel = "DelegatoPartitaIVA='" & TestoSQL(cmbCodiceUA.EditValue) & "' AND CodiceUA='ZENT'"
                Else
                    WhereEntratel = "PartitaIVA='" & TestoSQL(cmbCodiceUA.EditValue) & "' AND CodiceUA='ZENT'"
                End If
            Else
                WhereEntratel = "CodiceUA='" & TestoSQL(cmbCodiceUA.EditValue) & "'"
            End If
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            ' Both numbers are computed before the list query so the user sees them before
            ' exporting. The progressive is padded to two digits, so 4 shows as "04", and it later
            ' becomes the ".I04" suffix of the telematic file name.
            txtNRiferimento.Text = NumeroRiferimentoModello()

            udProgressivo.Text = Format(NumeroProgressivoInvio(), "00")
            If chkModelliInviati.Checked = True Then
                FiltroInviati = ""     'Select a far vedere sia i modelli già inviati, sia quelli da inviare.
            Else
                FiltroInviati = " AND DataFile IS NULL"     'Select a far vedere solo i modelli da inviare.
            End If
            ' The year is fixed to "23" in the query, so only this year's models appear. Ordering
            ' by TIPO puts "A" models (INTRA 2) before "C" models (INTRA 1) in the grid, and the
            ' export later follows that order.
            RSModelli.Open("SELECT * FROM [M_INTRA_FRONTESPIZIO] WHERE " & WhereEntratel & " AND ANNO='" &
                           "23" & "' AND PERIODICITA ='" & Periodicita &
                           "' AND PERIODO='" & Mese & "'" & FiltroInviati & " ORDER BY TIPO", Base, adOpenDynamic, adLockOptimistic)
            Do While Not RSModelli.EOF
                ' The row is added to the table before its fields are set. Every field gets a
                ' value even when the source is null, so the grid never shows DBNull. check starts
                ' False, so nothing is exported until the user ticks it.
                Dim r As DataRow = DataSetListaModelli.Tables("ListaModelli").NewRow
                DataSetListaModelli.Tables("ListaModelli").Rows.Add(r)
                r.BeginEdit()
                r("check") = False
                If Not IsDBNull(RSModelli.Fields("ID").Value) Then
                    r("ID") = CStr(RSModelli.Fields("ID").Value)
                Else
                    r("ID") = "0"
                End If
                If Not IsDBNull(RSModelli.Fields("TIPO").Value) Then
                    r("TM") = RSModelli.Fields("TIPO").Value
                Else
                    r("TM") = ""
                End If
                ' Only TIPO "C" and "A" get a label; any other value leaves TipoModello blank. The
                ' export applies the same two-way split when choosing which section tables to
                ' write.
                If r("TM") = "C" Then
                    r("TipoModello") = "Mod. INTRA 1"
                Else
                    If r("TM") = "A" Then
                        r("TipoModello") = "Mod. INTRA 2"
                    Else
                        r("TipoModello") = ""
                    End If
                End If
                If Not IsDBNull(RSModelli.Fields("PartitaIVA").Value) Then
                    r("PIVA") = RSModelli.Fields("PartitaIVA").Value
                Else
                    r("PIVA") = ""
                End If
                If Not IsDBNull(RSModelli.Fields("RagioneSociale").Value) Then
                    r("Azienda") = RSModelli.Fields("RagioneSociale").Value
                Else
                    r("Azienda") = ""
                End If
                ' Nome is added after the business name and the result is trimmed. A record with
                ' only Nome therefore shows that name without a leading space.
                If Not IsDBNull(RSModelli.Fields("Nome").Value) Then
                    r("Azienda") = Trim(r("Azienda") & " " & RSModelli.Fields("Nome").Value)
                End If
                ' NRIFERIMENTO is the per-model number that the telematic export stores, taken
                ' from txtNRiferimento and counting up.
                If Not IsDBNull(RSModelli.Fields("NRIFERIMENTO").Value) Then
                    r("NdiRif") = RSModelli.Fields("NRIFERIMENTO").Value
                Else
                    r("NdiRif") = ""
                End If
                ' A reference of 0 is shown blank. This matches NumeroRiferimentoModello, which
                ' ignores zero references when looking for the highest one.
                If r("NdiRif") = "0" Then
                    r("NdiRif") = ""
                End If
                ' Only the telematic export stamps DataFile and NFile. While they are null the two
                ' grid cells stay empty, and the "DataFile IS NULL" filter relies on the same null
                ' to hide models already written.
                If Not IsDBNull(RSModelli.Fields("DataFile").Value) Then
                    r("DataGenerazioneFile") = FormatDateTime(RSModelli.Fields("DataFile").Value, DateFormat.ShortDate)
                End If
                ' FormatNumber with zero decimals shows the send progressive as a whole number,
                ' for example 3 rather than 3.00.
                If Not IsDBNull(RSModelli.Fields("NFile").Value) Then
                    r("NProgressivoInvio") = FormatNumber(RSModelli.Fields("NFile").Value, 0)
                End If

                RSModelli.MoveNext()
            Loop
            ' The recordset is closed only after the whole loop. An error inside the loop that
            ' resumes keeps walking the remaining rows.
            RSModelli.Close()
            System.Windows.Forms.Cursor.Current = Cursors.Default
            Me.Enabled = True
        Else
            MsgBox("Selezionare un codice utente abilitato", vbExclamation + vbOKOnly, "Controllo")
            cmbCodiceUA.Focus()
        End If
        Exit Sub
Errore:
        If GestioneERRORE(Err.Number, Err.Description, Me.Text & " RichiamaModelli", False) = "N" Then
            Resume Next
        Else

        End If
    End Sub

    ''' <summary>
    ''' One handler serves both radio buttons, so only the spinner for the chosen periodicity is
    ''' visible. The list is cleared only while the form is visible, so toggling during loading
    ''' keeps it. A user change throws away rows of the other periodicity until models are reloaded.
    ''' </summary>
    Private Sub optPeriodo_CheckedChanged(sender As Object, e As EventArgs) Handles optPeriodo1.CheckedChanged, optPeriodo2.CheckedChanged
        udMese.Visible = optPeriodo1.Checked
        udTrimestre.Visible = optPeriodo2.Checked
        If Me.Visible Then DataSetListaModelli.Tables("ListaModelli").Clear()
    End Sub

    Private Sub cmdRichiamaModelli_Click(sender As Object, e As EventArgs) Handles cmdRichiamaModelli.Click
        RichiamaModelli()
    End Sub

    ''' <summary>
    ''' Writes the checked models to one ASCII file in a folder the user chooses. The order matters:
    ''' the date is validated, the mode flags are saved, Controlladati checks the selection,
    ''' frmSceltaTipoFile is shown and TipoFileTelematico is read, and the header count is taken
    ''' before any line is written. With the telematic type each written model is stamped.
    ''' RichiamaModelli then reruns so the grid and the suggested numbers reflect the stamps.
    ''' </summary>
    Private Sub cmdTelematico_Click(sender As Object, e As EventArgs) Handles cmdTelematico.Click
        On Error GoTo Errore
        Dim objWriter As System.IO.StreamWriter = Nothing

        ' The date is checked first because it feeds the file name, the stored DataFile and
        ' NumeroProgressivoInvio. Text that IsDate rejects stops the export before any dialog
        ' opens.
        If Not IsDate(txtData.Text) Then
            MsgBox("Formato data errato.", vbExclamation + vbOKOnly, "Controllo")
            txtData.Focus()
            Exit Sub
        End If
        If DataSetListaModelli.Tables("ListaModelli").Rows.Count > 0 Then
            Dim i As Integer
            Dim RSModelli As New ADODB.Recordset
            Dim record() As String
            Dim j As Integer
            ' CartellaDesktop starts as the desktop only so the folder dialog opens there. After
            ' the dialog it holds the folder the user chose.
            Dim CartellaDesktop As String = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
            Dim DirectoryFileTelematico As String
            Dim ProgressivoFileTelematico As Long
            Dim CodUALeggibilePerNomeFile As String
            Dim SezDoganale As String
            Dim CodFiscale As String
            Dim ProgressivoSede As String

            ' g is the month and gi the day of the send date, and both are padded to two digits in
            ' the file name. For example, 7 March with key ZENT and progressive 04 gives
            ' ZENT0307.I04.
            Dim g = DateAndTime.Month(CDate(txtData.Text))
            Dim gi = DateAndTime.Day(CDate(txtData.Text))

            ' The mode flags are saved before validation and before the dialogs. The form
            ' therefore reopens in the same mode even when the export is cancelled or rejected.
            If chkEntratel.Checked = True Then
                SaveSetting("Intrastat2023", "Costanti", "chkEntratel", 1)
            Else
                SaveSetting("Intrastat2023", "Costanti", "chkEntratel", 0)
            End If
            If chkConDelegato.Checked = True Then
                SaveSetting("Intrastat2023", "Costanti", "chkConDelegato", 1)
            Else
                SaveSetting("Intrastat2023", "Costanti", "chkConDelegato", 0)
            End If

            If Controlladati() = True Then
                If chkEntratel.Checked = True Then
                    ' In Entratel mode the combo holds a VAT number, so the file name and header
                    ' use the fixed code ZENT instead of the selected value.
                    CodUALeggibilePerNomeFile = "ZENT"
                Else
                    CodUALeggibilePerNomeFile = cmbCodiceUA.EditValue
                End If
                ' Cancelling either dialog leaves disk and database untouched, because no file is
                ' opened and no record is changed until later.
                If frmSceltaTipoFile.ShowDialog = DialogResult.Cancel Then
                    Exit Sub
                End If
                FolderBrowserDialogFileTelematico.SelectedPath = CartellaDesktop
                If FolderBrowserDialogFileTelematico.ShowDialog = DialogResult.Cancel Then
                    Exit Sub
                End If
                CartellaDesktop = FolderBrowserDialogFileTelematico.SelectedPath

                ' TipoFileTelematico picks the layout. False writes scambi.cee, numbers the models
                ' from 1 and writes no header. True writes the dated .I file, numbers the models
                ' from txtNRiferimento and adds a header. Only the True case stamps the models in
                ' the database afterwards.
                If TipoFileTelematico = False Then
                    DirectoryFileTelematico = CartellaDesktop & "\scambi.cee"
                    ProgressivoFileTelematico = 1
                Else
                    DirectoryFileTelematico = CartellaDesktop & "\" & CodUALeggibilePerNomeFile & Format(g, "00") & Format(gi, "00") & ".I" & udProgressivo.Text
                    ProgressivoFileTelematico = CLng(txtNRiferimento.Text)
                End If

                ' An existing file is deleted only after explicit confirmation, and the default
                ' button is No. Answering No aborts the whole export before anything is written.
                If System.IO.File.Exists(DirectoryFileTelematico) Then
                    If MsgBox("File già esistente. Sovrascrivo?", vbQuestion + vbYesNo + vbDefaultButton2) = vbYes Then
                        System.IO.File.Delete(DirectoryFileTelematico)
                    Else
                        Exit Sub
                    End If
                End If

                'Creo un file per ogni modello: Prima il frontespizio di un modello, poi tutti i record relativi a quel modello, poi il frontespizio del secondo modello con i record di questo, e così via.
                ReDim record(22)
                ' record(1) to record(22) hold the fields of the current output line, and
                ' record(0) is never written. Fields 1 to 3 are set once per model and reused by
                ' all its section lines; fields 4 onward are overwritten for each line.
                Dim RecordLegGenerale As String = ""
                Dim Linea As String = ""
                Dim RSDatiAzienda As New ADODB.Recordset
                Dim RSModelli2 As New ADODB.Recordset
                Me.Cursor = Cursors.WaitCursor
                Me.Enabled = False

                ' Same three-mode choice as elsewhere, but without the ZENT condition. It reads
                ' the customs section, the VAT numbers and the office progressive that the header
                ' and the line prefix need.
                Dim WhereDatiAzienda = ""
                If chkEntratel.Checked = True Then
                    If chkConDelegato.Checked = True Then
                        WhereDatiAzienda = "DelegatoPartitaIVA='" & TestoSQL(cmbCodiceUA.EditValue) & "'"
                    Else
                        WhereDatiAzienda = "PartitaIVA='" & TestoSQL(cmbCodiceUA.EditValue) & "'"
                    End If
                Else
                    WhereDatiAzienda = "CodiceUA='" & TestoSQL(cmbCodiceUA.EditValue) & "'"
                End If

                RSDatiAzienda.Open("SELECT SezioneDoganale, PartitaIVA, DelegatoPartitaIVA, ProgressivoSede FROM Anagrafiche WHERE " & WhereDatiAzienda & "", Base, adOpenDynamic, adLockOptimistic)

                ' Only the first matching Anagrafiche row is used. A non-blank DelegatoPartitaIVA
                ' replaces PartitaIVA, so with a delegate the file carries the delegate's number.
                ' If no row matches, these variables stay Nothing, and FormattaStringa turns the
                ' customs section into six spaces.
                If Not RSDatiAzienda.EOF Then
                    If Not IsDBNull(RSDatiAzienda.Fields("SezioneDoganale").Value) Then
                        SezDoganale = RSDatiAzienda.Fields("SezioneDoganale").Value
                    End If
                    If Not IsDBNull(RSDatiAzienda.Fields("PartitaIVA").Value) Then
                        CodFiscale = RSDatiAzienda.Fields("PartitaIVA").Value
                    End If
                    If Not IsDBNull(RSDatiAzienda.Fields("DelegatoPartitaIVA").Value) Then
                        If Trim(RSDatiAzienda.Fields("DelegatoPartitaIVA").Value) <> "" Then
                            CodFiscale = RSDatiAzienda.Fields("DelegatoPartitaIVA").Value
                        End If
                    End If
                    If Not IsDBNull(RSDatiAzienda.Fields("ProgressivoSede").Value) Then
                        ProgressivoSede = RSDatiAzienda.Fields("ProgressivoSede").Value
                    End If
                End If
                RSDatiAzienda.Close()
                If TipoFileTelematico = True Then
                    ' The header fields come in this order: the code in 4 characters, 12 spaces,
                    ' the file name in 12, 12 spaces, the customs section in 6, 4 spaces, the
                    ' fiscal code in 16, the office progressive in 3, one space, and the line
                    ' count in 5. ContaRecord includes the header itself. For example, one model
                    ' with three section rows gives 5.
                    RecordLegGenerale = FormattaStringa(CodUALeggibilePerNomeFile, 4) & Space(12) & FormattaStringa(CodUALeggibilePerNomeFile & Format(g, "00") & Format(gi, "00") & ".I" & udProgressivo.Text, 12) & Space(12) & FormattaStringa(SezDoganale, 6) & Space(4) & FormattaStringa(CodFiscale, 16) & FormattaNumero(ProgressivoSede, 3) & Space(1) & FormattaNumero(ContaRecord(), 5)
                End If

                ' Append is False, so the file is created fresh. Encoding.ASCII writes any
                ' character outside ASCII, such as an accented letter in an invoice number, as a
                ' question mark.
                objWriter = New System.IO.StreamWriter(DirectoryFileTelematico, False, Encoding.ASCII) 'Definisce (apre) il file.
                If TipoFileTelematico = True Then
                    objWriter.WriteLine(RecordLegGenerale) 'Scrive il record generale solo nel caso in cui l'utente possiede la versione telematica.
                End If
                ' Rows are exported in the table's order, not by ID. Deleted and unchecked rows
                ' are skipped, and the model progressive moves on only for checked rows.
                For i = 0 To DataSetListaModelli.Tables("ListaModelli").Rows.Count - 1
                    Dim r As DataRow = DataSetListaModelli.Tables("ListaModelli").Rows(i)
                    If r.RowState <> DataRowState.Deleted Then
                        If r("check") = True Then
                            ' Indices 0 to 21 are cleared here. record(22) is reassigned for every
                            ' model just below, so no value carries over from the previous model.
                            For j = 0 To 21
                                record(j) = ""
                            Next

                            ' The frontispiece is reread by ID rather than taken from the grid.
                            ' The export needs the full row, and with the telematic type the same
                            ' recordset is later used to write the stamps back.
                            RSModelli.Open("SELECT * FROM M_INTRA_FRONTESPIZIO WHERE ID=" & r("ID") & "", Base, adOpenDynamic, adLockOptimistic)
                            If Not RSModelli.EOF Then
                                ' These five fields form the prefix of every line of this model:
                                ' the literal EUROX, the fiscal code in 11, the model progressive
                                ' in 6, then record type 0 and progressive 00000 for the
                                ' frontispiece. Section lines replace only fields 4 and 5.
                                record(1) = "EUROX"
                                record(2) = FormattaNumero(CodFiscale, 11)
                                record(3) = FormattaNumero(ProgressivoFileTelematico, 6)
                                record(4) = "0"
                                record(5) = "00000"
                                'FRONTESPIZIO - TIPO
                                record(6) = FormattaStringa(RSModelli.Fields("TIPO").Value, 1)
                                'FRONTESPIZIO - ANNO
                                record(7) = FormattaNumero(RSModelli.Fields("ANNO").Value, 2)
                                'FRONTESPIZIO - PERIODICITA
                                record(8) = FormattaStringa(RSModelli.Fields("PERIODICITA").Value, 1)
                                'FRONTESPIZIO - PERIODO
                                record(9) = FormattaNumero(RSModelli.Fields("PERIODO").Value, 2)
                                'FRONTESPIZIO - PARTITA IVA
                                record(10) = FormattaNumero(RSModelli.Fields("PartitaIVA").Value, 11)
                                'FRONTESPIZIO - CONTENUTO ELENCHI
                                record(11) = FormattaNumero(RSModelli.Fields("CONTENUTOELENCHI").Value, 1)
                                'FRONTESPIZIO - CASI PARTICOLARI
                                record(12) = FormattaNumero(RSModelli.Fields("CASIPARTICOLARI").Value, 1)
                                'FRONTESPIZIO - PARTITA IVA DELEGATO
                                record(13) = FormattaNumero(RSModelli.Fields("DelegatoPartitaIVA").Value, 11)
                                ' IMPORTI DI RIEPILOGO
                                'FRONTESPIZIO - NRIGHE1
                                record(14) = FormattaNumero(RSModelli.Fields("NRIGHE1").Value, 5)
                                'FRONTESPIZIO - AMMONTARERIGHE1
                                record(15) = FormattaNumero(RSModelli.Fields("AMMONTARERIGHE1").Value, 13)
                                'FRONTESPIZIO - NRIGHE2
                                record(16) = FormattaNumero(RSModelli.Fields("NRIGHE2").Value, 5)
                                'FRONTESPIZIO - AMMONTARERIGHE2
                                If RSModelli.Fields("AMMONTARERIGHE2").Value < 0 Then
                                    ' A negative total is written as its absolute value, with the
                                    ' last digit swapped for a letter from LNeg. The leading
                                    ' digits fill 12 positions and the letter the 13th, matching
                                    ' the width of 13 used for positive values. For example, -1234
                                    ' becomes 1234, Left keeps 123, and LNeg of 1234 gives t, so
                                    ' the field ends in 123t.
                                    record(17) = FormattaNumero(Strings.Left(RSModelli.Fields("AMMONTARERIGHE2").Value * (-1), Len(CStr(RSModelli.Fields("AMMONTARERIGHE2").Value * (-1))) - 1), 12) & LNeg(RSModelli.Fields("AMMONTARERIGHE2").Value * (-1))
                                Else
                                    record(17) = FormattaNumero(RSModelli.Fields("AMMONTARERIGHE2").Value, 13)
                                End If

                                'FRONTESPIZIO - NRIGHE3
                                record(18) = FormattaNumero(RSModelli.Fields("NRIGHE3").Value, 5)
                                'FRONTESPIZIO - AMMONTARERIGHE3
                                record(19) = FormattaNumero(RSModelli.Fields("AMMONTARERIGHE3").Value, 13)
                                'FRONTESPIZIO - NRIGHE4
                                record(20) = FormattaNumero(RSModelli.Fields("NRIGHE4").Value, 5)
                                'FRONTESPIZIO - AMMONTARERIGHE4
                                record(21) = FormattaNumero(RSModelli.Fields("AMMONTARERIGHE4").Value, 13)

                                'FRONTESPIZIO - NRIGHE5
                                If record(6) = "C" Then
                                    ' NRIGHE5 is written only for TIPO "C" models. For any other
                                    ' type the empty string adds nothing to the frontispiece line.
                                    record(22) = FormattaNumero(RSModelli.Fields("NRIGHE5").Value, 5)
                                Else
                                    record(22) = ""
                                End If

                                Linea = ""
                                ' The frontispiece is the only line that joins record(22). All
                                ' section lines stop at 21.
                                For j = 1 To 22
                                    Linea = Linea & record(j)
                                Next
                                objWriter.WriteLine(Linea) 'Scrive il record del frontespizio.



                                ''''''''''''''''''''''''''''''''''''''''''''''''''''
                                '''' QUADRO A BIS
                                ''''''''''''''''''''''''''''''''''''''''''''''''''''
                                If RSModelli.Fields("TIPO").Value = "C" Then
                                    ' INTRA 1 sections are written in a fixed order: BIS as record
                                    ' type 1, TER 2, QUATER 3, QUINQUIES 4 and SEXSIES 5, each
                                    ' sorted by C01PROGRESSIVO. RSModelli2 is reused, so each
                                    ' Close must come before the next Open.
                                    RSModelli2.Open("SELECT * FROM M_INTRA_1_BIS WHERE ID=" & r("ID") & " ORDER BY C01PROGRESSIVO", Base, adOpenDynamic, adLockOptimistic)
                                    Do While Not RSModelli2.EOF
                                        ' Fields 4 to 21 are blanked for every row, so no value
                                        ' from the previous row or section stays behind. Fields 1
                                        ' to 3 keep the model prefix.
                                        For j = 4 To 21
                                            record(j) = ""
                                        Next

                                        'QUADRO A_BIS - TIPO RECORD
                                        record(4) = "1"
                                        'QUADRO A_BIS - PROG
                                        record(5) = FormattaNumero(RSModelli2.Fields("C01PROGRESSIVO").Value, 5)
                                        'QUADRO A_BIS - STATO
                                        record(6) = FormattaStringa(RSModelli2.Fields("C02STATO").Value, 2)
                                        'QUADRO A_BIS - codice iva
                                        record(7) = FormattaStringa(RSModelli2.Fields("C03CODICEIVA").Value, 12)
                                        'QUADRO A_BIS - AMMONTARE IN EURO
                                        record(8) = FormattaNumero(RSModelli2.Fields("C04AMMONTAREEURO").Value, 13)
                                        'QUADRO A_BIS - Natura Tran.  A
                                        record(9) = FormattaStringa(RSModelli2.Fields("C05NATURATRANSA").Value, 1)
                                        'QUADRO A_BIS - NOMENCLATURA
                                        record(10) = FormattaNumero(RSModelli2.Fields("C07NOMENCLATURA").Value, 8)
                                        'QUADRO A_BIS - MESE

                                        If RSModelli.Fields("PERIODICITA").Value = "M" Then
                                            'QUADRO A_BIS - CONS. MASSA NETTA
                                            record(11) = FormattaNumero(RSModelli2.Fields("C08MASSANETTA").Value, 10)
                                            'QUADRO A_BIS - U.S.
                                            record(12) = FormattaNumero(RSModelli2.Fields("C09UNITASUPPLEMENTARI").Value, 10)
                                            'QUADRO A_BIS - VAL. STAT. EURO
                                            record(13) = FormattaNumero(RSModelli2.Fields("C10VALSTATEURO").Value, 13)
                                            'QUADRO A_BIS - CONS.
                                            record(14) = FormattaStringa(RSModelli2.Fields("C11CONCONS").Value, 1)
                                            'QUADRO A_BIS - MODO TRASR.
                                            record(15) = FormattaNumero(RSModelli2.Fields("C12MODOTRASP").Value, 1)
                                            'QUADRO A_BIS - PAESE DEST.
                                            record(16) = FormattaStringa(RSModelli2.Fields("C13PAESEDEST").Value, 2)
                                            'QUADRO A_BIS - PROV. ORIG.
                                            record(17) = FormattaStringa(RSModelli2.Fields("C14PROVORIG").Value, 2)
                                            'QUADRO A_BIS - Natura Tran.  B
                                            record(18) = FormattaStringa(RSModelli2.Fields("C06NATURATRANSB").Value, 1)
                                            'QUADRO A_BIS - PAESE ORIG.
                                            record(19) = FormattaStringa(RSModelli2.Fields("C15PAESEORIG").Value, 2)
                                        End If

                                        'STAMPA DEL RECORD NEL FILE ###########################################
                                        Linea = ""
                                        ' For quarterly models the monthly-only fields 11 to 19
                                        ' stay empty after the reset, so they add nothing to the
                                        ' joined text. A quarterly BIS line is therefore shorter
                                        ' than a monthly one.
                                        For j = 1 To 21
                                            Linea = Linea & record(j)
                                        Next
                                        objWriter.WriteLine(Linea) 'Scrive il record del quadro A_BIS nel file telematico.
                                        RSModelli2.MoveNext()
                                    Loop
                                    RSModelli2.Close()
                                    ''''''''''''''''''''''''''''''''''''''''''''''''''''
                                    '''' QUADRO A TER
                                    ''''''''''''''''''''''''''''''''''''''''''''''''''''
                                    RSModelli2.Open("SELECT * FROM M_INTRA_1_TER WHERE ID=" & r("ID") & " ORDER BY C01PROGRESSIVO", Base, adOpenDynamic, adLockOptimistic)

                                    ' Each TER row carries its own month, quarter and year in
                                    ' fields 6 to 8, separate from the model's period. Only the
                                    ' statistical value in field 15 depends on the model being
                                    ' monthly.
                                    Do While Not RSModelli2.EOF
                                        For j = 4 To 21
                                            record(j) = ""
                                        Next
                                        'QUADRO A_TER - TIPO RECORD
                                        record(4) = "2"
                                        'QUADRO A_TER - PROG
                                        record(5) = FormattaNumero(RSModelli2.Fields("C01PROGRESSIVO").Value, 5)
                                        'QUADRO A_TER - MESE
                                        record(6) = FormattaNumero(RSModelli2.Fields("C02MESE").Value, 2)
                                        'QUADRO A_TER - TRIMESTRE
                                        record(7) = FormattaNumero(RSModelli2.Fields("C03TRIMESTRE").Value, 1)
                                        'QUADRO A_TER - ANNO
                                        record(8) = FormattaNumero(RSModelli2.Fields("C04ANNO").Value, 2)
                                        'QUADRO A_TER - STATO
                                        record(9) = FormattaStringa(RSModelli2.Fields("C05STATO").Value, 2)
                                        'QUADRO A_TER - codice iva
                                        record(10) = FormattaStringa(RSModelli2.Fields("C06CODICEIVA").Value, 12)
                                        'QUADRO A_TER SEGNO
                                        record(11) = FormattaStringa(RSModelli2.Fields("C07SEGNO").Value, 1)
                                        'QUADRO A_TER - AMMONTARE IN EURO
                                        record(12) = FormattaNumero(RSModelli2.Fields("C08AMMONTAREEURO").Value, 13)
                                        'QUADRO A_TER - NATURA TRAN
                                        record(13) = FormattaStringa(RSModelli2.Fields("C09NATURATRANSA").Value, 1)
                                        'QUADRO A_TER - NOMENCLATURA
                                        record(14) = FormattaNumero(RSModelli2.Fields("C11NOMENCLATURA").Value, 8)
                                        'QUADRO A_TER - MESE
                                        If RSModelli.Fields("PERIODICITA").Value = "M" Then
                                            'QUADRO A_TER - VAL. STAT. 
                                            record(15) = FormattaNumero(RSModelli2.Fields("C12VALSTATEURO").Value, 13)
                                        End If

                                        'STAMPA DEL RECORD NEL FILE ###########################################
                                        Linea = ""
                                        For j = 1 To 21
                                            Linea = Linea & record(j)
                                        Next
                                        objWriter.WriteLine(Linea) 'Scrive il record del quadro A_TER nel file telematico.
                                        RSModelli2.MoveNext()
                                    Loop
                                    RSModelli2.Close()

                                    ''''''''''''''''''''''''''''''''''''''''''''''''''''
                                    '''' QUADRO A Quater
                                    ''''''''''''''''''''''''''''''''''''''''''''''''''''
                                    RSModelli2.Open("SELECT * FROM M_INTRA_1_Quater WHERE ID=" & r("ID") & " ORDER BY C01PROGRESSIVO", Base, adOpenDynamic, adLockOptimistic)

                                    ' In QUATER rows the invoice number is cut or padded to 15
                                    ' characters and the date loses its slashes through
                                    ' FormattaData. Only the first character of each of the two
                                    ' mode fields is kept.
                                    Do While Not RSModelli2.EOF
                                        For j = 4 To 21
                                            record(j) = ""
                                        Next

                                        'QUADRO A_QUATER - TIPO RECORD
                                        record(4) = "3"
                                        'QUADRO A_QUATER - PROG
                                        record(5) = FormattaNumero(RSModelli2.Fields("C01PROGRESSIVO").Value, 5)
                                        'QUADRO A_QUATER - STATO
                                        record(6) = FormattaStringa(RSModelli2.Fields("C02STATO").Value, 2)
                                        'QUADRO A_QUATER - codice iva
                                        record(7) = FormattaStringa(RSModelli2.Fields("C03CODICEIVA").Value, 12)
                                        'QUADRO A_QUATER - AMMONTARE IN EURO
                                        record(8) = FormattaNumero(RSModelli2.Fields("C04AMMONTAREEURO").Value, 13)
                                        'QUADRO A_QUATER NUMERO DI FATTURA
                                        record(9) = FormattaStringa(RSModelli2.Fields("C05NUMEROFT").Value, 15)
                                        'QUADRO A_QUATER DATA FT
                                        record(10) = FormattaData(RSModelli2.Fields("C06DATAFT").Value)
                                        'QUADRO A_QUATER - Codice Serv
                                        If Len(RSModelli2.Fields("C07CODICESERVIZIO").Value) = 6 Then
                                            ' A six-character service code is written at width 6.
                                            ' Any other length is written at width 5 and followed
                                            ' by a literal 0, so a five-digit code gains a
                                            ' trailing zero. The other three service sections
                                            ' repeat the same rule.
                                            record(11) = FormattaNumero(RSModelli2.Fields("C07CODICESERVIZIO").Value, 6)
                                        Else
                                            record(11) = FormattaNumero(RSModelli2.Fields("C07CODICESERVIZIO").Value, 5) & "0"
                                        End If

                                        'QUADRO A_QUATER MODE ROGAZIONE

                                        record(12) = FormattaStringa(Strings.Left(RSModelli2.Fields("C08MODEROGAZIONE").Value, 1), 1)
                                        'QUADRO A_QUATER MODE INCASSO
                                        record(13) = FormattaStringa(Strings.Left(RSModelli2.Fields("C09MODINCASSO").Value, 1), 1)
                                        'QUADRO A_QUATER PAESE PAGAMENTO
                                        record(14) = FormattaStringa(RSModelli2.Fields("C10PAESEPAG").Value, 2)

                                        'STAMPA DEL RECORD NEL FILE ###########################################
                                        Linea = ""
                                        For j = 1 To 21
                                            Linea = Linea & record(j)
                                        Next
                                        objWriter.WriteLine(Linea) 'Scrive il record del quadro A_Quater nel file telematico.
                                        RSModelli2.MoveNext()
                                    Loop
                                    RSModelli2.Close()

                                    ''''''''''''''''''''''''''''''''''''''''''''''''''''
                                    '''' QUADRO A Quinquies
                                    ''''''''''''''''''''''''''''''''''''''''''''''''''''
                                    RSModelli2.Open("SELECT * FROM M_INTRA_1_Quinquies WHERE ID=" & r("ID") & " ORDER BY C01PROGRESSIVO", Base, adOpenDynamic, adLockOptimistic)

                                    ' Fields 6 to 9 hold the customs section, year, protocol and
                                    ' section-3 progressive as numbers of widths 6, 2, 6 and 5.
                                    ' The invoice, service, mode and country fields follow as in
                                    ' QUATER, four positions later.
                                    Do While Not RSModelli2.EOF
                                        For j = 4 To 21
                                            record(j) = ""
                                        Next

                                        'QUADRO A_QUINQUIES - TIPO RECORD
                                        record(4) = "4"
                                        'QUADRO A_QUINQUIES - PROG
                                        record(5) = FormattaNumero(RSModelli2.Fields("C01PROGRESSIVO").Value, 5)
                                        'QUADRO A_QUINQUIES - sez doganale
                                        record(6) = FormattaNumero(RSModelli2.Fields("C02SEZDOGANALE").Value, 6)
                                        'QUADRO A_QUINQUIES - anno
                                        record(7) = FormattaNumero(RSModelli2.Fields("C03ANNO").Value, 2)
                                        'QUADRO A_QUINQUIES - Protocollo
                                        record(8) = FormattaNumero(RSModelli2.Fields("C04PROTOCOLLO").Value, 6)
                                        'QUADRO A_QUINQUIES - Prog sez 3
                                        record(9) = FormattaNumero(RSModelli2.Fields("C05PROGSEZ3").Value, 5)
                                        'QUADRO A_QUINQUEIS - STATO
                                        record(10) = FormattaStringa(RSModelli2.Fields("C06STATO").Value, 2)
                                        'QUADRO A_QUINQUEIS - CODICE IVA
                                        record(11) = FormattaStringa(RSModelli2.Fields("C07CODICEIVA").Value, 12)
                                        'QUADRO A_QUINQUEIS - AMMONTARE IN Euro
                                        record(12) = FormattaNumero(RSModelli2.Fields("C08AMMONTAREEURO").Value, 13)
                                        'QUADRO A_QUINQUIES - NUMERO FT
                                        record(13) = FormattaStringa(RSModelli2.Fields("C09NUMEROFT").Value, 15)
                                        'QUADRO A_QUINQUIES - DATA FT
                                        record(14) = FormattaData(RSModelli2.Fields("C10DATAFT").Value)
                                        'QUADRO A_QUINQUIES - Codice Serv
                                        If Len(RSModelli2.Fields("C11CODICESERVIZIO").Value) = 6 Then
                                            record(15) = FormattaNumero(RSModelli2.Fields("C11CODICESERVIZIO").Value, 6)
                                        Else
                                            record(15) = FormattaNumero(RSModelli2.Fields("C11CODICESERVIZIO").Value, 5) & "0"
                                        End If

                                        'QUADRO A_QUINQUIES MODE ROGAZIONE
                                        record(16) = FormattaStringa(Strings.Left(RSModelli2.Fields("C12MODEROGAZIONE").Value, 1), 1)

                                        'QUADRO A_QUINQUIES MODE INCASSO
                                        record(17) = FormattaStringa(Strings.Left(RSModelli2.Fields("C13MODINCASSO").Value, 1), 1)
                                        'QUADRO A_QUINQUIES PAESE PAGAMENTO
                                        record(18) = FormattaStringa(RSModelli2.Fields("C14PAESEPAG").Value, 2)

                                        'STAMPA DEL RECORD NEL FILE ###########################################
                                        Linea = ""
                                        For j = 1 To 21
                                            Linea = Linea & record(j)
                                        Next
                                        objWriter.WriteLine(Linea) 'Scrive il record del quadro A_QUINQUEIS nel file telematico.
                                        RSModelli2.MoveNext()
                                    Loop
                                    RSModelli2.Close()

                                    ''''''''''''''''''''''''''''''''''''''''''''''''''''
                                    '''' QUADRO A sexsies
                                    ''''''''''''''''''''''''''''''''''''''''''''''''''''
                                    RSModelli2.Open("SELECT * FROM M_INTRA_1_Sexsies WHERE ID=" & r("ID") & " ORDER BY C01PROGRESSIVO", Base, adOpenDynamic, adLockOptimistic)

                                    ' Only fields 4 to 10 are filled. The reset leaves 11 to 21
                                    ' empty, so SEXSIES lines are the shortest of the INTRA 1
                                    ' sections.
                                    Do While Not RSModelli2.EOF
                                        For j = 4 To 21
                                            record(j) = ""
                                        Next

                                        'QUADRO A_SEXSIES - TIPO RECORD
                                        record(4) = "5"
                                        'QUADRO A_SEXSIES - PROG
                                        record(5) = FormattaNumero(RSModelli2.Fields("C01PROGRESSIVO").Value, 5)
                                        'QUADRO A_SEXSIES - STATO
                                        record(6) = FormattaStringa(RSModelli2.Fields("C02STATO").Value, 2)
                                        'QUADRO A_SEXSIES - codice iva
                                        record(7) = FormattaStringa(RSModelli2.Fields("C03CODICEIVA").Value, 12)
                                        'QUADRO A_SEXSIES - TIPO OPERAZIONE
                                        record(8) = FormattaStringa(RSModelli2.Fields("C04TIPOOPERAZIONE").Value, 1)
                                        'QUADRO A_SEXSIES - STATO2
                                        record(9) = FormattaStringa(RSModelli2.Fields("C05STATO").Value, 2)
                                        'QUADRO A_SEXSIES - codice iva2
                                        record(10) = FormattaStringa(RSModelli2.Fields("C06CODICEIVA").Value, 12)

                                        'STAMPA DEL RECORD NEL FILE ###########################################
                                        Linea = ""
                                        For j = 1 To 21
                                            Linea = Linea & record(j)
                                        Next
                                        objWriter.WriteLine(Linea) 'Scrive il record del quadro A_sexsies nel file telematico.
                                        RSModelli2.MoveNext()
                                    Loop
                                    RSModelli2.Close()
                                Else
                                    ''''''''''''''''''''''''''''''''''''''''''''''''''''
                                    '''' QUADRO 2_BIS
                                    ''''''''''''''''''''''''''''''''''''''''''''''''''''
                                    If RSModelli.Fields("TIPO").Value = "A" Then
                                        ' TIPO "A" models use the INTRA 2 tables with record types
                                        ' 1 to 4 and no SEXSIES section. A TIPO other than "C" or
                                        ' "A" gets only its frontispiece line.
                                        RSModelli2.Open("SELECT * FROM M_INTRA_2_BIS WHERE ID=" & r("ID") & " ORDER BY C01PROGRESSIVO", Base, adOpenDynamic, adLockOptimistic)
                                        Do While Not RSModelli2.EOF
                                            For j = 4 To 21
                                                record(j) = ""
                                            Next

                                            'QUADRO 2_BIS - TIPO RECORD
                                            record(4) = "1"
                                            'QUADRO 2_BIS - PROG
                                            record(5) = FormattaNumero(RSModelli2.Fields("C01PROGRESSIVO").Value, 5)
                                            'QUADRO 2_BIS - STATO
                                            record(6) = FormattaStringa(RSModelli2.Fields("C02STATO").Value, 2)
                                            'QUADRO 2_BIS - codice iva
                                            record(7) = FormattaStringa(RSModelli2.Fields("C03CODICEIVA").Value, 12)
                                            'QUADRO 2_BIS - AMMONTARE IN EURO
                                            record(8) = FormattaNumero(RSModelli2.Fields("C04AMMONTAREEURO").Value, 13)
                                            'QUADRO 2_BIS - AMMONTARE IN VALUTA
                                            record(9) = FormattaNumero(RSModelli2.Fields("C05AMMONTAREVALUTA").Value, 13)
                                            'QUADRO 2_BIS - NATURA TRANS. A
                                            record(10) = FormattaStringa(RSModelli2.Fields("C06NATURATRANSA").Value, 1)
                                            'QUADRO 2_BIS - nomenclatura
                                            record(11) = FormattaNumero(RSModelli2.Fields("C08NOMENCLATURA").Value, 8)

                                            ' 2_BIS carries both a euro and a currency amount. Its
                                            ' monthly-only fields therefore run from 12 to 20, one
                                            ' position later than in 1_BIS.
                                            If RSModelli.Fields("PERIODICITA").Value = "M" Then
                                                'QUADRO 2_BIS - Cons. Massa NETTA
                                                record(12) = FormattaNumero(RSModelli2.Fields("C09MASSANETTA").Value, 10)
                                                'QUADRO 2_BIS - U.S.
                                                record(13) = FormattaNumero(RSModelli2.Fields("C10UNITASUPPLEMENTARI").Value, 10)
                                                'QUADRO 2_BIS - VAL. STAT.
                                                record(14) = FormattaNumero(RSModelli2.Fields("C11VALSTATEURO").Value, 13)
                                                'QUADRO 2_BIS - CONS.
                                                record(15) = FormattaStringa(RSModelli2.Fields("C12CONCONS").Value, 1)
                                                'QUADRO 2_BIS - MODO TRASP.
                                                record(16) = FormattaNumero(RSModelli2.Fields("C13MODOTRASP").Value, 1)
                                                'QUADRO 2_BIS - PROV. ORIG.
                                                record(17) = FormattaStringa(RSModelli2.Fields("C14PAESEPROV").Value, 2)
                                                'QUADRO 2_BIS - PROV. ORIG.
                                                record(18) = FormattaStringa(RSModelli2.Fields("C15PROVORIG").Value, 2)
                                                'QUADRO 2_BIS - PROV. DEST.
                                                record(19) = FormattaStringa(RSModelli2.Fields("C16PROVDEST").Value, 2)
                                                'QUADRO 2_BIS - NATURA TRAN. B
                                                record(20) = FormattaStringa(RSModelli2.Fields("C07NATURATRANSB").Value, 1)
                                            End If

                                            'STAMPA DEL RECORD NEL FILE ###########################################
                                            Linea = ""
                                            For j = 1 To 21
                                                Linea = Linea & record(j)
                                            Next
                                            objWriter.WriteLine(Linea) 'Scrive il record del quadro 2_BIS nel file telematico.
                                            RSModelli2.MoveNext()
                                        Loop
                                        RSModelli2.Close()
                                        ''''''''''''''''''''''''''''''''''''''''''''''''''''
                                        '''' QUADRO 2 TER
                                        ''''''''''''''''''''''''''''''''''''''''''''''''''''
                                        RSModelli2.Open("SELECT * FROM M_INTRA_2_TER WHERE ID=" & r("ID") & " ORDER BY C01PROGRESSIVO", Base, adOpenDynamic, adLockOptimistic)

                                        ' 2_TER inserts the currency amount at field 13, which
                                        ' moves nature and nomenclature to 14 and 15. The monthly
                                        ' statistical value goes to 16.
                                        Do While Not RSModelli2.EOF
                                            For j = 4 To 21
                                                record(j) = ""
                                            Next
                                            'QUADRO 2_TER - TIPO RECORD
                                            record(4) = "2"
                                            'QUADRO 2_TER - PROG
                                            record(5) = FormattaNumero(RSModelli2.Fields("C01PROGRESSIVO").Value, 5)
                                            'QUADRO 2_TER - MESE
                                            record(6) = FormattaNumero(RSModelli2.Fields("C02MESE").Value, 2)
                                            'QUADRO 2_TER - TRIMESTRE
                                            record(7) = FormattaNumero(RSModelli2.Fields("C03TRIMESTRE").Value, 1)
                                            'QUADRO 2_TER - ANNO
                                            record(8) = FormattaNumero(RSModelli2.Fields("C04ANNO").Value, 2)
                                            'QUADRO 2_TER - STATO
                                            record(9) = FormattaStringa(RSModelli2.Fields("C05STATO").Value, 2)
                                            'QUADRO 2_TER - codice iva
                                            record(10) = FormattaStringa(RSModelli2.Fields("C06CODICEIVA").Value, 12)
                                            'QUADRO 2_TER- segno
                                            record(11) = FormattaStringa(RSModelli2.Fields("C07SEGNO").Value, 1)
                                            'QUADRO 2_TER - AMMONTARE IN EURO
                                            record(12) = FormattaNumero(RSModelli2.Fields("C08AMMONTAREEURO").Value, 13)
                                            'QUADRO 2_TER- Campo non descritto
                                            record(13) = FormattaNumero(RSModelli2.Fields("C09AMMONTAREVALUTA").Value, 13)
                                            'QUADRO 2_TER - NATURA TRAN.
                                            record(14) = FormattaStringa(RSModelli2.Fields("C10NATURATRANS").Value, 1)
                                            'QUADRO 2_TER - NOMENCLATURA
                                            record(15) = FormattaNumero(RSModelli2.Fields("C11NOMENCLATURA").Value, 8)

                                            'QUADRO 2_TER - VAL. STAT.
                                            If RSModelli.Fields("PERIODICITA").Value = "M" Then
                                                record(16) = FormattaNumero(RSModelli2.Fields("C12VALSTATEURO").Value, 13)
                                            End If

                                            'STAMPA DEL RECORD NEL FILE ###########################################
                                            Linea = ""
                                            For j = 1 To 21
                                                Linea = Linea & record(j)
                                            Next
                                            objWriter.WriteLine(Linea) 'Scrive il record del quadro 2_TER nel file telematico.
                                            RSModelli2.MoveNext()
                                        Loop
                                        RSModelli2.Close()

                                        ''''''''''''''''''''''''''''''''''''''''''''''''''''
                                        '''' QUADRO 2 Quater
                                        ''''''''''''''''''''''''''''''''''''''''''''''''''''
                                        RSModelli2.Open("SELECT * FROM M_INTRA_2_Quater WHERE ID=" & r("ID") & " ORDER BY C01PROGRESSIVO", Base, adOpenDynamic, adLockOptimistic)

                                        ' 2_QUATER follows 1_QUATER but adds the currency amount
                                        ' at field 9, so invoice, date, service code, modes and
                                        ' country each sit one position later.
                                        Do While Not RSModelli2.EOF
                                            For j = 4 To 21
                                                record(j) = ""
                                            Next

                                            'QUADRO 2_QUATER - TIPO RECORD
                                            record(4) = "3"
                                            'QUADRO 2_QUATER - PROG
                                            record(5) = FormattaNumero(RSModelli2.Fields("C01PROGRESSIVO").Value, 5)
                                            'QUADRO 2_QUATER - STATO
                                            record(6) = FormattaStringa(RSModelli2.Fields("C02STATO").Value, 2)
                                            'QUADRO 2_QUATER - codice iva
                                            record(7) = FormattaStringa(RSModelli2.Fields("C03CODICEIVA").Value, 12)
                                            'QUADRO 2_BIS - AMMONTARE IN EURO
                                            record(8) = FormattaNumero(RSModelli2.Fields("C04AMMONTAREEURO").Value, 13)
                                            'QUADRO 2_BIS - AMMONTARE IN VALUTA
                                            record(9) = FormattaNumero(RSModelli2.Fields("C05AMMONTAREVALUTA").Value, 13)
                                            'QUADRO 2_QUATER NUMERO DI FATTURA
                                            record(10) = FormattaStringa(RSModelli2.Fields("C06NUMEROFT").Value, 15)
                                            'QUADRO 2_QUATER DATA FT
                                            record(11) = FormattaData(RSModelli2.Fields("C07DATAFT").Value)
                                            'QUADRO 2_QUATER - Codice Serv
                                            If Len(RSModelli2.Fields("C08CODICESERVIZIO").Value) = 6 Then
                                                record(12) = FormattaNumero(RSModelli2.Fields("C08CODICESERVIZIO").Value, 6)
                                            Else
                                                record(12) = FormattaNumero(RSModelli2.Fields("C08CODICESERVIZIO").Value, 5) & "0"
                                            End If

                                            'QUADRO 2_QUATER MODE ROGAZIONE
                                            record(13) = FormattaStringa(Strings.Left(RSModelli2.Fields("C09MODEROGAZIONE").Value, 1), 1)
                                            'QUADRO 2_QUATER MODE INCASSO
                                            record(14) = FormattaStringa(Strings.Left(RSModelli2.Fields("C10MODINCASSO").Value, 1), 1)
                                            'QUADRO 2_QUATER PAESE PAGAMENTO
                                            record(15) = FormattaStringa(RSModelli2.Fields("C11PAESEPAG").Value, 2)

                                            'STAMPA DEL RECORD NEL FILE ###########################################
                                            Linea = ""
                                            For j = 1 To 21
                                                Linea = Linea & record(j)
                                            Next
                                            objWriter.WriteLine(Linea) 'Scrive il record del quadro 2_Quater nel file telematico.
                                            RSModelli2.MoveNext()
                                        Loop
                                        RSModelli2.Close()

                                        ''''''''''''''''''''''''''''''''''''''''''''''''''''
                                        '''' QUADRO 2 Quinquies
                                        ''''''''''''''''''''''''''''''''''''''''''''''''''''
                                        RSModelli2.Open("SELECT * FROM M_INTRA_2_Quinquies WHERE ID=" & r("ID") & " ORDER BY C01PROGRESSIVO", Base, adOpenDynamic, adLockOptimistic)

                                        Do While Not RSModelli2.EOF
                                            For j = 4 To 21
                                                record(j) = ""
                                            Next

                                            'QUADRO 2_QUINQUIES - TIPO RECORD
                                            record(4) = "4"
                                            'QUADRO 2_QUINQUIES - PROG
                                            record(5) = FormattaNumero(RSModelli2.Fields("C01PROGRESSIVO").Value, 5)
                                            'QUADRO 2_QUINQUEIS - SEZIONE DOGANALE
                                            record(6) = FormattaNumero(RSModelli2.Fields("C02SEZDOGANALE").Value, 6)
                                            'QUADRO 2_QUINQUEIS - ANNO
                                            record(7) = FormattaNumero(RSModelli2.Fields("C03ANNO").Value, 2)
                                            'QUADRO 2_QUINQUEIS - PROTOCOLLO
                                            record(8) = FormattaNumero(RSModelli2.Fields("C04PROTOCOLLO").Value, 6)
                                            ' QUADRO 2_QUINQUEIS - PROG SEZ3
                                            record(9) = FormattaNumero(RSModelli2.Fields("C05PROGSEZ3").Value, 5)
                                            'QUADRO 2_QUINQUEIS - STATO
                                            record(10) = FormattaStringa(RSModelli2.Fields("C06STATO").Value, 2)
                                            'QUADRO 2_QUINQUEIS - codice iva
                                            record(11) = FormattaStringa(RSModelli2.Fields("C07CODICEIVA").Value, 12)
                                            'QUADRO 2_QUINQUEIS - AMMONTARE IN EURO
                                            record(12) = FormattaNumero(RSModelli2.Fields("C08AMMONTAREEURO").Value, 13)
                                            'QUADRO 2_QUINQUEIS - AMMONTARE IN VALUTA
                                            record(13) = FormattaNumero(RSModelli2.Fields("C09AMMONTAREVALUTA").Value, 13)

                                            'QUADRO 2_QUINQUIES NUMERO FT
                                            record(14) = FormattaStringa(RSModelli2.Fields("C10NUMEROFT").Value, 15)

                                            'QUADRO 2_QUINQUIES DATA FT
                                            If IsDate(RSModelli2.Fields("C11DATAFT").Value) Then
                                                ' Only this section checks the invoice date with
                                                ' IsDate. A value that is not a date gives six
                                                ' spaces directly instead of going through
                                                ' FormattaData.
                                                record(15) = FormattaData(RSModelli2.Fields("C11DATAFT").Value)
                                            Else
                                                record(15) = "      "
                                            End If
                                            'QUADRO 2_QUINQUIES - Codice Serv
                                            If Len(RSModelli2.Fields("C12CODICESERVIZIO").Value) = 6 Then
                                                record(16) = FormattaNumero(RSModelli2.Fields("C12CODICESERVIZIO").Value, 6)
                                            Else
                                                record(16) = FormattaNumero(RSModelli2.Fields("C12CODICESERVIZIO").Value, 5) & "0"
                                            End If

                                            'QUADRO 2_QUINQUIES MODE ROGAZIONE
                                            record(17) = FormattaStringa(Strings.Left(RSModelli2.Fields("C13MODEROGAZIONE").Value, 1), 1)
                                            'QUADRO 2_QUINQUIES MODE INCASSO
                                            record(18) = FormattaStringa(Strings.Left(RSModelli2.Fields("C14MODINCASSO").Value, 1), 1)
                                            'QUADRO 2_QUINQUIES PAESE PAGAMENTO
                                            record(19) = FormattaStringa(RSModelli2.Fields("C15PAESEPAG").Value, 2)

                                            'STAMPA DEL RECORD NEL FILE ###########################################
                                            Linea = ""
                                            For j = 1 To 21
                                                Linea = Linea & record(j)
                                            Next
                                            objWriter.WriteLine(Linea) 'Scrive il record del quadro 2_Quinquies nel file telematico.
                                            RSModelli2.MoveNext()
                                        Loop
                                        RSModelli2.Close()
                                    End If
                                End If

                                ' Stamping happens only for the telematic type, after all of the
                                ' model's lines are written. DataFile gets the send date without
                                ' its time part, NFile the progressive from udProgressivo, and
                                ' NRIFERIMENTO this model's number. NumeroProgressivoInvio,
                                ' NumeroRiferimentoModello and the not-sent filter read these
                                ' values next time.
                                If TipoFileTelematico = True Then
                                    RSModelli.Fields("DataFile").Value = CDate(FormatDateTime(CDate(txtData.Text), DateFormat.ShortDate))
                                    RSModelli.Fields("NFile").Value = CInt(udProgressivo.Text)
                                    RSModelli.Fields("NRIFERIMENTO").Value = ProgressivoFileTelematico
                                    RSModelli.Update()
                                End If
                            End If
                            ' The close sits outside the EOF test because the recordset was opened
                            ' either way. The model counter moves on even when the ID is no longer
                            ' found.
                            RSModelli.Close()
                            ProgressivoFileTelematico = ProgressivoFileTelematico + 1
                        End If
                    End If
                Next
                FileClose(1)
                ' The writer is closed only after all models are written. If the loop fails
                ' without resuming, the error handler below closes it instead.
                objWriter.Close()
                System.Windows.Forms.Cursor.Current = Cursors.Default
                Me.Cursor = Cursors.Default
                Me.Enabled = True

                MsgBox("Creazione file terminata.", vbInformation + vbOKOnly, Me.Text)

                ' Reloading drops the stamped models from the grid when sent ones are hidden, and
                ' it shows the next free reference and progressive in txtNRiferimento and
                ' udProgressivo.
                If Trim(cmbCodiceUA.EditValue) <> "" Then
                    RichiamaModelli()
                End If

            End If
        End If

        Exit Sub
Errore:
        If GestioneERRORE(Err.Number, Err.Description, Me.Text & " cmdTelematico_Click", False) = "N" Then
            Resume Next
        Else
            ' When GestioneERRORE does not resume, the open file is released and the cursor and
            ' form are restored, because the form was disabled during the export.
            If objWriter IsNot Nothing Then objWriter.Close()
            Me.Cursor = Cursors.Default
            Me.Enabled = True

        End If

    End Sub

    ''' <summary>
    ''' Maps the last character of the number to a single letter: digits 0 to 9 become p to y in
    ''' order, so 1250 gives p and 1257 gives w. Any other last character, and an empty string,
    ''' falls back to the initial p.
    ''' </summary>
    Private Function LNeg(Numero As String) As String

        LNeg = "p"
        Select Case Strings.Right(Numero, 1)
            Case "0"
                LNeg = "p"
            Case "1"
                LNeg = "q"
            Case "2"
                LNeg = "r"
            Case "3"
                LNeg = "s"
            Case "4"
                LNeg = "t"
            Case "5"
                LNeg = "u"
            Case "6"
                LNeg = "v"
            Case "7"
                LNeg = "w"
            Case "8"
                LNeg = "x"
            Case "9"
                LNeg = "y"
        End Select
    End Function

    ''' <summary>
    ''' Counts the output lines for the header. It starts at 1 for the header itself, adds one for
    ''' each checked model found in M_INTRA_FRONTESPIZIO, and adds every row with that ID in each of
    ''' the ten section tables. It must use the same row filter as the export loop, skipping deleted
    ''' and unchecked rows, or the count will not match the lines written.
    ''' </summary>
    Private Function ContaRecord() As Long
        On Error GoTo Errore
        Dim RSModelli As New ADODB.Recordset
        Dim i As Long

        ContaRecord = 1
        For i = 0 To DataSetListaModelli.Tables("ListaModelli").Rows.Count - 1
            Dim r As DataRow = DataSetListaModelli.Tables("ListaModelli").Rows(i)
            If r.RowState <> DataRowState.Deleted Then
                If r("check") = True Then
                    ' The grid row's ID goes straight into each query. The same recordset is
                    ' reused, so every Open is paired with a Close before the next table.
                    RSModelli.Open("SELECT ID FROM M_INTRA_FRONTESPIZIO WHERE ID=" & r("ID") & "", Base, adOpenDynamic, adLockOptimistic)
                    If Not RSModelli.EOF Then
                        ContaRecord = ContaRecord + 1
                    End If
                    RSModelli.Close()
                    RSModelli.Open("SELECT ID FROM M_INTRA_1_BIS WHERE ID=" & r("ID") & "", Base, adOpenDynamic, adLockOptimistic)
                    Do While Not RSModelli.EOF
                        ContaRecord = ContaRecord + 1
                        RSModelli.MoveNext()
                    Loop
                    RSModelli.Close()
                    RSModelli.Open("SELECT ID FROM M_INTRA_1_TER WHERE ID=" & r("ID") & "", Base, adOpenDynamic, adLockOptimistic)
                    Do While Not RSModelli.EOF
                        ContaRecord = ContaRecord + 1
                        RSModelli.MoveNext()
                    Loop
                    RSModelli.Close()
                    RSModelli.Open("SELECT ID FROM M_INTRA_1_Quater WHERE ID=" & r("ID") & "", Base, adOpenDynamic, adLockOptimistic)
                    Do While Not RSModelli.EOF
                        ContaRecord = ContaRecord + 1
                        RSModelli.MoveNext()
                    Loop
                    RSModelli.Close()
                    RSModelli.Open("SELECT ID FROM M_INTRA_1_Quinquies WHERE ID=" & r("ID") & "", Base, adOpenDynamic, adLockOptimistic)
                    Do While Not RSModelli.EOF
                        ContaRecord = ContaRecord + 1
                        RSModelli.MoveNext()
                    Loop
                    RSModelli.Close()
                    RSModelli.Open("SELECT ID FROM M_INTRA_1_sexsies WHERE ID=" & r("ID") & "", Base, adOpenDynamic, adLockOptimistic)
                    Do While Not RSModelli.EOF
                        ContaRecord = ContaRecord + 1
                        RSModelli.MoveNext()
                    Loop
                    RSModelli.Close()
                    RSModelli.Open("SELECT ID FROM M_INTRA_2_BIS WHERE ID=" & r("ID") & "", Base, adOpenDynamic, adLockOptimistic)
                    Do While Not RSModelli.EOF
                        ContaRecord = ContaRecord + 1
                        RSModelli.MoveNext()
                    Loop
                    RSModelli.Close()
                    RSModelli.Open("SELECT ID FROM M_INTRA_2_TER WHERE ID=" & r("ID") & "", Base, adOpenDynamic, adLockOptimistic)
                    Do While Not RSModelli.EOF
                        ContaRecord = ContaRecord + 1
                        RSModelli.MoveNext()
                    Loop
                    RSModelli.Close()
                    RSModelli.Open("SELECT ID FROM M_INTRA_2_QUATER WHERE ID=" & r("ID") & "", Base, adOpenDynamic, adLockOptimistic)
                    Do While Not RSModelli.EOF
                        ContaRecord = ContaRecord + 1
                        RSModelli.MoveNext()
                    Loop
                    RSModelli.Close()
                    RSModelli.Open("SELECT ID FROM M_INTRA_2_QUINQUIES WHERE ID=" & r("ID") & "", Base, adOpenDynamic, adLockOptimistic)
                    Do While Not RSModelli.EOF
                        ContaRecord = ContaRecord + 1
                        RSModelli.MoveNext()
                    Loop
                    RSModelli.Close()
                End If
            End If
        Next

        Exit Function
Errore:
        If GestioneERRORE(Err.Number, Err.Description, Me.Text & " ContaRecord", False) = "N" Then
            Resume Next
        Else

        End If
        Exit Function
    End Function

    ''' <summary>
    ''' Fits text into exactly Lung characters: longer input is cut from the right, and shorter
    ''' input is padded with trailing spaces. For example, ("IT", 4) gives "IT  " and ("ABCDEFG", 4)
    ''' gives "ABCD". Nothing or an empty string gives Lung spaces. Every fixed-width text field in
    ''' the output passes through here, so the line layout depends on it.
    ''' </summary>
    Private Function FormattaStringa(Stringa As String, Lung As Integer) As String
        Dim NBlanc As Integer = 0
        If Len(Stringa) > Lung Then
            Stringa = Strings.Left(Stringa, Lung)
        End If
        NBlanc = Lung - Len(Stringa)
        FormattaStringa = Stringa & Space(NBlanc)
        If Len(FormattaStringa) <> Lung And Len(FormattaStringa) = 0 Then
            FormattaStringa = Space(Lung)
        End If
    End Function

    ''' <summary>
    ''' Removes every slash from the date text, so a value shown as 05/04/2023 becomes 05042023. The
    ''' length of the result depends on how the value turns into text. A blank value gives six
    ''' spaces.
    ''' </summary>
    Private Function FormattaData(DData As String) As String
        FormattaData = Replace(DData, "/", "")
        If Trim(FormattaData) = "" Then
            FormattaData = "      "
        End If
    End Function

    ''' <summary>
    ''' Checks, in order, that a key is selected, that the list has rows, and that at least one row
    ''' that is not deleted has check True. At the first failure it shows a message and returns
    ''' False, and for a missing key it also focuses the combo. It does not query the database, so
    ''' it can run before any dialog.
    ''' </summary>
    Private Function Controlladati() As Boolean
        On Error GoTo Errore

        Controlladati = True

        If Trim(cmbCodiceUA.EditValue) = "" Then
            MsgBox("Campo 'Codice utente abilitato' obbligatorio.", vbExclamation + vbOKOnly, "Controllo")
            cmbCodiceUA.Focus()
            Controlladati = False
            Exit Function
        End If

        ' Rows.Count includes rows marked Deleted. That is why the loop below skips them when
        ' looking for a ticked model.
        If DataSetListaModelli.Tables("ListaModelli").Rows.Count = 0 Then
            MsgBox("Non esistono modelli in elenco.", vbExclamation + vbOKOnly, "Controllo")
            Controlladati = False
            Exit Function
        End If
        Dim ModelliSelezionati As Boolean = False
        For i = 0 To DataSetListaModelli.Tables("ListaModelli").Rows.Count - 1
            Dim r As DataRow = DataSetListaModelli.Tables("ListaModelli").Rows(i)
            If r.RowState <> DataRowState.Deleted Then
                If r("check") = True Then
                    ModelliSelezionati = True
                End If
            End If
        Next
        If ModelliSelezionati = False Then
            MsgBox("Non è stato selezionato nessun modello in elenco.", vbExclamation + vbOKOnly, "Controllo")
            Controlladati = False
            Exit Function
        End If

        Exit Function
Errore:
        If GestioneERRORE(Err.Number, Err.Description, Me.Text & " Controlladati", False) = "N" Then
            Resume Next
        Else

        End If
        ' Reached only when the error handler does not resume. It restores the export button, the
        ' cursor and the form state.
        cmdTelematico.Enabled = True
        Me.Cursor = Cursors.Default
        Me.Enabled = True

        Exit Function
    End Function

    Private Sub cmdCambioAzienda_Click(sender As Object, e As EventArgs) Handles cmdCambioAzienda.Click
        ' Close raises FormClosing, which shows frmInputAzienda again; Dispose then releases the
        ' form's resources.
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Returns the next reference number for the selected key: the highest non-zero NRiferimento in
    ''' this database plus one, so stored values 12 and 15 give 16. If none is found it starts at 1.
    ''' If a path to a previous-year database is saved under the Intrastat2022 settings and the file
    ''' exists, it continues from that database's highest value instead.
    ''' </summary>
    Private Function NumeroRiferimentoModello() As Int64
        On Error GoTo Errore
        Dim RSModelli As New ADODB.Recordset
        Dim Where As String = ""
        If chkEntratel.Checked = True Then
            If chkConDelegato.Checked = True Then
                Where = "DelegatoPartitaIVA='" & TestoSQL(cmbCodiceUA.EditValue) & "' AND CodiceUA='ZENT'"
            Else
                Where = "PartitaIVA='" & TestoSQL(cmbCodiceUA.EditValue) & "' AND CodiceUA='ZENT'"
            End If
        Else
            Where = "CodiceUA='" & TestoSQL(cmbCodiceUA.EditValue) & "'"
        End If

        ' Zero references are excluded, so models never given a number do not set the maximum.
        ' With descending order the first row is the maximum.
        RSModelli.Open("SELECT NRiferimento FROM M_INTRA_FRONTESPIZIO WHERE " & Where & " AND NRiferimento<>0 ORDER BY NRiferimento DESC", Base, adOpenDynamic, adLockOptimistic)
        If Not RSModelli.EOF Then
            NumeroRiferimentoModello = RSModelli.Fields("NRiferimento").Value + 1
        Else
            NumeroRiferimentoModello = 1
            'Se le trasmissioni non sono presenti nel database intrastat, verificare se sono presenti nel database conservato, in Intrastat2022.mdb.
            'Se le trasmissioni sono presenti nel database traslato, assestare la numerazione mettendola in continuità con le trasmissioni effettuate nel database Intrastat2022.mdb. Per valutare questa casistica l'utente deve aver fornito l'indirizzo del database intrastat 2022 in precedenza.
            Dim Connessione As String = "", ConnessioneAccesso As String = ""
            Dim Base2022 As New ADODB.Connection
            Dim RSModelli2 As ADODB.Recordset

            Connessione = GetSetting("Intrastat2022", "Costanti", "Connessione", "")
            If Trim(Connessione) <> "" Then
                If System.IO.File.Exists(Connessione) Then
                    ' The path is opened with Jet in shared read/write mode and a client-side
                    ' cursor. The connection lives only for this single query and is closed right
                    ' after it.
                    ConnessioneAccesso = "Provider=Microsoft.Jet.OLEDB.4.0;" & "Data Source=" & Connessione & ";Mode=ReadWrite|Share Deny None;Persist Security Info=False;Jet OLEDB:Database Password=" & "<DB_PASSWORD>" & ";"
                    Base2022.ConnectionString = ConnessioneAccesso
                    Base2022.CursorLocation = CursorLocationEnum.adUseClient
                    Base2022.Open()
                    RSModelli2 = New ADODB.Recordset
                    RSModelli2.Open("SELECT NRiferimento FROM M_INTRA_FRONTESPIZIO WHERE " & Where & " ORDER BY NRiferimento DESC", Base2022, adOpenDynamic, adLockOptimistic)
                    If Not RSModelli2.EOF Then
                        NumeroRiferimentoModello = RSModelli2.Fields("NRiferimento").Value + 1
                    End If
                    RSModelli2.Close()
                    Base2022.Close()
                End If

            End If
        End If

        RSModelli.Close()

        Exit Function
Errore:
        If GestioneERRORE(Err.Number, Err.Description, Me.Text & " NumeroRiferimentoModello", False) = "N" Then
            Resume Next
        Else

        End If

    End Function

    ''' <summary>
    ''' Returns the next send progressive for the date in txtData: the largest NFile among this
    ''' key's models whose DataFile equals that date, plus one, or 1 when none matches. The date is
    ''' passed to DQ with a month-first pattern before it goes into the SQL. RichiamaModelli pads
    ''' the result to two digits, so the tenth file on a day shows 10. A date that cannot be read
    ''' goes to the error handler.
    ''' </summary>
    Private Function NumeroProgressivoInvio() As Integer
        On Error GoTo Errore
        Dim RSModelli As New ADODB.Recordset
        Dim Where As String = ""
        If chkEntratel.Checked = True Then
            If chkConDelegato.Checked = True Then
                Where = "DelegatoPartitaIVA='" & TestoSQL(cmbCodiceUA.EditValue) & "' AND CodiceUA='ZENT'"
            Else
                Where = "PartitaIVA='" & TestoSQL(cmbCodiceUA.EditValue) & "' AND CodiceUA='ZENT'"
            End If
        Else
            Where = "CodiceUA='" & TestoSQL(cmbCodiceUA.EditValue) & "'"
        End If
        RSModelli.Open("SELECT NFile FROM M_INTRA_FRONTESPIZIO WHERE " & Where & " AND DataFile=" & DQ(CDate(txtData.Text), "MM/dd/yyyy") & " ORDER BY NFile DESC", Base, adOpenDynamic, adLockOptimistic)
        If Not RSModelli.EOF Then
            NumeroProgressivoInvio = RSModelli.Fields("NFile").Value + 1
        Else
            NumeroProgressivoInvio = 1
        End If
        RSModelli.Close()

        Exit Function
Errore:
        If GestioneERRORE(Err.Number, Err.Description, Me.Text & " NumeroProgressivoInvio", False) = "N" Then
            Resume Next
        Else

        End If

    End Function

    Private Sub cmdStampa_Click(sender As Object, e As EventArgs) Handles cmdStampa.Click
        GridControlListaModelli.ShowRibbonPrintPreview()
    End Sub

    ''' <summary>
    ''' Changing the date changes the send progressive, so the list and numbers reload whenever a
    ''' key is selected. RiempiComboAbilitati also sets this text, which can raise this handler.
    ''' </summary>
    Private Sub txtData_EditValueChanged(sender As Object, e As EventArgs) Handles txtData.EditValueChanged
        If Trim(cmbCodiceUA.EditValue) <> "" Then
            RichiamaModelli()
        End If
    End Sub

    ''' <summary>
    ''' Switching mode changes what the combo key means, so the label is updated and the combo
    ''' refilled. The delegate option only applies with Entratel, so otherwise it is unchecked and
    ''' disabled.
    ''' </summary>
    Private Sub chkEntratel_CheckedChanged(sender As Object, e As EventArgs) Handles chkEntratel.CheckedChanged
        If chkEntratel.Checked = True Then
            chkConDelegato.Enabled = True
            lblCodiceUA.Text = "Partita IVA Azienda:"
        Else
            chkConDelegato.Checked = False
            chkConDelegato.Enabled = False
            lblCodiceUA.Text = "Codice utente abilitato:"
        End If
        RiempiComboAbilitati()
    End Sub

    ''' <summary>
    ''' Rebuilds the combo for the current mode, resets the period and date defaults and clears the
    ''' list. When only one key exists, it selects that key and loads its models. Each item shows
    ''' "key - name" but stores only the key as its value, and EditValue hands that key to the
    ''' queries. The leading blank item lets the form start with nothing selected.
    ''' </summary>
    Private Sub RiempiComboAbilitati()
        On Error GoTo Errore

        cmbCodiceUA.Properties.Items.Clear()
        cmbCodiceUA.Properties.Items.Add("", "", -1)
        If chkEntratel.Checked = True Then  'Se è Entratel/Fisconline.
            If chkConDelegato.Checked = True Then   'Se è Entratel/Fisconline con delegato.
                'Qui riempo la combo con tutti i delegati con partita iva diversa. Non mi interessa il codice ufficio perchè l'utente lo sceglierà dall'elenco delle aziende.
                Dim RSDelegatiInseriti As New ADODB.Recordset
                ' GROUP BY lists each delegate once, even when several companies share the same
                ' delegate VAT number.
                RSDelegatiInseriti.Open("SELECT DelegatoPartitaIVA FROM Anagrafiche WHERE CodiceUA='ZENT' AND DelegatoPartitaIVA<>'' GROUP BY DelegatoPartitaIVA ORDER BY DelegatoPartitaIVA", Base, adOpenDynamic, adLockOptimistic)
                Do While Not RSDelegatiInseriti.EOF
                    cmbCodiceUA.Properties.Items.Add(RSDelegatiInseriti.Fields("DelegatoPartitaIVA").Value & " - " & Denominazione(RSDelegatiInseriti.Fields("DelegatoPartitaIVA").Value), RSDelegatiInseriti.Fields("DelegatoPartitaIVA").Value, -1)
                    RSDelegatiInseriti.MoveNext()
                Loop
                RSDelegatiInseriti.Close()
            Else    'Se è entratel senza delegato.
                Dim RSAziendeInserite As New ADODB.Recordset
                ' Lists Entratel companies without a delegate, whether the delegate column is
                ' empty or null, once per VAT number.
                RSAziendeInserite.Open("SELECT PartitaIVA FROM Anagrafiche WHERE (CodiceUA='ZENT' AND DelegatoPartitaIVA='') OR (CodiceUA='ZENT' AND DelegatoPartitaIVA IS NULL) GROUP BY PartitaIVA ORDER BY PartitaIVA", Base, adOpenDynamic, adLockOptimistic)
                Do While Not RSAziendeInserite.EOF
                    cmbCodiceUA.Properties.Items.Add(RSAziendeInserite.Fields("PartitaIVA").Value & " - " & Denominazione(RSAziendeInserite.Fields("PartitaIVA").Value), RSAziendeInserite.Fields("PartitaIVA").Value, -1)
                    RSAziendeInserite.MoveNext()
                Loop
                RSAziendeInserite.Close()
            End If

        Else    'Se è una versione generica.
            Dim RSAziendeInserite As New ADODB.Recordset
            RSAziendeInserite.Open("SELECT CodiceUA FROM Anagrafiche WHERE CodiceUA<>'' GROUP BY CodiceUA ORDER BY CodiceUA", Base, adOpenDynamic, adLockOptimistic)
            Do While Not RSAziendeInserite.EOF
                ' Generic mode lists every non-empty user code except ZENT, which the Entratel
                ' modes use to mark their rows.
                If Not RSAziendeInserite.Fields("CodiceUA").Value = "ZENT" Then
                    cmbCodiceUA.Properties.Items.Add(RSAziendeInserite.Fields("CodiceUA").Value & " - " & Denominazione(RSAziendeInserite.Fields("CodiceUA").Value), RSAziendeInserite.Fields("CodiceUA").Value, -1)
                End If
                RSAziendeInserite.MoveNext()
            Loop
            RSAziendeInserite.Close()
        End If
        'Le istruzioni che seguono sono solo in fase di caricamento del form, perchè la combo data sarà sempre compresa tra 0 e 30 giorni inferiori alla data odierna.
        udMese.Text = Format((DateAndTime.Month(DateAdd(DateInterval.Month, -1, Date.Now))), "00")

        ' The month defaults to the one before today, so in January it is 12. The quarter defaults
        ' to the previous one, so January to March select 04 and April to June select 01.
        Select Case (DateAndTime.Month(Date.Now))
            Case 1, 2, 3
                udTrimestre.Text = "04"
            Case 4, 5, 6
                udTrimestre.Text = "01"
            Case 7, 8, 9
                udTrimestre.Text = "02"
            Case 10, 11, 12
                udTrimestre.Text = "03"
        End Select

        ' Setting the date raises txtData_EditValueChanged, which reloads the models if a key is
        ' already selected.
        txtData.Text = FormatDateTime(Date.Now, DateFormat.ShortDate)

        DataSetListaModelli.Tables("ListaModelli").Clear()
        ' Index 0 is the blank item. With exactly one real entry the count is 2, so that entry is
        ' selected automatically, and the selection handler loads its models.
        cmbCodiceUA.SelectedIndex = 0
        If cmbCodiceUA.Properties.Items.Count = 2 Then
            cmbCodiceUA.SelectedIndex = 1
        End If

        If Not cmbCodiceUA.EditValue = "" Then
            RichiamaModelli()
        End If

        Exit Sub
Errore:
        If GestioneERRORE(Err.Number, Err.Description, Me.Text & " RiempiComboAbilitati", False) = "N" Then
            Resume Next
        Else

        End If
    End Sub

    ''' <summary>
    ''' With Entratel on, the label names either the delegate's or the company's VAT number. The
    ''' combo is refilled only while the box is enabled; the label is updated either way.
    ''' </summary>
    Private Sub chkConDelegato_CheckedChanged(sender As Object, e As EventArgs) Handles chkConDelegato.CheckedChanged
        If chkConDelegato.Checked = True Then
            lblCodiceUA.Text = "Partita IVA Delegato:"
        Else
            lblCodiceUA.Text = "Partita IVA Azienda:"
        End If
        If chkConDelegato.Enabled = True Then
            RiempiComboAbilitati()
        End If

    End Sub

    Private Sub cmbCodiceUA_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbCodiceUA.SelectedIndexChanged
        ' Picking the blank entry leaves the grid as it is. Any real key reloads the models and
        ' numbers at once.
        If Not cmbCodiceUA.EditValue = "" Then
            RichiamaModelli()
        End If
    End Sub

    ''' <summary>
    ''' Returns the display name for a combo item, looked up in Anagrafiche by the column the
    ''' current mode uses, from the first matching row. Delegate mode returns
    ''' DelegatoRagioneSociale. Company mode joins RagioneSociale and Nome with a space. Generic
    ''' mode prefers DelegatoRagioneSociale and falls back to RagioneSociale plus Nome. It returns
    ''' an empty string when no row matches.
    ''' </summary>
    Private Function Denominazione(CodiceUAPIVA As String) As String
        On Error GoTo Errore

        Denominazione = ""
        'Richiamo denominazione azienda da tabella anagrafiche.
        If chkEntratel.Checked = True Then
            If chkConDelegato.Checked = True Then
                Dim rs As New ADODB.Recordset
                rs.Open("SELECT * FROM Anagrafiche WHERE DelegatoPartitaIVA='" & TestoSQL(CodiceUAPIVA) & "'", Base, adOpenDynamic, adLockOptimistic)
                If Not rs.EOF Then
                    If Not IsDBNull(rs.Fields("DelegatoRagioneSociale").Value) Then
                        Denominazione = rs.Fields("DelegatoRagioneSociale").Value
                    End If
                End If
                rs.Close()
            Else
                'se è solo entratel senza delegato
                Dim rs As New ADODB.Recordset
                rs.Open("SELECT * FROM Anagrafiche WHERE PartitaIVA='" & TestoSQL(CodiceUAPIVA) & "'", Base, adOpenDynamic, adLockOptimistic)
                If Not rs.EOF Then
                    If Not IsDBNull(rs.Fields("RagioneSociale").Value) Then
                        Denominazione = rs.Fields("RagioneSociale").Value
                    End If
                    If Not IsDBNull(rs.Fields("Nome").Value) Then
                        Denominazione = Denominazione & " " & rs.Fields("Nome").Value
                    End If
                End If
                rs.Close()
            End If
        Else
            'Se è generica.
            Dim rs As New ADODB.Recordset
            rs.Open("SELECT * FROM Anagrafiche WHERE CodiceUA='" & TestoSQL(CodiceUAPIVA) & "'", Base, adOpenDynamic, adLockOptimistic)
            If Not rs.EOF Then
                If Not IsDBNull(rs.Fields("DelegatoRagioneSociale").Value) Then
                    Denominazione = rs.Fields("DelegatoRagioneSociale").Value
                End If
                If Trim(Denominazione) = "" Then
                    If Not IsDBNull(rs.Fields("RagioneSociale").Value) Then
                        Denominazione = rs.Fields("RagioneSociale").Value
                    End If
                    If Not IsDBNull(rs.Fields("Nome").Value) Then
                        Denominazione = Denominazione & " " & rs.Fields("Nome").Value
                    End If
                End If
            End If
            rs.Close()
        End If

        Exit Function
Errore:
        If GestioneERRORE(Err.Number, Err.Description, Me.Text & " Denominazione", False) = "N" Then
            Resume Next
        Else

        End If
    End Function


End Class
