' Collects the declarant's data for a model: VAT number, person or company name, delegate,
' CodiceUA, customs section and ProgressivoSede. Load fills the fields from the Anagrafiche row of
' CodAnaAzienda, and leaving the delegate VAT field fills the three submission codes again from
' earlier M_INTRA_FRONTESPIZIO rows, with Anagrafiche as the fallback. ControllaDati must pass
' before either save path runs: cmdIntra_Click, which then opens frmModello, or
' cmdAggiornaDatiAna_Click. The field frmDaAprire is the only state shared between the click
' handlers and FormClosing, and it decides which form appears once this one closes.
Imports DevExpress.XtraEditors

Public Class frmGestioneModello

    ''' <summary>
    ''' Read only by FormClosing. The default value sends the user back to frmInputAzienda, so
    ''' closing with the window button or with cmdCambioAzienda returns there. cmdIntra_Click sets
    ''' it to "frmModello" before closing. Any other value would show no form at all.
    ''' </summary>
    Dim frmDaAprire As String = "frmInputAzienda"

    Private Sub frmGestioneModello_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        ' FormClosing runs for every close path, so each button sets frmDaAprire before it calls
        ' Me.Close(). Otherwise the wrong follow-up form would be shown.
        If frmDaAprire = "frmInputAzienda" Then
            frmInputAzienda.Show()
        ElseIf frmDaAprire = "frmModello" Then
            frmModello.Show()
        End If

        ' The form is disposed here on every close, so the next time it is opened, Load runs again
        ' on fresh controls.
        Me.Dispose()

    End Sub

    Private Sub frmGestioneModello_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

' On any runtime error, control jumps to Errore. If GestioneERRORE returns anything other than
' "N", execution resumes at the statement after the failing one, so the remaining fields can still
' be filled.
On Error GoTo Errore

        Dim cmRec As New ADODB.Recordset

        'riempiamo i dati relativi all'azienda principale : le informazioni su 'azienda delegata' e dursul 'codice utente' servono solo per gli esportatori

        If CodAnaAzienda <> "" Then

            ' Only the first returned row is read. With an empty CodAnaAzienda no query runs and
            ' every field keeps its designer value.
            cmRec.Open("SELECT RagioneSociale, Nome, PartitaIVASigla, PartitaIVA, Persona, DelegatoRagioneSociale, DelegatoPartitaIVASigla, DelegatoPartitaIVA, CodiceUA, SezioneDoganale, ProgressivoSede FROM Anagrafiche WHERE CodiceAna='" & FmtSQLPar(CodAnaAzienda) & "'", Base, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)

            If cmRec.EOF = False Then
                'partita iva
                If (IsDBNull(cmRec("PartitaIVA").Value)) = False Then
                    txtPartitaIVA.Text = cmRec("PartitaIVA").Value
                End If

                'persona
                If (IsDBNull(cmRec("Persona").Value)) = False Then
                    ' A true Persona value selects the person layout (surname in RagioneSociale,
                    ' plus Nome). A false value selects the company layout, where RagioneSociale
                    ' is the company name.
                    If cmRec("Persona").Value Then
                        optPersona1.Checked = True

                        If (IsDBNull(cmRec("RagioneSociale").Value)) = False Then
                            txtCognome.Text = cmRec("RagioneSociale").Value
                        End If

                        If (IsDBNull(cmRec("Nome").Value)) = False Then
                            txtNome.Text = cmRec("Nome").Value
                        End If

                        ' When the stored surname is missing or blank, the update button is shown
                        ' so the user can complete the record. cmdAggiornaDatiAna_Click also
                        ' copies the data into existing frontespizio rows.
                        If Trim(txtCognome.Text) = "" Then
                            cmdAggiornaDatiAna.Visible = True
                        End If

                    Else
                        optPersona2.Checked = True

                        If (IsDBNull(cmRec("RagioneSociale").Value)) = False Then
                            txtRagioneSociale.Text = cmRec("RagioneSociale").Value
                        End If

                        If Trim(txtRagioneSociale.Text) = "" Then
                            cmdAggiornaDatiAna.Visible = True
                        End If

                    End If

                End If

                'Società delegata
                If (IsDBNull(cmRec("DelegatoRagioneSociale").Value)) = False Then
                    txtDelegatoRagioneSociale.Text = cmRec("DelegatoRagioneSociale").Value
                End If

                'partita iva delegato
                If (IsDBNull(cmRec("DelegatoPartitaIVA").Value)) = False Then
                    txtDelegatoPartitaIVA.Text = cmRec("DelegatoPartitaIVA").Value
                End If

                'codice ua
                If (IsDBNull(cmRec("CodiceUA").Value)) = False Then
                    txtCodiceUA.Text = cmRec("CodiceUA").Value
                End If

                'Sezione doganale
                If (IsDBNull(cmRec("SezioneDoganale").Value)) = False Then
                    txtSezioneDoganale.Text = cmRec("SezioneDoganale").Value
                End If

                'Progressivo Sede
                If (IsDBNull(cmRec("ProgressivoSede").Value)) = False Then
                    txtProgressivoSede.Text = cmRec("ProgressivoSede").Value
                End If

                'invio tramite entratel
                If txtCodiceUA.Text = "ZENT" Then
                    chkEntratel.Checked = True
                    lblCodiceUA.Enabled = False
                    txtCodiceUA.Enabled = False
                    lblProgressivoSede.Enabled = False
                    ' Any stored ProgressivoSede is replaced by "001" in Entratel mode.
                    txtProgressivoSede.Text = "001"
                    txtProgressivoSede.Enabled = False
                End If

            End If

            cmRec.Close()

        End If

        Exit Sub

Errore:
        If GestioneERRORE(Err.Number, Err.Description, "frmGestioneModello_Load", False) <> "N" Then Resume Next

    End Sub

    Private Sub optPersona_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optPersona2.CheckedChanged, optPersona1.CheckedChanged

        ' Both radio buttons share this handler. Each call recomputes all three enabled states
        ' from the current Checked values, so the result is the same whichever button raised the
        ' event.
        txtCognome.Enabled = optPersona1.Checked()
        txtNome.Enabled = optPersona1.Checked()
        txtRagioneSociale.Enabled = optPersona2.Checked()

    End Sub

    ''' <summary>
    ''' Returns False at the first failing rule, after showing a message and focusing the offending
    ''' field. Returns True, the value set at the start, when every rule passes. As a side effect it
    ''' blanks the name fields that do not apply to the chosen person type.
    ''' </summary>
    Private Function ControllaDati() As Boolean

        Dim cmRec As New ADODB.Recordset
        ControllaDati = True

        ' This runs before the blank check further down, so an empty CodiceUA (length 0) is
        ' rejected here. "ZENT" and "0000" both pass because each has 4 characters.
        If Len(txtCodiceUA.Text) <> 4 Then
            MsgBox("Il campo 'codice identificativo dell'utente abilitato' deve essere di 4 caratteri." & Chr(13) & Chr(13) & "N.B.: Se non si presenta il file direttamente all'agenzia delle dogane, nei campi: Codice utente abilitato, Codice sezione doganale e Progressivo sede, riempire i campi con degli zero(0). In tal caso si potrà generare solo il file scambi.cee", MsgBoxStyle.Exclamation, "Controllo")
            txtCodiceUA.Focus()
            Return False
        End If

        If Trim(txtPartitaIVA.Text) = "" Then
            MsgBox("Campo partita iva obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")
            txtPartitaIVA.Focus()
            Return False
        End If

        If optPersona1.Checked = True Then

            If Trim(txtCognome.Text) = "" Then
                MsgBox("Campo cognome obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")
                txtCognome.Focus()
                Return False
            End If

            If Trim(txtNome.Text) = "" Then
                MsgBox("Campo nome obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")
                txtNome.Focus()
                Return False
            End If

            ' Clearing the company name here means SalvaAnagraficha receives only surname and
            ' first name for a person.
            txtRagioneSociale.Text = ""

        Else

            If Trim(txtRagioneSociale.Text) = "" Then
                MsgBox("Campo Denominazione/Ragione Sociale obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")
                txtRagioneSociale.Focus()
                Return False
            End If

            ' For a company, the surname and first name are cleared so only the company name is
            ' saved.
            txtCognome.Text = ""
            txtNome.Text = ""

        End If

        'Controllare codice identificativo dell'utente abilitato
        If Trim(txtCodiceUA.Text) = "" Then
            MsgBox("Campo 'codice identificativo dell'utente abilitato' obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")
            txtCodiceUA.Focus()
            Return False
        End If

        'Controllare sezione doganale
        If Trim(txtSezioneDoganale.Text) = "" Then
            MsgBox("Campo 'codice sezione doganale' obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")
            txtSezioneDoganale.Focus()
            Return False
        End If

        'Controllare progressivo sede
        If Trim(txtProgressivoSede.Text) = "" Then
            MsgBox("Campo 'progressivo sede' obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")
            txtProgressivoSede.Focus()
            Return False
        End If

        ' IsNumeric accepts "001" or "000000" but rejects values such as "A01".
        If IsNumeric(txtProgressivoSede.Text) = False Then
            MsgBox("Il campo 'progressivo sede' deve essere un numero.", MsgBoxStyle.Exclamation, "Controllo")
            txtProgressivoSede.Focus()
            Return False
        End If

        ' In Entratel mode the customs section must always exist in SEZIONI_DOGANALI. Only the
        ' first matching row is needed, so EOF on open means no match.
        If chkEntratel.Checked = True Then
            'cerchiamo la sezione doganale immessa tra quelle in archivio 
            cmRec.Open("SELECT * FROM [SEZIONI_DOGANALI] WHERE CODICE='" & FmtSQLPar(txtSezioneDoganale.Text) & "'", Base, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If cmRec.EOF = True Then
                cmRec.Close()
                MsgBox("Il campo 'Sezione doganale' inesistente in archivio.", MsgBoxStyle.Exclamation, "Controllo")
                txtSezioneDoganale.Focus()
                Return False
            End If
            cmRec.Close()

        Else

            'modifica per consentire il passaggio della validazione con progressivo e uaefe a zeri. E' stata implementata la creazione di modelli con solo rettifiche ed annullamenti
            'CONTROLLARE SE SONO COMPILATI I DATI SE hanno inserito degli zeri non eseguiamo il controllo
            If txtCodiceUA.Text <> "0000" Then
                If txtProgressivoSede.Text <> "000" Then
                    If txtProgressivoSede.Text <> "000000" Then
                        ''cerchiamo la sezione doganale immessa tra quelle in archivio 
                        cmRec.Open("SELECT * FROM [SEZIONI_DOGANALI] WHERE CODICE='" & FmtSQLPar(txtSezioneDoganale.Text) & "'", Base, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                        If cmRec.EOF = True Then
                            cmRec.Close()
                            MsgBox("Il campo 'Sezione doganale' inesistente in archivio.", MsgBoxStyle.Exclamation, "Controllo")
                            txtSezioneDoganale.Focus()
                            Return False
                        End If
                        cmRec.Close()
                    End If
                End If
            End If

        End If

    End Function

    ''' <summary>
    ''' Shared by both buttons. The pressed button's Name chooses the model type, "C" for cmdIntra1
    ''' and "A" for cmdIntra2. The registry data is saved before the model dialog opens, so it stays
    ''' saved even if the user then cancels.
    ''' </summary>
    Private Sub cmdIntra_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdIntra1.Click, cmdIntra2.Click

        Dim strIntestazione As String = ""

        If ControllaDati() = True Then

            'salviamo i dati della società che viene creata
            If optPersona1.Checked = True Then strIntestazione = txtCognome.Text Else strIntestazione = txtRagioneSociale.Text
            SalvaAnagraficha(strIntestazione, txtNome.Text, "IT", txtPartitaIVA.Text, optPersona1.Checked, txtDelegatoRagioneSociale.Text, "IT", txtDelegatoPartitaIVA.Text, txtCodiceUA.Text, txtSezioneDoganale.Text, txtProgressivoSede.Text)

            ' sender is cast to the DevExpress SimpleButton type, so this handler expects only
            ' such buttons to be wired to it.
            Select Case CType(sender, DevExpress.XtraEditors.SimpleButton).Name

                Case "cmdIntra1"

                    frmSceltaModello.SceltaModelloPassaTipo("C")
                    ' Cancelling the model choice leaves this form open, with the data already
                    ' saved.
                    If frmSceltaModello.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub

                    ' ModelloNuovo is a shared flag read after frmSceltaModello closes. When set,
                    ' a new model is built and loaded with 0 in place of an existing key.
                    If ModelloNuovo Then
                        frmModello.CostruisciModello("C")
                        frmModello.RichiamaModelloEsistente(0, "C")
                        frmDaAprire = "frmModello"
                        Me.Close()
                        Me.Dispose()
                    Else
                        ' A new search form is created and shown modally. Its results come back
                        ' through the shared variables RisultatoRicerca and RisultatoRicerca1,
                        ' which are read right after ShowDialog returns.
                        Dim frmR As New frmRicerca()
                        frmR.CortruisciRicerca("Modelli", "C")
                        frmR.ShowDialog()
                        If RisultatoRicerca <> "" Then
                            frmModello.CostruisciModello(RisultatoRicerca1)
                            frmModello.RichiamaModelloEsistente(RisultatoRicerca, "C")
                            frmDaAprire = "frmModello"
                            Me.Close()
                            Me.Dispose()
                        Else
                            ' When the search returns nothing, a blank model is opened only if
                            ' InserisciNuovo is set. Otherwise this form stays open.
                            If InserisciNuovo Then
                                frmModello.CostruisciModello("C")
                                frmModello.RichiamaModelloEsistente(0, "C")
                                frmDaAprire = "frmModello"
                                Me.Close()
                                Me.Dispose()
                            End If
                        End If

                    End If

                Case "cmdIntra2"

                    ' Same flow as the "C" branch, with type "A" passed to each call.
                    frmSceltaModello.SceltaModelloPassaTipo("A")
                    If frmSceltaModello.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub

                    If ModelloNuovo Then
                        frmModello.CostruisciModello("A")
                        frmModello.RichiamaModelloEsistente(0, "A")
                        frmDaAprire = "frmModello"
                        Me.Close()
                        Me.Dispose()
                    Else
                        Dim frmR As New frmRicerca()
                        frmR.CortruisciRicerca("Modelli", "A")
                        frmR.ShowDialog()
                        If RisultatoRicerca <> "" Then
                            frmModello.CostruisciModello(RisultatoRicerca1)
                            frmModello.RichiamaModelloEsistente(RisultatoRicerca, "A")
                            frmDaAprire = "frmModello"
                            Me.Close()
                            Me.Dispose()
                        Else
                            If InserisciNuovo Then
                                frmModello.CostruisciModello("A")
                                frmModello.RichiamaModelloEsistente(0, "A")
                                frmDaAprire = "frmModello"
                                Me.Close()
                                Me.Dispose()
                            End If
                        End If
                    End If

            End Select

        End If

    End Sub

    Private Sub cmdCambioAzienda_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCambioAzienda.Click

        ' frmDaAprire still holds its default here, so FormClosing shows frmInputAzienda again.
        Me.Close()

    End Sub

    ''' <summary>
    ''' Clears and refills CodiceUA, SezioneDoganale and ProgressivoSede. The source depends on
    ''' whether a delegate VAT number is entered: without one, the lookups use the company's own VAT
    ''' number, restricted to rows with an empty DelegatoPartitaIVA; with one, they use the
    ''' delegate's VAT number. Each field comes first from the newest frontespizio row, and only
    ''' fields still empty fall back to the first Anagrafiche row.
    ''' </summary>
    Private Sub txtDelegatoPartitaIVA_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDelegatoPartitaIVA.LostFocus
        On Error GoTo Errore

        Dim cmRec As New ADODB.Recordset

        'negli ultimi files generati erano stati predisposti i campi dell'utente ed io mi ritrovo, a causa dei dati mancanti, ad lasciare il campo vuoto
        'Importare dati contenenti l' 'azienda delegata' ed il 'codice utente abilitato'.
        'Il delegato è da importarsi solo se è' presente la sua partita iva nel file esterno

        'se il campo codice utente abilitato è vuoto mi copia quello in archivio nel campo...
        If Trim(txtDelegatoPartitaIVA.Text) = "" Then

            txtCodiceUA.Text = ""
            txtSezioneDoganale.Text = ""
            txtProgressivoSede.Text = ""

            ' ORDER BY NRIFERIMENTO DESC puts the row with the highest NRIFERIMENTO first, and
            ' only that row is read. The condition DelegatoPartitaIVA='' matches empty strings but
            ' not NULL values.
            cmRec.Open("SELECT CodiceUA, SezioneDoganale, ProgressivoSede FROM M_INTRA_FRONTESPIZIO WHERE DelegatoPartitaIVA='' AND PartitaIVA='" & FmtSQLPar(txtPartitaIVA.Text) & "' ORDER BY NRIFERIMENTO DESC", Base, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)

            If cmRec.EOF = False Then

                'Codice ua
                If (IsDBNull(cmRec("CodiceUA").Value)) = False Then
                    txtCodiceUA.Text = cmRec("CodiceUA").Value
                End If

                'Sezione doganale
                If (IsDBNull(cmRec("SezioneDoganale").Value)) = False Then
                    txtSezioneDoganale.Text = cmRec("SezioneDoganale").Value
                End If

                'Progressivo Sede
                If (IsDBNull(cmRec("ProgressivoSede").Value)) = False Then
                    txtProgressivoSede.Text = cmRec("ProgressivoSede").Value
                End If

            End If

            cmRec.Close()

            ' Each fallback runs only for a field that is still empty. Example: if the newest
            ' frontespizio row has CodiceUA "ZENT" and a NULL SezioneDoganale, only the
            ' SezioneDoganale query below runs.
            If txtCodiceUA.Text = "" Then
                cmRec.Open("SELECT CodiceUA FROM Anagrafiche WHERE DelegatoPartitaIVA='' AND PartitaIVA='" & FmtSQLPar(txtPartitaIVA.Text) & "'", Base, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)

                If cmRec.EOF = False Then
                    If (IsDBNull(cmRec("CodiceUA").Value)) = False Then
                        txtCodiceUA.Text = cmRec("CodiceUA").Value
                    End If
                End If

                cmRec.Close()
            End If

            'scorro ora la sezione doganale
            If txtSezioneDoganale.Text = "" Then
                cmRec.Open("SELECT  SezioneDoganale FROM Anagrafiche WHERE DelegatoPartitaIVA='' AND PartitaIVA='" & FmtSQLPar(txtPartitaIVA.Text) & "'", Base, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)

                If cmRec.EOF = False Then
                    If (IsDBNull(cmRec("SezioneDoganale").Value)) = False Then
                        txtSezioneDoganale.Text = cmRec("SezioneDoganale").Value
                    End If
                End If

                cmRec.Close()
            End If

            'Progressivo Sede
            If txtProgressivoSede.Text = "" Then
                cmRec.Open("SELECT ProgressivoSede FROM Anagrafiche WHERE DelegatoPartitaIVA='' AND PartitaIVA='" & FmtSQLPar(txtPartitaIVA.Text) & "'", Base, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)

                If cmRec.EOF = False Then
                    If (IsDBNull(cmRec("ProgressivoSede").Value)) = False Then
                        txtProgressivoSede.Text = cmRec("ProgressivoSede").Value
                    End If
                End If

                cmRec.Close()
            End If

            'invio tramite entratel
            If txtCodiceUA.Text = "ZENT" Then
                chkEntratel.Checked = True
                lblCodiceUA.Enabled = False
                txtCodiceUA.Enabled = False
                lblProgressivoSede.Enabled = False
                txtProgressivoSede.Text = "001"
                txtProgressivoSede.Enabled = False
            End If

        Else

            'se il campo codice utente abilitato è vuoto mi copia quello in archivio nel campo...

            txtCodiceUA.Text = ""
            txtSezioneDoganale.Text = ""
            txtProgressivoSede.Text = ""

            ' In this branch the company's own VAT number is not part of the filter. The newest
            ' frontespizio row for this delegate is used whichever company it belongs to.
            cmRec.Open("SELECT CodiceUA, SezioneDoganale, ProgressivoSede FROM M_INTRA_FRONTESPIZIO WHERE DelegatoPartitaIVA='" & FmtSQLPar(txtDelegatoPartitaIVA.Text) & "' ORDER BY NRIFERIMENTO DESC", Base, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)

            If cmRec.EOF = False Then

                'Codice ua
                If (IsDBNull(cmRec("CodiceUA").Value)) = False Then
                    txtCodiceUA.Text = cmRec("CodiceUA").Value
                End If

                'Sezione doganale
                If (IsDBNull(cmRec("SezioneDoganale").Value)) = False Then
                    txtSezioneDoganale.Text = cmRec("SezioneDoganale").Value
                End If

                'Progressivo Sede
                If (IsDBNull(cmRec("ProgressivoSede").Value)) = False Then
                    txtProgressivoSede.Text = cmRec("ProgressivoSede").Value
                End If

            End If

            cmRec.Close()

            'guardo nell'anagrafica della società
            If txtCodiceUA.Text = "" Then
                cmRec.Open("SELECT CodiceUA FROM Anagrafiche WHERE DelegatoPartitaIVA='" & FmtSQLPar(txtDelegatoPartitaIVA.Text) & "'", Base, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)

                If cmRec.EOF = False Then
                    If (IsDBNull(cmRec("CodiceUA").Value)) = False Then
                        txtCodiceUA.Text = cmRec("CodiceUA").Value
                    End If
                End If

                cmRec.Close()
            End If

            'scorro ora la sezione doganale
            If txtSezioneDoganale.Text = "" Then
                cmRec.Open("SELECT  SezioneDoganale FROM Anagrafiche WHERE DelegatoPartitaIVA='" & FmtSQLPar(txtDelegatoPartitaIVA.Text) & "'", Base, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)

                If cmRec.EOF = False Then
                    If (IsDBNull(cmRec("SezioneDoganale").Value)) = False Then
                        txtSezioneDoganale.Text = cmRec("SezioneDoganale").Value
                    End If
                End If

                cmRec.Close()
            End If

            'Progressivo Sede
            If txtProgressivoSede.Text = "" Then
                cmRec.Open("SELECT ProgressivoSede FROM Anagrafiche WHERE DelegatoPartitaIVA='" & FmtSQLPar(txtDelegatoPartitaIVA.Text) & "'", Base, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)

                If cmRec.EOF = False Then
                    If (IsDBNull(cmRec("ProgressivoSede").Value)) = False Then
                        txtProgressivoSede.Text = cmRec("ProgressivoSede").Value
                    End If
                End If

                cmRec.Close()
            End If

            'nome della società delegata
            If txtDelegatoRagioneSociale.Text = "" Then
                cmRec.Open("SELECT DelegatoRagioneSociale FROM Anagrafiche WHERE DelegatoPartitaIVA='" & FmtSQLPar(txtDelegatoPartitaIVA.Text) & "'", Base, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)

                Do While cmRec.EOF = False

                    If (IsDBNull(cmRec("DelegatoRagioneSociale").Value)) = False Then
                        If Trim(cmRec("DelegatoRagioneSociale").Value) <> "" Then
                            txtDelegatoRagioneSociale.Text = cmRec("DelegatoRagioneSociale").Value
                            Exit Do
                        End If
                    End If

                    cmRec.MoveNext()

                Loop

                cmRec.Close()
            End If

            'invio tramite entratel
            If txtCodiceUA.Text = "ZENT" Then
                ' Unlike the branch without a delegate, this one also enables the checkbox before
                ' checking it.
                chkEntratel.Enabled = True
                chkEntratel.Checked = True
                lblCodiceUA.Enabled = False
                txtCodiceUA.Enabled = False
                lblProgressivoSede.Enabled = False
                txtProgressivoSede.Text = "001"
                txtProgressivoSede.Enabled = False
            End If

        End If

        Exit Sub
Errore:
        ' Me.Text is prefixed to the routine name passed to GestioneERRORE. On any value other
        ' than "N", execution resumes after the failing statement.
        If GestioneERRORE(Err.Number, Err.Description, Me.Text & " txtDelegatoPartitaIVA_LostFocus", False) <> "N" Then Resume Next

    End Sub

    ''' <summary>
    ''' After a delegate is picked, the LostFocus handler is called directly so the codes are
    ''' derived at once, without waiting for the field to lose focus. An empty search result leaves
    ''' the field unchanged.
    ''' </summary>
    Private Sub txtDelegatoPartitaIVA_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtDelegatoPartitaIVA.ButtonClick

        Dim frmR As New frmRicerca()
        frmR.CortruisciRicerca("Delegato", "")
        frmR.ShowDialog()
        If RisultatoRicerca <> "" Then
            txtDelegatoPartitaIVA.Text = RisultatoRicerca
            txtDelegatoPartitaIVA_LostFocus(txtDelegatoPartitaIVA, EventArgs.Empty)
            txtDelegatoRagioneSociale.Focus()
        Else
            txtDelegatoPartitaIVA.Focus()
        End If

    End Sub

    Private Sub txtSezioneDoganale_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSezioneDoganale.ButtonClick

        Dim frmR As New frmRicerca()
        ' The selected code replaces the section text. Focus then moves on to ProgressivoSede, the
        ' next field to fill.
        frmR.CortruisciRicerca("SEZIONI_DOGANALI", "")
        frmR.ShowDialog()
        If RisultatoRicerca <> "" Then
            txtSezioneDoganale.Text = RisultatoRicerca
            txtProgressivoSede.Focus()
        Else
            txtSezioneDoganale.Focus()
        End If

    End Sub

    ''' <summary>
    ''' After validating and saving the registry row, rewrites every M_INTRA_FRONTESPIZIO row of
    ''' this VAT number that still has an empty CodiceUA. Because ControllaDati requires a
    ''' 4-character CodiceUA, the updated rows no longer match the filter, so running it again
    ''' leaves them unchanged.
    ''' </summary>
    Private Sub cmdAggiornaDatiAna_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAggiornaDatiAna.Click

        On Error GoTo Errore

        Dim strIntestazione As String = ""
        Dim cmRec As New ADODB.Recordset

        If ControllaDati() = True Then

            'salviamo i dati della società che viene creata
            If optPersona1.Checked = True Then
                strIntestazione = txtCognome.Text
            Else
                strIntestazione = txtRagioneSociale.Text
            End If

            SalvaAnagraficha(strIntestazione, txtNome.Text, "IT", txtPartitaIVA.Text, optPersona1.Checked, txtDelegatoRagioneSociale.Text, "IT", txtDelegatoPartitaIVA.Text, txtCodiceUA.Text, txtSezioneDoganale.Text, txtProgressivoSede.Text)
            ' A dynamic cursor with optimistic locking is needed because the rows are edited in
            ' place. Each row is written by Update before MoveNext.
            cmRec.Open("SELECT * FROM M_INTRA_FRONTESPIZIO WHERE PartitaIVA ='" & FmtSQLPar(txtPartitaIVA.Text) & "' AND CodiceUA=''", Base, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)

            Do While cmRec.EOF = False
                cmRec("RagioneSociale").Value = strIntestazione
                cmRec("Nome").Value = txtNome.Text
                cmRec("PartitaIVASigla").Value = "IT"
                ' Persona is stored as the checked state of the person option, matching what Load
                ' reads back.
                cmRec("Persona").Value = optPersona1.Checked
                cmRec("DelegatoRagioneSociale").Value = txtDelegatoRagioneSociale.Text
                cmRec("DelegatoPartitaIVASigla").Value = "IT"
                cmRec("DelegatoPartitaIVA").Value = txtDelegatoPartitaIVA.Text
                cmRec("CodiceUA").Value = txtCodiceUA.Text
                cmRec("SezioneDoganale").Value = txtSezioneDoganale.Text
                cmRec("ProgressivoSede").Value = txtProgressivoSede.Text
                cmRec.Update()
                cmRec.MoveNext()
            Loop
            cmRec.Close()

        ' The confirmation appears whenever validation passes, even if no frontespizio rows
        ' matched.
        MsgBox("Dati anagrafici aggiornati.", MsgBoxStyle.Information, "Dati anagrafici")

        End If

        Exit Sub

Errore:
        If GestioneERRORE(Err.Number, Err.Description, Me.Text & " cmdAggiornaDatiAna_Click", False) <> "N" Then Resume Next

    End Sub

    ''' <summary>
    ''' Checking locks CodiceUA to "ZENT" and ProgressivoSede to "001". Unchecking clears both and
    ''' enables them again, so any earlier values are lost. SezioneDoganale stays editable, and
    ''' while the box is checked, ControllaDati always looks it up in SEZIONI_DOGANALI.
    ''' </summary>
    Private Sub chkEntratel_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkEntratel.CheckedChanged
        If chkEntratel.Checked = True Then
            lblCodiceUA.Enabled = False
            txtCodiceUA.Text = "ZENT"
            txtCodiceUA.Enabled = False
            lblProgressivoSede.Enabled = False
            txtProgressivoSede.Text = "001"
            txtProgressivoSede.Enabled = False
        Else
            lblCodiceUA.Enabled = True
            txtCodiceUA.Text = ""
            txtCodiceUA.Enabled = True
            lblProgressivoSede.Enabled = True
            txtProgressivoSede.Text = ""
            txtProgressivoSede.Enabled = True
        End If
    End Sub

    Private Sub cmdRiepilogoTrimetri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRiepilogoTrimetri.Click
        ' Each click creates a new summary form. Show(Me) opens it modeless and owned by this
        ' form, and it receives the current CodAnaAzienda before being shown.
        Dim frmRe As New frmRiepilogoTrimestri()

        frmRe.CodAnaAziendaDaCercare = CodAnaAzienda
        frmRe.Show(Me)
    End Sub

End Class
