' Edits one INTRA row in a modal form. Rigo copies a row from the Dato array into the txtDato
' boxes before the form is shown, and the compilation mode in cmbTipoCompilazione decides, through
' AbilitaCampi and AbilitaCampoImportoInValuta, which boxes and lookup buttons are enabled. OK, or
' Yes on the cancel prompt, runs ControllaDati and then Salva, which writes the boxes back into
' Dato and marks the row saved in Dato(1). Lookup buttons open frmRicerca and read the pick from
' RisultatoRicerca and RisultatoRicerca1, while validation and the name lookup query tables over
' the ADODB connection Base. Rigo has to run before Load, because Load uses Modifica to decide
' whether the mode list still needs filling.
Imports DevExpress.XtraEditors
Imports clsControlloVAT2023.ControlloVat
Imports ADODB
Public Class frmINTRA2Bis
    ''' <summary>
    ''' True only after Rigo has loaded a full row (bModifica True, CliFor False). Load reads it,
    ''' and when it is True Load skips filling the mode list because Rigo already filled it.
    ''' </summary>
    Private Modifica As Boolean = False

    ''' <summary>
    ''' Prepares the form from Dato before it is shown. With bModifica False nothing is loaded and
    ''' Load fills the defaults. With CliFor True only the state and VAT code are loaded, and
    ''' Modifica is reset so that Load still fills the mode list.
    ''' </summary>
    Public Sub Rigo(ByVal bModifica As Boolean, ByVal CliFor As Boolean, ByVal Ft As Boolean)
        Modifica = bModifica
        If Modifica = True Then
            ' Dato indexes match the txtDato box numbers, and Salva writes them back with the same
            ' mapping, with Dato(17) holding the mode text.
            txtDato2.Text = Dato(2)
            txtDato3.Text = Dato(3)
            If CliFor = False Then
                txtDato4.Text = Dato(4)
                txtDato5.Text = Dato(5)
                txtDato6.Text = Dato(6)
                txtDato7.Text = Dato(7)
                txtDato8.Text = Dato(8)
                txtDato9.Text = Dato(9)
                txtDato10.Text = Dato(10)
                txtDato11.Text = Dato(11)
                txtDato12.Text = Dato(12)
                txtDato13.Text = Dato(13)
                txtDato14.Text = Dato(14)
                txtDato15.Text = Dato(15)
                txtDato16.Text = Dato(16)

                ' The list is filled here rather than in Load because Load skips it while Modifica
                ' is True; filling it in both places would list every mode twice.
                cmbTipoCompilazione.Properties.Items.AddRange(New Object() {"Nessun controllo", "Trimestrale", "Mensile per opzione", "Mensile minore 20 milioni di euro", "Mensile maggiore 20 milioni di euro", "Mensile solo dati statistici minore 20 milioni di euro", "Mensile solo dati statistici maggiore 20 milioni di euro"})
                ' A mode saved with the row wins. An empty Dato(17) falls back to the mode
                ' currently chosen on frmModello.
                If Dato(17) <> "" Then
                    cmbTipoCompilazione.Text = Dato(17)
                Else
                    cmbTipoCompilazione.Text = frmModello.cmbTipoCompilazione.Text
                End If
                ' This must come after the mode text is set, because AbilitaCampoImportoInValuta
                ' reads cmbTipoCompilazione.Text; with no mode text yet it would return False.
                txtDato5.Enabled = AbilitaCampoImportoInValuta(txtDato2.Text)
            Else
                ' Only the counterpart boxes were loaded, so the form is treated as new and Load
                ' fills and defaults the mode list.
                Modifica = False
            End If
            ' Runs for both branches, so txtDenominazione is filled from ANA_CLI_FOR and a
            ' formally wrong VAT code is flagged as soon as the form opens.
            Denominazione_CLIFOR()
        End If
    End Sub
    ''' <summary>
    ''' If ControllaDati returns False nothing is saved and the form stays open, with focus on the
    ''' field that failed.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        If ControllaDati() = True Then
            Salva()
            Me.Close()
            Me.Dispose()
        End If
    End Sub
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Three-way prompt: No discards, Yes validates and saves like OK, and Cancel leaves Dato
        ' untouched.
        Select Case MsgBox("Salvare prima di uscire?", vbYesNoCancel + vbQuestion, Me.Text)
            Case MsgBoxResult.No
                ' An empty Dato(1) tells the caller that nothing was saved; Salva sets it to "1".
                Dato(1) = ""
                Me.Close()
                Me.Dispose()
                Me.DialogResult = DialogResult.Cancel
            Case MsgBoxResult.Yes
                ' Same path as OK, so a failed check keeps the form open instead of closing
                ' without saving.
                If ControllaDati() = True Then
                    Salva()
                    Me.Close()
                    Me.Dispose()
                End If
            ' The message box was cancelled, so nothing is written to Dato and the result is
            ' Cancel.
            Case Else
                Me.DialogResult = DialogResult.Cancel
        End Select
    End Sub
    ''' <summary>
    ''' Copies every box into Dato whether or not it is enabled, so values that Rigo loaded into
    ''' fields the current mode disables are kept unchanged. Callers run it only after ControllaDati
    ''' has passed.
    ''' </summary>
    Private Sub Salva()
        Dato(1) = "1"
        Dato(2) = txtDato2.Text
        Dato(3) = txtDato3.Text
        Dato(4) = txtDato4.Text
        Dato(5) = txtDato5.Text
        Dato(6) = txtDato6.Text
        Dato(7) = txtDato7.Text
        Dato(8) = txtDato8.Text
        Dato(9) = txtDato9.Text
        Dato(10) = txtDato10.Text
        Dato(11) = txtDato11.Text
        Dato(12) = txtDato12.Text
        Dato(13) = txtDato13.Text
        Dato(14) = txtDato14.Text
        Dato(15) = txtDato15.Text
        Dato(16) = txtDato16.Text
        ' Storing the mode text lets Rigo restore the same mode when the row is reopened.
        Dato(17) = cmbTipoCompilazione.Text

        ' Passes the state code, VAT code and current name text to SalvaCliFor, so the counterpart
        ' is recorded together with the row.
        SalvaCliFor(Dato(2), Dato(3), txtDenominazione.Text)
        ' The caller tells a save from a cancel by this result, together with Dato(1).
        Me.DialogResult = DialogResult.OK
    End Sub
    ''' <summary>
    ''' One handler serves all ten lookup buttons and branches on the sender's Name. Each case opens
    ''' frmRicerca with a table name and a filter, then reads the shared result after ShowDialog
    ''' returns. An empty result means nothing was picked, so focus returns to the field; a pick
    ''' moves focus on to the next field.
    ''' </summary>
    Private Sub cmdHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
cmdHelp2.Click, cmdHelp3.Click, cmdHelp6.Click, cmdHelp7.Click, cmdHelp8.Click, cmdHelp14.Click, cmdHelp15.Click, cmdHelp16.Click, cmdHelp12.Click, cmdHelp13.Click
        Select Case CType(sender, Button).Name
            Case "cmdHelp2"
                Dim Ricerca As New frmRicerca
                ' An empty second argument asks for the whole STATO list.
                Ricerca.CortruisciRicerca("STATO", "")
                Ricerca.ShowDialog()
                If RisultatoRicerca <> "" Then
                    txtDato2.Text = RisultatoRicerca
                Else
                    DirectCast(txtDato2, Windows.Forms.Control).Focus()
                    Exit Sub
                End If
                DirectCast(txtDato3, Windows.Forms.Control).Focus()
            ' Country-of-origin lookup: focus moves to txtDato16 whether or not a country was
            ' picked.
            Case "cmdHelp15"
                Dim Ricerca As New frmRicerca
                Ricerca.CortruisciRicerca("PAESI_INTERNAZIONALI", "")
                Ricerca.ShowDialog()
                If RisultatoRicerca <> "" Then
                    txtDato15.Text = RisultatoRicerca
                Else
                    txtDato16.Focus()
                    Exit Sub
                End If
                txtDato16.Focus()
            Case "cmdHelp14"
                Dim Ricerca As New frmRicerca
                Ricerca.CortruisciRicerca("STATO", "")
                Ricerca.ShowDialog()
                If RisultatoRicerca <> "" Then
                    txtDato14.Text = RisultatoRicerca
                Else
                    txtDato14.Focus()
                    Exit Sub
                End If
                txtDato15.Focus()
            ' No early exit is needed here because focus stays on txtDato16 in both outcomes.
            Case "cmdHelp16"
                Dim Ricerca As New frmRicerca
                Ricerca.CortruisciRicerca("PROVINCE", "")
                Ricerca.ShowDialog()
                If RisultatoRicerca <> "" Then
                    txtDato16.Text = RisultatoRicerca
                End If
                txtDato16.Focus()
            ' A counterpart pick fills two boxes: the state from RisultatoRicerca and the VAT code
            ' from RisultatoRicerca1. Denominazione_CLIFOR runs only after both are set, because
            ' it needs both to find the name. Setting txtDato2 also fires its TextChanged handler,
            ' which re-evaluates txtDato5.
            Case "cmdHelp3"
                Dim Ricerca As New frmRicerca
                Ricerca.CortruisciRicerca("ANA_CLI_FOR", "")
                Ricerca.ShowDialog()
                If RisultatoRicerca <> "" Then
                    txtDato2.Text = RisultatoRicerca
                    txtDato3.Text = RisultatoRicerca1
                    Denominazione_CLIFOR()
                    DirectCast(txtDato4, Windows.Forms.Control).Focus()
                Else
                    txtDato3.Focus()
                    Exit Sub
                End If
            Case "cmdHelp6"
                Dim Ricerca As New frmRicerca
                Ricerca.CortruisciRicerca("NATURA_TRANS_A", "")
                Ricerca.ShowDialog()
                If RisultatoRicerca <> "" Then
                    txtDato6.Text = RisultatoRicerca
                    txtDato7.Focus()
                Else
                    txtDato6.Focus()
                    Exit Sub
                End If
            Case "cmdHelp7"
                Dim Ricerca As New frmRicerca
                ' Passes the current txtDato6 text as the filter, matching ControllaDati, which
                ' accepts a B code only when it is paired with that A code.
                Ricerca.CortruisciRicerca("NATURA_TRANS_B", txtDato6.Text)
                Ricerca.ShowDialog()
                ' Unlike the other cases, this one reads its pick from RisultatoRicerca1.
                If RisultatoRicerca1 <> "" Then
                    txtDato7.Text = RisultatoRicerca1
                    txtDato8.Focus()
                Else
                    txtDato7.Focus()
                    Exit Sub
                End If
            Case "cmdHelp8"
                Dim Ricerca As New frmRicerca
                Ricerca.CortruisciRicerca("NOMENCLATURA_COMBINATA", "")
                Ricerca.ShowDialog()
                If RisultatoRicerca <> "" Then
                    txtDato8.Text = RisultatoRicerca
                    DirectCast(txtDato9, Windows.Forms.Control).Focus()
                Else
                    txtDato8.Focus()
                    Exit Sub
                End If
            Case "cmdHelp12"
                Dim Ricerca As New frmRicerca
                Ricerca.CortruisciRicerca("COND_CONS", "")
                Ricerca.ShowDialog()
                If RisultatoRicerca <> "" Then
                    txtDato12.Text = RisultatoRicerca
                    DirectCast(txtDato13, Windows.Forms.Control).Focus()
                Else
                    txtDato12.Focus()
                    Exit Sub
                End If
            Case "cmdHelp13"
                Dim Ricerca As New frmRicerca
                Ricerca.CortruisciRicerca("MODO_TRASP", "")
                Ricerca.ShowDialog()
                If RisultatoRicerca <> "" Then
                    txtDato13.Text = RisultatoRicerca
                    txtDato14.Focus()
                Else
                    txtDato13.Focus()
                    Exit Sub
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Runs the checks in form order and stops at the first failure, which shows a message, focuses
    ''' the field and returns False; if every check passes it returns True. Most checks look only at
    ''' enabled boxes, so the mode set through AbilitaCampi decides which rules apply. For example,
    ''' in "Trimestrale" txtDato12 and txtDato13 are disabled and not checked.
    ''' </summary>
    Private Function ControllaDati() As Boolean
        On Error GoTo Errore
        Dim rec As ADODB.Recordset
        rec = New ADODB.Recordset

        ' Starts as success; each failing check sets False and leaves at once.
        ControllaDati = True

        If txtDato2.Enabled = True Then
            If Trim(txtDato2.Text) = "" Then
                MsgBox("Campo 'Stato' obbligatorio.", vbOKOnly + vbExclamation, "Controllo")
                txtDato2.Focus()
                ControllaDati = False
                Exit Function
            End If
            ' Replace doubles single quotes so that a value containing one still forms one SQL
            ' literal; for example O'X becomes 'O''X'.
            rec.Open("SELECT CODICE FROM STATO WHERE CODICE='" & Replace(txtDato2.Text, "'", "''") & "'", Base, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            If rec.EOF = True Then
                MsgBox("Campo 'Stato' inesistente in archivio.", vbOKOnly + vbExclamation, "Controllo")
                ' Each failing branch closes rec before leaving. The same recordset is reopened by
                ' the next check, and ADODB refuses to Open a recordset that is already open.
                rec.Close()
                txtDato2.Focus()
                ControllaDati = False
                Exit Function

            End If
            rec.Close()
        End If
        If txtDato3.Enabled = True Then
            If Trim(txtDato3.Text) = "" Then
                MsgBox("Campo 'Codice IVA' obbligatorio.", vbOKOnly + vbExclamation, "Controllo")
                txtDato3.Focus()
                ControllaDati = False
                Exit Function
            End If
        End If
        ' A soft check: a formally wrong code can still be accepted with Yes, and vbDefaultButton2
        ' makes No the default answer.
        If txtDato2.Enabled = True And txtDato3.Enabled = True Then
            If ControlloCodiceIVAEuropeo(txtDato2.Text, txtDato3.Text) = False Then
                Dim rispCONTROLLOIVAerrato As MsgBoxResult = MsgBox("Codice IVA formalmente errato. Continuare?", MsgBoxStyle.Exclamation + vbYesNo + vbDefaultButton2, "Controllo Partita IVA Europeo")
                If (rispCONTROLLOIVAerrato = MsgBoxResult.No) Then
                    txtDato3.Focus()
                    ControllaDati = False
                    Exit Function
                End If
            End If
        End If
        If txtDato4.Enabled = True Then
            ' The text is compared with a number, so VB converts it. A zero amount counts as
            ' missing, and text that is not a number, empty included, raises a conversion error
            ' that goes to Errore.
            If txtDato4.Text = 0 Then
                MsgBox("Campo 'Ammontare delle operazioni in euro' obbligatorio.", vbOKOnly + vbExclamation, "Controllo")
                txtDato4.Focus()
                ControllaDati = False
                Exit Function
            End If
        End If
        If txtDato5.Enabled = True Then
            ' The currency amount is required only alongside a nonzero euro amount, and only when
            ' the state enabled txtDato5.
            If txtDato4.Text <> 0 Then
                If txtDato5.Text = 0 Then
                    MsgBox("Campo 'Ammontare delle operazioni in valuta' obbligatorio.", vbOKOnly + vbExclamation, "Controllo")
                    txtDato5.Focus()
                    ControllaDati = False
                    Exit Function
                End If
            End If
        End If
        ' Natura Trans. A is required only in the two statistics-only modes. In other modes it may
        ' be left empty, but any value entered must exist in NATURA_TRANS_A.
        If txtDato6.Enabled = True Then

            If Me.cmbTipoCompilazione.Text = "Mensile solo dati statistici minore 20 milioni di euro" Then
                If Trim(txtDato6.Text) = "" Then
                    MsgBox("Campo 'Natura Trans.' obbligatorio.", vbOKOnly + vbExclamation, "Controllo")
                    txtDato6.Focus()
                    ControllaDati = False
                    Exit Function
                End If
            End If

            If Me.cmbTipoCompilazione.Text = "Mensile solo dati statistici maggiore 20 milioni di euro" Then
                If Trim(txtDato6.Text) = "" Then
                    MsgBox("Campo 'Natura Trans.' obbligatorio.", vbOKOnly + vbExclamation, "Controllo")
                    txtDato6.Focus()
                    ControllaDati = False
                    Exit Function
                End If
            End If

            If Trim(txtDato6.Text) <> "" Then
                rec.Open("SELECT CODICE FROM NATURA_TRANS_A WHERE CODICE='" & Replace(txtDato6.Text, "'", "''") & "'", Base, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                If rec.EOF = True Then
                    MsgBox("Campo 'Natura Trans. A' inesistente in archivio.", vbOKOnly + vbExclamation, "Controllo")
                    rec.Close()
                    txtDato6.Focus()
                    ControllaDati = False
                    Exit Function

                End If
                rec.Close()
            End If
        End If
        If txtDato7.Enabled = True Then

            If Trim(txtDato7.Text) <> "" Then
                ' The B code is valid only as a pair with the current txtDato6 text. SELECT * is
                ' used just to test whether a row exists.
                rec.Open("SELECT * FROM NATURA_TRANS_B WHERE CODICE_A='" & Replace(txtDato6.Text, "'", "''") & "' AND CODICE_B='" & Replace(txtDato7.Text, "'", "''") & "'", Base, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                If rec.EOF = True Then
                    MsgBox("Campo 'Natura Trans. B' inesistente in archivio.", vbOKOnly + vbExclamation, "Controllo")
                    rec.Close()
                    txtDato6.Focus()
                    ControllaDati = False
                    Exit Function

                End If
                rec.Close()
            End If
        End If

        ' Same pattern as Natura Trans.: required in both statistics-only modes, and checked
        ' against NOMENCLATURA_COMBINATA whenever it is filled.
        If txtDato8.Enabled = True Then

            If Me.cmbTipoCompilazione.Text = "Mensile solo dati statistici minore 20 milioni di euro" Then
                If Trim(txtDato8.Text) = "" Then
                    MsgBox("Campo 'Nomenclatura combinata' obbligatorio.", vbOKOnly + vbExclamation, "Controllo")
                    txtDato8.Focus()
                    ControllaDati = False
                    Exit Function
                End If
            End If

            If Me.cmbTipoCompilazione.Text = "Mensile solo dati statistici maggiore 20 milioni di euro" Then
                If Trim(txtDato8.Text) = "" Then
                    MsgBox("Campo 'Nomenclatura combinata' obbligatorio.", vbOKOnly + vbExclamation, "Controllo")
                    txtDato8.Focus()
                    ControllaDati = False
                    Exit Function
                End If
            End If

            If Trim(txtDato8.Text) <> "" Then
                rec.Open("SELECT CODICE FROM NOMENCLATURA_COMBINATA WHERE CODICE='" & Replace(txtDato8.Text, "'", "''") & "'", Base, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                If rec.EOF = True Then
                    MsgBox("Campo 'Nomenclatura combinata' inesistente in archivio.", vbOKOnly + vbExclamation, "Controllo")
                    rec.Close()
                    txtDato8.Focus()
                    ControllaDati = False
                    Exit Function

                End If
                rec.Close()
            End If
        End If

        ' Required only in the "maggiore" statistics mode. The lookup matches the COND_CONS column
        ' CODICEA, not CODICE.
        If txtDato12.Enabled = True Then

            If Me.cmbTipoCompilazione.Text = "Mensile solo dati statistici maggiore 20 milioni di euro" Then
                If Trim(txtDato12.Text) = "" Then
                    MsgBox("Campo 'Cond. Cons.' obbligatorio.", vbOKOnly + vbExclamation, "Controllo")
                    txtDato12.Focus()
                    ControllaDati = False
                    Exit Function
                End If
            End If

            If Trim(txtDato12.Text) <> "" Then
                rec.Open("SELECT CODICE FROM COND_CONS WHERE CODICEA='" & Replace(txtDato12.Text, "'", "''") & "'", Base, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                If rec.EOF = True Then
                    MsgBox("Campo 'Cond. Cons.' inesistente in archivio.", vbOKOnly + vbExclamation, "Controllo")
                    rec.Close()
                    txtDato12.Focus()
                    ControllaDati = False
                    Exit Function
                End If
                rec.Close()
            End If
        End If
        ' CInt turns the text into a number, and zero counts as missing. It is required only in
        ' the "maggiore" statistics mode, and a nonzero value must exist in MODO_TRASP. Text that
        ' CInt cannot convert goes to Errore.
        If txtDato13.Enabled = True Then

            If Me.cmbTipoCompilazione.Text = "Mensile solo dati statistici maggiore 20 milioni di euro" Then
                If CInt(txtDato13.Text) = 0 Then
                    MsgBox("Campo 'Modo Trasp.' obbligatorio.", vbOKOnly + vbExclamation, "Controllo")
                    txtDato13.Focus()
                    ControllaDati = False
                    Exit Function
                End If
            End If

            If CInt(txtDato13.Text) <> 0 Then
                rec.Open("SELECT CODICE FROM MODO_TRASP WHERE CODICE='" & Replace(txtDato13.Text, "'", "''") & "'", Base, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                If rec.EOF = True Then
                    MsgBox("Campo 'Modo Trasp.' inesistente in archivio.", vbOKOnly + vbExclamation, "Controllo")
                    rec.Close()
                    txtDato13.Focus()
                    ControllaDati = False
                    Exit Function
                End If
                rec.Close()
            End If
        End If

        ' From here on the checks for txtDato14 to txtDato16 ignore Enabled. A non-empty box that
        ' the mode disabled is still validated; for example, a code loaded by Rigo into txtDato14
        ' under "Trimestrale" must still exist in STATO.
        If Me.cmbTipoCompilazione.Text = "Mensile solo dati statistici minore 20 milioni di euro" Then
            If Trim(txtDato14.Text) = "" Then
                MsgBox("Campo 'Paese di provenienza' obbligatorio.", vbOKOnly + vbExclamation, "Controllo")
                txtDato14.Focus()
                ControllaDati = False
                Exit Function
            End If
        End If

        If Me.cmbTipoCompilazione.Text = "Mensile solo dati statistici maggiore 20 milioni di euro" Then
            If Trim(txtDato14.Text) = "" Then
                MsgBox("Campo 'Paese di provenienza' obbligatorio.", vbOKOnly + vbExclamation, "Controllo")
                txtDato14.Focus()
                ControllaDati = False
                Exit Function
            End If
        End If

        ' Country of departure is looked up in STATO, the same table as the counterpart state in
        ' txtDato2.
        If Trim(txtDato14.Text) <> "" Then
            rec.Open("SELECT CODICE FROM STATO WHERE CODICE='" & Replace(txtDato14.Text, "'", "''") & "'", Base, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            If rec.EOF = True Then
                MsgBox("Campo 'Paese di provenienza' inesistente in archivio.", vbOKOnly + vbExclamation, "Controllo")
                rec.Close()
                txtDato14.Focus()
                ControllaDati = False
                Exit Function
            End If
            rec.Close()
        End If

        If Me.cmbTipoCompilazione.Text = "Mensile solo dati statistici minore 20 milioni di euro" Then
            If Trim(txtDato15.Text) = "" Then
                MsgBox("Campo 'Paese di origine della merce' obbligatorio.", vbOKOnly + vbExclamation, "Controllo")
                txtDato15.Focus()
                ControllaDati = False
                Exit Function
            End If
        End If

        If Me.cmbTipoCompilazione.Text = "Mensile solo dati statistici maggiore 20 milioni di euro" Then
            If Trim(txtDato15.Text) = "" Then
                MsgBox("Campo 'Paese di origine della merce' obbligatorio.", vbOKOnly + vbExclamation, "Controllo")
                txtDato15.Focus()
                ControllaDati = False
                Exit Function
            End If
        End If

        ' Country of origin uses PAESI_INTERNAZIONALI, a different table from the STATO used for
        ' txtDato14.
        If Trim(txtDato15.Text) <> "" Then
            rec.Open("SELECT CODICE FROM PAESI_INTERNAZIONALI WHERE CODICE='" & Replace(txtDato15.Text, "'", "''") & "'", Base, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            If rec.EOF = True Then
                MsgBox("Campo 'Paese di origine della merce' inesistente in archivio.", vbOKOnly + vbExclamation, "Controllo")
                rec.Close()
                txtDato15.Focus()
                ControllaDati = False
                Exit Function
            End If
            rec.Close()
        End If

        If Me.cmbTipoCompilazione.Text = "Mensile solo dati statistici minore 20 milioni di euro" Then
            If Trim(txtDato16.Text) = "" Then
                MsgBox("Campo 'Provincia di destinazione della merce' obbligatorio.", vbOKOnly + vbExclamation, "Controllo")
                txtDato16.Focus()
                ControllaDati = False
                Exit Function
            End If
        End If

        If Me.cmbTipoCompilazione.Text = "Mensile solo dati statistici maggiore 20 milioni di euro" Then
            If Trim(txtDato16.Text) = "" Then
                MsgBox("Campo 'Provincia di destinazione della merce' obbligatorio.", vbOKOnly + vbExclamation, "Controllo")
                txtDato16.Focus()
                ControllaDati = False
                Exit Function
            End If
        End If

        ' Province codes are checked against PROVINCE only when filled; both statistics modes
        ' above have already made them mandatory.
        If Trim(txtDato16.Text) <> "" Then
            rec.Open("SELECT CODICE FROM PROVINCE WHERE CODICE='" & Replace(txtDato16.Text, "'", "''") & "'", Base, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            If rec.EOF = True Then
                MsgBox("Campo 'Provincia di destinazione della merce' inesistente in archivio.", vbOKOnly + vbExclamation, "Controllo")
                rec.Close()
                txtDato16.Focus()
                ControllaDati = False
                Exit Function
            End If
            rec.Close()
        End If
        ' Keeps the success path out of the error handler below.
        Exit Function
Errore:
        ' GestioneERRORE receives the error number, description and location. Any answer other
        ' than "N" resumes at the statement after the failing one, so the remaining checks go on.
        ' On "N" the function ends and returns whatever value ControllaDati holds at that moment.
        If GestioneERRORE(Err.Number, Err.Description, Me.Text & " ControllaDati", False) <> "N" Then
            Resume Next
        End If
    End Function

    ''' <summary>
    ''' Rewrites keystrokes for amount entry: a typed period becomes a comma, and a minus sign is
    ''' replaced with vbNullChar instead of being entered.
    ''' </summary>
    Private Sub txtDato_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If CType(e.KeyChar, String) = "." Then
            e.KeyChar = ","
        End If
        If CType(e.KeyChar, String) = "-" Then
            e.KeyChar = vbNullChar
        End If
    End Sub
    ''' <summary>
    ''' Runs when either counterpart box loses focus, and is also called from Rigo and the
    ''' counterpart lookup. It needs both the state and the VAT code; if either is blank it does
    ''' nothing.
    ''' </summary>
    Private Sub Denominazione_CLIFOR() Handles txtDato2.LostFocus, txtDato3.LostFocus
        On Error GoTo Errore
        Dim rec As ADODB.Recordset
        rec = New ADODB.Recordset

        If Trim(txtDato2.Text) <> "" And Trim(txtDato3.Text) <> "" Then

            ' FmtSQLPar formats both values for the SQL literals, and the name is looked up by the
            ' state and VAT code pair.
            rec.Open("SELECT DENOMINAZIONE FROM [ANA_CLI_FOR] WHERE CODICESTATO='" & FmtSQLPar(txtDato2.Text) & "' AND CODICEIVA='" & FmtSQLPar(txtDato3.Text) & "'", Base, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            ' With no matching row, or a NULL name, txtDenominazione keeps its previous text
            ' rather than being cleared.
            If rec.EOF = False Then
                If Not IsDBNull(rec.Fields("DENOMINAZIONE").Value) Then
                    txtDenominazione.Text = CType(rec.Fields("DENOMINAZIONE").Value, String)
                End If
            End If
            rec.Close()

            ' Only a notice here. ControllaDati is where the user decides whether a formally wrong
            ' code may be saved.
            If ControlloCodiceIVAEuropeo(txtDato2.Text, txtDato3.Text) = False Then
                MsgBox("Codice IVA formalmente errato.", vbOKOnly + vbExclamation, "Controllo Partita IVA Europeo")
            End If
        End If
        Exit Sub
Errore:
        If GestioneERRORE(Err.Number, Err.Description, Me.Text & " Denominazione_CLIFOR", False) <> "N" Then
            Resume Next
        End If
    End Sub
    ''' <summary>
    ''' Checks the state and VAT code pair with ControlloPartitaIVA from clsControlloVAT2023 and
    ''' reports the result, showing a wait cursor while the check runs.
    ''' </summary>
    Private Sub cmdControlloVAT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdControlloVAT.Click
        Dim ocontrollovat As clsControlloVAT2023.ControlloVat
        ocontrollovat = New clsControlloVAT2023.ControlloVat

        Me.Cursor = Cursors.WaitCursor
        If Trim(txtDato2.Text) <> "" And Trim(txtDato3.Text) <> "" Then
            If ocontrollovat.ControlloPartitaIVA(txtDato2.Text, txtDato3.Text) = True Then
                MsgBox("Codice IVA Corretto.", vbOKOnly + vbInformation, "Controllo Partita IVA Europeo")
            Else
                ' An empty RestituisciErrorePIVA text means a plain negative answer; non-empty
                ' text is shown to the user as a critical message.
                If Len(ocontrollovat.RestituisciErrorePIVA()) = 0 Then
                    MsgBox("Codice IVA errato.", vbOKOnly + vbExclamation, "Controllo Partita IVA Europeo")
                Else
                    ' The cursor is reset before this message so the wait cursor is not shown
                    ' while the message box is open; the reset at the end then just repeats it.
                    Me.Cursor = Cursors.Default
                    MsgBox(ocontrollovat.RestituisciErrorePIVA(), vbOKOnly + vbCritical, "Controllo Partita IVA Europeo")
                End If
            End If
        Else
            MsgBox("Dati insufficienti per fare il controllo del codice iva.", vbOKOnly + vbExclamation, "Controllo Partita IVA Europeo")
            ' When both boxes are empty, txtDato3 is focused last, so it ends up with focus.
            If Trim(txtDato2.Text) = "" Then
                txtDato2.Focus()
            End If
            If Trim(txtDato3.Text) = "" Then
                txtDato3.Focus()
            End If
        End If
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Fills the mode list only when Rigo did not, and defaults the mode to the one chosen on
    ''' frmModello.
    ''' </summary>
    Private Sub frmINTRA2Bis_Load(sender As Object, e As EventArgs) Handles Me.Load
        If Modifica = False Then
            cmbTipoCompilazione.Properties.Items.AddRange(New Object() {"Nessun controllo", "Trimestrale", "Mensile per opzione", "Mensile minore 20 milioni di euro", "Mensile maggiore 20 milioni di euro", "Mensile solo dati statistici minore 20 milioni di euro", "Mensile solo dati statistici maggiore 20 milioni di euro"})
            cmbTipoCompilazione.Text = frmModello.cmbTipoCompilazione.Text
        End If
    End Sub
    ''' <summary>
    ''' Maps each mode to the enabled state of the boxes and lookup buttons. "Nessun controllo"
    ''' enables everything. The four plain periodic modes enable boxes 2 to 8 and disable 9 to 16.
    ''' The two statistics-only modes disable the counterpart and amount boxes. Mode text not in the
    ''' list changes nothing.
    ''' </summary>
    Private Sub AbilitaCampi()
        Select Case Me.cmbTipoCompilazione.Text

            Case "Nessun controllo"
                txtDato2.Enabled = True
                cmdHelp2.Enabled = True
                txtDato3.Enabled = True
                cmdHelp3.Enabled = True
                txtDenominazione.Enabled = True
                txtDato4.Enabled = True
                ' In the modes where amounts are entered, the currency amount still depends on the
                ' state code, through AbilitaCampoImportoInValuta.
                txtDato5.Enabled = AbilitaCampoImportoInValuta(txtDato2.Text)
                txtDato6.Enabled = True
                cmdHelp6.Enabled = True
                txtDato7.Enabled = True
                cmdHelp7.Enabled = True
                txtDato8.Enabled = True
                cmdHelp8.Enabled = True
                txtDato9.Enabled = True
                txtDato10.Enabled = True
                txtDato11.Enabled = True
                txtDato12.Enabled = True
                cmdHelp12.Enabled = True
                txtDato13.Enabled = True
                cmdHelp13.Enabled = True
                txtDato14.Enabled = True
                cmdHelp14.Enabled = True
                txtDato15.Enabled = True
                cmdHelp15.Enabled = True
                txtDato16.Enabled = True
                cmdHelp16.Enabled = True

            Case "Trimestrale"
                txtDato2.Enabled = True
                cmdHelp2.Enabled = True
                txtDato3.Enabled = True
                cmdHelp3.Enabled = True
                txtDenominazione.Enabled = True
                txtDato4.Enabled = True
                txtDato5.Enabled = AbilitaCampoImportoInValuta(txtDato2.Text)
                txtDato6.Enabled = True
                cmdHelp6.Enabled = True
                txtDato7.Enabled = True
                cmdHelp7.Enabled = True
                txtDato8.Enabled = True
                cmdHelp8.Enabled = True
                txtDato9.Enabled = False
                txtDato10.Enabled = False
                txtDato11.Enabled = False
                txtDato12.Enabled = False
                cmdHelp12.Enabled = False
                txtDato13.Enabled = False
                cmdHelp13.Enabled = False
                txtDato14.Enabled = False
                cmdHelp14.Enabled = False
                txtDato15.Enabled = False
                cmdHelp15.Enabled = False
                txtDato16.Enabled = False
                cmdHelp16.Enabled = False

            Case "Mensile per opzione"
                txtDato2.Enabled = True
                cmdHelp2.Enabled = True
                txtDato3.Enabled = True
                cmdHelp3.Enabled = True
                txtDenominazione.Enabled = True
                txtDato4.Enabled = True
                txtDato5.Enabled = AbilitaCampoImportoInValuta(txtDato2.Text)
                txtDato6.Enabled = True
                cmdHelp6.Enabled = True
                txtDato7.Enabled = True
                cmdHelp7.Enabled = True
                txtDato8.Enabled = True
                cmdHelp8.Enabled = True
                txtDato9.Enabled = False
                txtDato10.Enabled = False
                txtDato11.Enabled = False
                txtDato12.Enabled = False
                cmdHelp12.Enabled = False
                txtDato13.Enabled = False
                cmdHelp13.Enabled = False
                txtDato14.Enabled = False
                cmdHelp14.Enabled = False
                txtDato15.Enabled = False
                cmdHelp15.Enabled = False
                txtDato16.Enabled = False
                cmdHelp16.Enabled = False


            Case "Mensile minore 20 milioni di euro"
                txtDato2.Enabled = True
                cmdHelp2.Enabled = True
                txtDato3.Enabled = True
                cmdHelp3.Enabled = True
                txtDenominazione.Enabled = True
                txtDato4.Enabled = True
                txtDato5.Enabled = AbilitaCampoImportoInValuta(txtDato2.Text)
                txtDato6.Enabled = True
                cmdHelp6.Enabled = True
                txtDato7.Enabled = True
                cmdHelp7.Enabled = True
                txtDato8.Enabled = True
                cmdHelp8.Enabled = True
                txtDato9.Enabled = False
                txtDato10.Enabled = False
                txtDato11.Enabled = False
                txtDato12.Enabled = False
                cmdHelp12.Enabled = False
                txtDato13.Enabled = False
                cmdHelp13.Enabled = False
                txtDato14.Enabled = False
                cmdHelp14.Enabled = False
                txtDato15.Enabled = False
                cmdHelp15.Enabled = False
                txtDato16.Enabled = False
                cmdHelp16.Enabled = False

            Case "Mensile maggiore 20 milioni di euro"
                txtDato2.Enabled = True
                cmdHelp2.Enabled = True
                txtDato3.Enabled = True
                cmdHelp3.Enabled = True
                txtDenominazione.Enabled = True
                txtDato4.Enabled = True
                txtDato5.Enabled = AbilitaCampoImportoInValuta(txtDato2.Text)
                txtDato6.Enabled = True
                cmdHelp6.Enabled = True
                txtDato7.Enabled = True
                cmdHelp7.Enabled = True
                txtDato8.Enabled = True
                cmdHelp8.Enabled = True
                txtDato9.Enabled = False
                txtDato10.Enabled = False
                txtDato11.Enabled = False
                txtDato12.Enabled = False
                cmdHelp12.Enabled = False
                txtDato13.Enabled = False
                cmdHelp13.Enabled = False
                txtDato14.Enabled = False
                cmdHelp14.Enabled = False
                txtDato15.Enabled = False
                cmdHelp15.Enabled = False
                txtDato16.Enabled = False
                cmdHelp16.Enabled = False

            ' Counterpart, name and both amounts are disabled, so ControllaDati skips their
            ' checks. Boxes 6 to 11 and 14 to 16 are enabled, and 12 and 13 stay off.
            Case "Mensile solo dati statistici minore 20 milioni di euro"
                txtDato2.Enabled = False
                cmdHelp2.Enabled = False
                txtDato3.Enabled = False
                cmdHelp3.Enabled = False
                txtDenominazione.Enabled = False
                txtDato4.Enabled = False
                txtDato5.Enabled = False
                txtDato6.Enabled = True
                cmdHelp6.Enabled = True
                txtDato7.Enabled = True
                cmdHelp7.Enabled = True
                txtDato8.Enabled = True
                cmdHelp8.Enabled = True
                txtDato9.Enabled = True
                txtDato10.Enabled = True
                txtDato11.Enabled = True
                txtDato12.Enabled = False
                cmdHelp12.Enabled = False
                txtDato13.Enabled = False
                cmdHelp13.Enabled = False
                txtDato14.Enabled = True
                cmdHelp14.Enabled = True
                txtDato15.Enabled = True
                cmdHelp15.Enabled = True
                txtDato16.Enabled = True
                cmdHelp16.Enabled = True

            ' Same as the "minore" statistics mode, but txtDato12 and txtDato13 and their lookups
            ' are enabled too, matching the extra checks ControllaDati applies in this mode.
            Case "Mensile solo dati statistici maggiore 20 milioni di euro"
                txtDato2.Enabled = False
                cmdHelp2.Enabled = False
                txtDato3.Enabled = False
                cmdHelp3.Enabled = False
                txtDenominazione.Enabled = False
                txtDato4.Enabled = False
                txtDato5.Enabled = False
                txtDato6.Enabled = True
                cmdHelp6.Enabled = True
                txtDato7.Enabled = True
                cmdHelp7.Enabled = True
                txtDato8.Enabled = True
                cmdHelp8.Enabled = True
                txtDato9.Enabled = True
                txtDato10.Enabled = True
                txtDato11.Enabled = True
                txtDato12.Enabled = True
                cmdHelp12.Enabled = True
                txtDato13.Enabled = True
                cmdHelp13.Enabled = True
                txtDato14.Enabled = True
                cmdHelp14.Enabled = True
                txtDato15.Enabled = True
                cmdHelp15.Enabled = True
                txtDato16.Enabled = True
                cmdHelp16.Enabled = True

        End Select
    End Sub
    ''' <summary>
    ''' Re-applies the enable map each time the mode changes.
    ''' </summary>
    Private Sub cmbTipoCompilazione_SelectedIndexChanged(sender As Object, e As EventArgs)
        AbilitaCampi()
    End Sub
    ''' <summary>
    ''' Typing a state code or picking one re-evaluates the currency amount box at once.
    ''' </summary>
    Private Sub txtDato2_TextChanged(sender As Object, e As EventArgs) Handles txtDato2.TextChanged
        txtDato5.Enabled = AbilitaCampoImportoInValuta(txtDato2.Text)
    End Sub
    ''' <summary>
    ''' Returns True only when the state code is one of the eight listed and the mode is one of the
    ''' five non-statistics modes. Any other code or mode leaves the result at the Boolean default,
    ''' False. For example, "SE" with "Trimestrale" gives True, "SE" with a statistics-only mode
    ''' gives False, and a code outside the list gives False in every mode.
    ''' </summary>
    Private Function AbilitaCampoImportoInValuta(ByVal CodiceStatoA As String) As Boolean
        Select Case CodiceStatoA
            ' Compared as whole codes, so a code with extra spaces does not match.
            Case "DK", "BG", "CZ", "HU", "PL", "RO", "SE", "GB"
                Select Case Me.cmbTipoCompilazione.Text
                    Case "Nessun controllo"
                        AbilitaCampoImportoInValuta = True
                    Case "Trimestrale"
                        AbilitaCampoImportoInValuta = True
                    Case "Mensile per opzione"
                        AbilitaCampoImportoInValuta = True
                    Case "Mensile minore 20 milioni di euro"
                        AbilitaCampoImportoInValuta = True
                    Case "Mensile maggiore 20 milioni di euro"
                        AbilitaCampoImportoInValuta = True
                    ' The statistics-only modes never enable the currency amount, consistent with
                    ' AbilitaCampi disabling txtDato5 in those modes.
                    Case "Mensile solo dati statistici minore 20 milioni di euro"
                        AbilitaCampoImportoInValuta = False
                    Case "Mensile solo dati statistici maggiore 20 milioni di euro"
                        AbilitaCampoImportoInValuta = False
                End Select
        End Select
    End Function
End Class
