''' <summary>
''' Dialog for entering or editing one detail row, which exchanges values with its caller through
''' the shared Dato array. Rigo copies Dato(2..16) into the controls before the form is shown, and
''' Salva copies them back with Dato(1) set to "1" as the saved flag. The compilation type chosen in
''' cmbTipoCompilazione decides which fields AbilitaCampi enables and which ones ControllaDati
''' treats as mandatory, and ControllaDati looks codes up in database tables through the shared Base
''' connection. Both OK and the Yes answer on cancel run Salva only after ControllaDati returns
''' True. Help buttons open frmRicerca and read the chosen code back from RisultatoRicerca or
''' RisultatoRicerca1.
''' </summary>
Public Class frmINTRA1Bis
    ''' <summary>
    ''' Set from Rigo's bModifica flag, and cleared again by Rigo when the row is a counterpart-only
    ''' one (CliFor True).
    ''' </summary>
    Private Modifica As Boolean = False
    ''' <summary>
    ''' Prepares the form before it is shown. With bModifica False nothing happens here, so Load
    ''' later fills the combo and copies the type from frmModello. With bModifica True the state and
    ''' VAT code come from Dato(2) and Dato(3), and fields 4 to 15 are filled only when CliFor is
    ''' False. The combo is filled here so that Load sees a non-empty list and keeps the type
    ''' restored from Dato(16).
    ''' </summary>
    Sub Rigo(ByVal bModifica As Boolean, ByVal CliFor As Boolean, ByVal Ft As Boolean)
        Modifica = bModifica
        If Modifica Then
            txtDato2.Text = Dato(2)
            txtDato3.Text = Dato(3)

            If Not CliFor Then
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
            Else
                ' A counterpart-only row leaves the form flagged as not editing, even though the
                ' state and VAT code were already loaded above.
                Modifica = False
            End If
            ' These item texts must match the Case labels in AbilitaCampi and the literals
            ' compared in ControllaDati exactly. If one wording changes without the others, the
            ' rules tied to that type silently stop applying.
            cmbTipoCompilazione.Properties.Items.AddRange(New Object() {"Nessun controllo", "Trimestrale", "Mensile per opzione", "Mensile minore 20 milioni di euro", "Mensile maggiore 20 milioni di euro", "Mensile solo dati statistici minore 20 milioni di euro", "Mensile solo dati statistici maggiore 20 milioni di euro"})

            ' An empty Dato(16) falls back to the type currently selected on frmModello.
            If Dato(16) <> "" Then
                cmbTipoCompilazione.Text = Dato(16)
            Else
                cmbTipoCompilazione.Text = frmModello.cmbTipoCompilazione.Text
            End If


            ' Fills txtDenominazione from the counterpart registry for the loaded state and VAT
            ' code, and warns if the VAT code fails the format check.
            Denominazione_CLIFOR()
        End If
    End Sub

    ''' <summary>
    ''' The form stays open when validation fails, with focus left on the field that ControllaDati
    ''' flagged.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        If ControllaDati() Then
            Salva()
            Me.Close()
            Me.Dispose()
        End If
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Yes behaves like OK, No discards the row, and Cancel answers only the message box.
        Select Case MsgBox("Salvare prima di uscire?", MsgBoxStyle.Question + MsgBoxStyle.YesNoCancel, Me.Text)
            Case MsgBoxResult.No
                ' Clearing Dato(1) removes any saved flag, so the caller can tell that no row was
                ' confirmed. Salva is the only code here that sets it to "1".
                Dato(1) = ""
                Me.Close()
                Me.Dispose()
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Case MsgBoxResult.Yes
                If ControllaDati() Then
                    Salva()
                    Me.Close()
                    Me.Dispose()
                End If
            ' Cancel on the message box also sets DialogResult, which ends a modally shown form
            ' with Cancel. Unlike No, it leaves Dato(1) as it was.
            Case Else
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End Select
    End Sub
    ''' <summary>
    ''' Writes every field back into Dato whether or not the current compilation type has it
    ''' enabled, so disabled fields pass on whatever text they still hold. SalvaCliFor receives the
    ''' state, VAT code and name, so the counterpart data is stored along with the row. Setting
    ''' DialogResult to OK is what tells a ShowDialog caller that the row was accepted.
    ''' </summary>
    Private Sub Salva()
        ' Marker read by the caller: "1" means a row was confirmed, and the No branch of
        ' cmdCancel_Click clears it.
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
        Dato(16) = cmbTipoCompilazione.Text
        SalvaCliFor(Dato(2), Dato(3), txtDenominazione.Text)

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' One handler serves ten help buttons and tells them apart by control Name, so renaming a
    ''' button in the designer makes its case unreachable. Each case opens frmRicerca on a lookup
    ''' table, waits modally, then reads the choice from RisultatoRicerca. A non-empty result fills
    ''' the field and moves focus to the next one, while an empty result returns focus to the same
    ''' field.
    ''' </summary>
    Private Sub cmdHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHelp5.Click, cmdHelp15.Click, cmdHelp14.Click, cmdHelp13.Click, cmdHelp12.Click, cmdHelp11.Click, cmdHelp7.Click, cmdHelp6.Click, cmdHelp3.Click, cmdHelp2.Click
        Dim NomeButton As String, frmR As frmRicerca
        NomeButton = CType(sender, Button).Name
        Select Case NomeButton
            Case "cmdHelp2"
                frmR = New frmRicerca
                frmR.CortruisciRicerca("STATO", "")
                frmR.ShowDialog()
                If RisultatoRicerca <> "" Then
                    txtDato2.Text = RisultatoRicerca
                    txtDato3.Focus()
                Else
                    txtDato2.Focus()
                End If
            ' The counterpart search returns two values at once: the state in RisultatoRicerca and
            ' the VAT code in RisultatoRicerca1. It overwrites both txtDato2 and txtDato3, then
            ' refreshes the name.
            Case "cmdHelp3"
                frmR = New frmRicerca
                frmR.CortruisciRicerca("ANA_CLI_FOR", "")
                frmR.ShowDialog()
                If RisultatoRicerca <> "" Then
                    txtDato2.Text = RisultatoRicerca
                    txtDato3.Text = RisultatoRicerca1
                    Denominazione_CLIFOR()
                    txtDato4.Focus()
                Else
                    txtDato3.Focus()
                End If
            Case "cmdHelp5"
                frmR = New frmRicerca
                frmR.CortruisciRicerca("NATURA_TRANS_A", "")
                frmR.ShowDialog()
                If RisultatoRicerca <> "" Then
                    txtDato5.Text = RisultatoRicerca
                    txtDato6.Focus()
                Else
                    txtDato5.Focus()
                End If
            ' The search is filtered by the current txtDato5 code, and the chosen B code is read
            ' from RisultatoRicerca1 rather than RisultatoRicerca. ControllaDati later checks the
            ' same A/B pair in NATURA_TRANS_B.
            Case "cmdHelp6"
                frmR = New frmRicerca
                frmR.CortruisciRicerca("NATURA_TRANS_B", txtDato5.Text)
                frmR.ShowDialog()
                If RisultatoRicerca1 <> "" Then
                    txtDato6.Text = RisultatoRicerca1
                    txtDato7.Focus()
                Else
                    txtDato6.Focus()
                End If
            Case "cmdHelp7"
                frmR = New frmRicerca
                frmR.CortruisciRicerca("NOMENCLATURA_COMBINATA", "")
                frmR.ShowDialog()
                If RisultatoRicerca <> "" Then
                    txtDato7.Text = RisultatoRicerca
                    txtDato8.Focus()
                Else
                    txtDato7.Focus()
                End If
            Case "cmdHelp11"
                frmR = New frmRicerca
                frmR.CortruisciRicerca("COND_CONS", "")
                frmR.ShowDialog()
                If RisultatoRicerca <> "" Then
                    txtDato11.Text = RisultatoRicerca
                    txtDato12.Focus()
                Else
                    txtDato11.Focus()
                End If
            Case "cmdHelp12"
                frmR = New frmRicerca
                frmR.CortruisciRicerca("MODO_TRASP", "")
                frmR.ShowDialog()
                If RisultatoRicerca <> "" Then
                    txtDato12.Text = RisultatoRicerca
                    txtDato13.Focus()
                Else
                    txtDato12.Focus()
                End If
            Case "cmdHelp13"
                frmR = New frmRicerca
                frmR.CortruisciRicerca("STATO", "")
                frmR.ShowDialog()
                If RisultatoRicerca <> "" Then
                    txtDato13.Text = RisultatoRicerca
                    txtDato14.Focus()
                Else
                    txtDato13.Focus()
                End If
            Case "cmdHelp14"
                frmR = New frmRicerca
                frmR.CortruisciRicerca("PROVINCE", "")
                frmR.ShowDialog()
                If RisultatoRicerca <> "" Then
                    txtDato14.Text = RisultatoRicerca
                    txtDato15.Focus()
                Else
                    txtDato14.Focus()
                End If
            ' This is the last field on the form, so focus stays on txtDato15 whether or not a
            ' value was chosen.
            Case "cmdHelp15"
                frmR = New frmRicerca
                frmR.CortruisciRicerca("STATO", "")
                frmR.ShowDialog()
                If RisultatoRicerca <> "" Then
                    txtDato15.Text = RisultatoRicerca
                End If
                txtDato15.Focus()

        End Select
    End Sub
    ''' <summary>
    ''' Runs the checks in field order and stops at the first failure: it shows a message, puts
    ''' focus on the offending field and returns False. Fields 2 to 12 are checked only while
    ''' enabled, so AbilitaCampi decides which of their rules apply, while fields 13 to 15 are
    ''' checked whatever their state. Mandatory rules depend on the compilation type text, and any
    ''' non-empty code must exist in its lookup table. Returns True when every check passes.
    ''' </summary>
    Private Function ControllaDati() As Boolean
        ' Runtime errors, such as CDbl on non-numeric text, jump to errHandler; see there for how
        ' execution continues.
        On Error GoTo errHandler

        ' One Recordset is reused for every lookup, so each branch closes it before the next Open
        ' or before leaving the function.
        Dim Rec As New ADODB.Recordset
        ControllaDati = True

        If txtDato2.Enabled Then
            If Trim(txtDato2.Text) = "" Then
                MsgBox("Campo 'Stato' obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")
                txtDato2.Focus()
                ControllaDati = False
                Exit Function
            Else
                ' The state must exist as a CODICE in STATO. The typed text goes through FmtSQLPar
                ' before it is placed inside the quoted literal.
                Rec.Open("SELECT CODICE FROM STATO WHERE CODICE='" & FmtSQLPar(txtDato2.Text) & "'", Base, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                If Rec.EOF Then
                    MsgBox("Campo 'Stato' inesistente in archivio.", MsgBoxStyle.Exclamation, "Controllo")
                    Rec.Close()
                    txtDato2.Focus()
                    ControllaDati = False
                    Exit Function
                Else
                    Rec.Close()
                End If
            End If
        End If


        If txtDato3.Enabled Then
            If Trim(txtDato3.Text) = "" Then
                MsgBox("Campo 'Codice IVA' obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")
                txtDato3.Focus()
                ControllaDati = False
                Exit Function
            End If
        End If

        ' The format check is only a warning, and answering Yes accepts the VAT code as it is.
        ' DefaultButton2 makes No the default answer, so pressing Enter rejects the code.
        If txtDato2.Enabled And txtDato3.Enabled Then
            If ControlloCodiceIVAEuropeo(txtDato2.Text, txtDato3.Text) = False Then
                If MsgBox("Codice IVA formalmente errato. Continuare?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Controllo Partita IVA Europeo") = MsgBoxResult.No Then
                    txtDato3.Focus()
                    ControllaDati = False
                    Exit Function
                End If
            End If
        End If

        If txtDato4.Enabled Then
            ' The amount counts as missing when it converts to zero, for example "0".
            If CDbl(txtDato4.Text) = 0 Then
                MsgBox("Campo 'Ammontare delle operazioni in euro' obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")
                txtDato4.Focus()
                ControllaDati = False
                Exit Function
            End If
        End If

        ' The Natura A code is mandatory only in the two statistical-only monthly types. In other
        ' types an empty code is allowed, but a filled one must still exist in NATURA_TRANS_A.
        If txtDato5.Enabled Then
            If cmbTipoCompilazione.Text = "Mensile solo dati statistici minore 20 milioni di euro" Then
                If Trim(txtDato5.Text) = "" Then
                    MsgBox("Campo 'Natura Trans.' obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")
                    txtDato5.Focus()
                    ControllaDati = False
                    Exit Function
                End If
            ElseIf cmbTipoCompilazione.Text = "Mensile solo dati statistici maggiore 20 milioni di euro" Then
                If Trim(txtDato5.Text) = "" Then
                    MsgBox("Campo 'Natura Trans.' obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")
                    txtDato5.Focus()
                    ControllaDati = False
                    Exit Function
                End If
            End If

            If Trim(txtDato5.Text) <> "" Then
                Rec.Open("SELECT CODICE FROM NATURA_TRANS_A WHERE CODICE='" & FmtSQLPar(txtDato5.Text) & "'", Base, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                If Rec.EOF Then
                    MsgBox("Campo 'Natura Trans A.' inesistente in archivio.", MsgBoxStyle.Exclamation, "Controllo")
                    Rec.Close()
                    txtDato5.Focus()
                    ControllaDati = False
                    Exit Function
                Else
                    Rec.Close()
                End If
            End If

            ' Natura B is checked as a pair with the current A code, so a B that exists only under
            ' a different A is rejected. This runs whenever field 5 is enabled, independently of
            ' txtDato6's own enabled state.
            If Trim(txtDato6.Text) <> "" Then
                Rec.Open("SELECT * FROM NATURA_TRANS_B WHERE CODICE_A='" & FmtSQLPar(txtDato5.Text) & "' AND CODICE_B='" & FmtSQLPar(txtDato6.Text) & "'", Base, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                If Rec.EOF Then
                    MsgBox("Campo 'Natura Trans B.' inesistente in archivio.", MsgBoxStyle.Exclamation, "Controllo")
                    Rec.Close()
                    txtDato6.Focus()
                    ControllaDati = False
                    Exit Function
                Else
                    Rec.Close()
                End If
            End If

        End If

        If txtDato7.Enabled Then
            If cmbTipoCompilazione.Text = "Mensile solo dati statistici minore 20 milioni di euro" Then
                If Trim(txtDato7.Text) = "" Then
                    MsgBox("Campo 'Nomenclatura combinata' obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")
                    txtDato7.Focus()
                    ControllaDati = False
                    Exit Function
                End If
            ElseIf cmbTipoCompilazione.Text = "Mensile solo dati statistici maggiore 20 milioni di euro" Then
                If Trim(txtDato7.Text) = "" Then
                    MsgBox("Campo 'Nomenclatura combinata' obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")
                    txtDato7.Focus()
                    ControllaDati = False
                    Exit Function
                End If
            End If

            ' A nomenclature code, when given, must exist in NOMENCLATURA_COMBINATA. Like field 5,
            ' it is mandatory only in the two statistical-only types.
            If Trim(txtDato7.Text) <> "" Then
                Rec.Open("SELECT CODICE FROM NOMENCLATURA_COMBINATA WHERE CODICE='" & FmtSQLPar(txtDato7.Text) & "'", Base, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                If Rec.EOF Then
                    MsgBox("Campo 'Nomenclatura combinata' inesistente in archivio.", MsgBoxStyle.Exclamation, "Controllo")
                    Rec.Close()
                    txtDato7.Focus()
                    ControllaDati = False
                    Exit Function
                Else
                    Rec.Close()
                End If
            End If
        End If


        If txtDato11.Enabled Then
            ' Delivery terms are mandatory only in the statistical-only type above 20 million. The
            ' lookup below matches the entered code against the CODICEA column.
            If cmbTipoCompilazione.Text = "Mensile solo dati statistici maggiore 20 milioni di euro" Then
                If Trim(txtDato11.Text) = "" Then
                    MsgBox("Campo 'Cond. Cons.' obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")
                    txtDato11.Focus()
                    ControllaDati = False
                    Exit Function
                End If
            End If

            If Trim(txtDato11.Text) <> "" Then
                Rec.Open("SELECT CODICE FROM COND_CONS WHERE CODICEA='" & FmtSQLPar(txtDato11.Text) & "'", Base, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                If Rec.EOF Then
                    MsgBox("Campo 'Cond. Cons.' inesistente in archivio.", MsgBoxStyle.Exclamation, "Controllo")
                    Rec.Close()
                    txtDato11.Focus()
                    ControllaDati = False
                    Exit Function
                Else
                    Rec.Close()
                End If
            End If
        End If

        If txtDato12.Enabled Then
            If cmbTipoCompilazione.Text = "Mensile solo dati statistici maggiore 20 milioni di euro" Then
                ' Transport mode is handled as a number: a value that converts to zero counts as
                ' empty, so "0" is treated like no entry and also skips the lookup below.
                If CDbl(txtDato12.Text) = 0 Then
                    MsgBox("Campo 'Modo di trasporto' obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")
                    txtDato12.Focus()
                    ControllaDati = False
                    Exit Function
                End If
            End If

            If CDbl(txtDato12.Text) <> 0 Then
                Rec.Open("SELECT CODICE FROM MODO_TRASP WHERE CODICE='" & FmtSQLPar(txtDato12.Text) & "'", Base, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                If Rec.EOF Then
                    MsgBox("Campo 'Modo Trasp.' inesistente in archivio.", MsgBoxStyle.Exclamation, "Controllo")
                    Rec.Close()
                    txtDato12.Focus()
                    ControllaDati = False
                    Exit Function
                Else
                    Rec.Close()
                End If
            End If
        End If


        ' Fields 13 to 15 have no Enabled guard. Their mandatory rule comes only from the two
        ' statistical-only types, and any non-empty value is looked up even when the field is
        ' disabled in the current type.
        If cmbTipoCompilazione.Text = "Mensile solo dati statistici minore 20 milioni di euro" Then
            If Trim(txtDato13.Text) = "" Then
                MsgBox("Campo 'Paese di destinazione' obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")
                txtDato13.Focus()
                ControllaDati = False
                Exit Function
            End If
        End If

        If cmbTipoCompilazione.Text = "Mensile solo dati statistici maggiore 20 milioni di euro" Then
            If Trim(txtDato13.Text) = "" Then
                MsgBox("Campo 'Paese di destinazione' obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")
                txtDato13.Focus()
                ControllaDati = False
                Exit Function
            End If
        End If

        If Trim(txtDato13.Text) <> "" Then
            ' The destination country is validated against the same STATO table used for field 2.
            Rec.Open("SELECT CODICE FROM STATO WHERE CODICE='" & FmtSQLPar(txtDato13.Text) & "'", Base, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If Rec.EOF Then
                MsgBox("Campo 'Paese di destinazione' inesistente in archivio.", MsgBoxStyle.Exclamation, "Controllo")
                Rec.Close()
                txtDato13.Focus()
                ControllaDati = False
                Exit Function
            Else
                Rec.Close()
            End If
        End If

        If cmbTipoCompilazione.Text = "Mensile solo dati statistici minore 20 milioni di euro" Then
            If Trim(txtDato14.Text) = "" Then
                MsgBox("Campo 'Provincia di origine' obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")
                txtDato14.Focus()
                ControllaDati = False
                Exit Function
            End If
        End If

        If cmbTipoCompilazione.Text = "Mensile solo dati statistici maggiore 20 milioni di euro" Then
            If Trim(txtDato14.Text) = "" Then
                MsgBox("Campo 'Provincia di origine' obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")
                txtDato14.Focus()
                ControllaDati = False
                Exit Function
            End If
        End If

        If Trim(txtDato14.Text) <> "" Then
            Rec.Open("SELECT CODICE FROM PROVINCE WHERE CODICE='" & FmtSQLPar(txtDato14.Text) & "'", Base, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If Rec.EOF Then
                MsgBox("Campo 'Provincia di origine' inesistente in archivio.", MsgBoxStyle.Exclamation, "Controllo")
                Rec.Close()
                txtDato14.Focus()
                ControllaDati = False
                Exit Function
            Else
                Rec.Close()
            End If
        End If


        If cmbTipoCompilazione.Text = "Mensile solo dati statistici minore 20 milioni di euro" Then
            If Trim(txtDato15.Text) = "" Then
                MsgBox("Campo 'Paese di origine obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")
                txtDato15.Focus()
                ControllaDati = False
                Exit Function
            End If
        End If

        If cmbTipoCompilazione.Text = "Mensile solo dati statistici maggiore 20 milioni di euro" Then
            If Trim(txtDato15.Text) = "" Then
                MsgBox("Campo 'Paese di origine obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")
                txtDato15.Focus()
                ControllaDati = False
                Exit Function
            End If
        End If

        ' The country of origin also has to exist in STATO.
        If Trim(txtDato15.Text) <> "" Then
            Rec.Open("SELECT CODICE FROM STATO WHERE CODICE='" & FmtSQLPar(txtDato15.Text) & "'", Base, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If Rec.EOF Then
                MsgBox("Campo 'Paese di origine inesistente in archivio.", MsgBoxStyle.Exclamation, "Controllo")
                Rec.Close()
                txtDato15.Focus()
                ControllaDati = False
                Exit Function
            Else
                Rec.Close()
            End If
        End If



        ' Reached only when no check failed, so the function returns the True set at the start.
        Exit Function

errHandler:
        ' GestioneERRORE decides the outcome. Any answer other than "N" resumes at the statement
        ' after the failing one, and validation continues. On "N" the function exits returning
        ' True, because every False assignment above is immediately followed by Exit Function.
        If GestioneERRORE(Err.Number, Err.Description, Text & " ControllaDati", False) <> "N" Then Resume Next
        Exit Function
    End Function
    ''' <summary>
    ''' Key filter for numeric entry. A typed period is replaced by a comma, and a minus sign is
    ''' swallowed by turning it into a null character, so negative values cannot be typed.
    ''' </summary>
    Private Sub txtDato_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = "." Then
            e.KeyChar = ","
        End If
        If e.KeyChar = "-" Then
            e.KeyChar = vbNullChar
        End If
    End Sub
    ''' <summary>
    ''' Runs when the state or VAT code field loses focus, and is also called from Rigo and from the
    ''' counterpart search. It does nothing until both fields are non-empty, then looks the pair up
    ''' in ANA_CLI_FOR and copies DENOMINAZIONE into txtDenominazione. When no row matches or the
    ''' name is NULL, the existing name text is kept, so a name typed by hand is not wiped.
    ''' </summary>
    Private Sub Denominazione_CLIFOR() Handles txtDato2.LostFocus, txtDato3.LostFocus
        On Error GoTo chestione
        Dim Rec As New ADODB.Recordset
        If Trim(txtDato2.Text) <> "" And Trim(txtDato3.Text) <> "" Then
            Rec.Open("SELECT DENOMINAZIONE FROM [ANA_CLI_FOR] WHERE CODICESTATO='" & FmtSQLPar(txtDato2.Text) & "' AND CODICEIVA='" & FmtSQLPar(txtDato3.Text) & "'", Base, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If Not Rec.EOF Then
                If Not IsDBNull(Rec("DENOMINAZIONE").Value) Then txtDenominazione.Text = Rec("DENOMINAZIONE").Value
            End If
            Rec.Close()

            ' Unlike ControllaDati, this format check only informs and cannot block. Leaving
            ' either field with an invalid pair repeats the warning.
            If ControlloCodiceIVAEuropeo(txtDato2.Text, txtDato3.Text) = False Then
                MsgBox("Codice IVA formalmente errato.", MsgBoxStyle.Exclamation, "Controllo Partita IVA Europeo")
            End If
        End If
        Exit Sub
chestione:
        ' Same recovery rule as in ControllaDati: any answer other than "N" resumes after the
        ' failing statement, and otherwise the sub ends.
        If GestioneERRORE(Err.Number, Err.Description, Text & " Denominazione_CLIFOR", False) <> "N" Then Resume Next
    End Sub



    ''' <summary>
    ''' Checks the state and VAT code through the ControlloVat component. A False result with an
    ''' empty RestituisciErrorePIVA means the code itself was judged wrong. A non-empty text is an
    ''' error reported by the check, and it is shown as a critical message instead.
    ''' </summary>
    Private Sub cmdControlloVAT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdControlloVAT.Click
        Dim objControlloVat As New clsControlloVAT2023.ControlloVat

        Cursor = Cursors.WaitCursor

        If Trim(txtDato2.Text) <> "" And Trim(txtDato3.Text) <> "" Then
            If objControlloVat.ControlloPartitaIVA(txtDato2.Text, txtDato3.Text) = True Then
                MsgBox("Codice IVA Corretto.", MsgBoxStyle.Information, "Controllo Partita IVA Europeo")
            Else
                If Len(objControlloVat.RestituisciErrorePIVA) = 0 Then
                    MsgBox("Codice IVA errato.", MsgBoxStyle.Exclamation, "Controllo Partita IVA Europeo")
                Else
                    ' The wait cursor is reset before the critical message so it is not shown
                    ' while the message waits. The reset at the end covers every other path.
                    Cursor = Cursors.Default
                    MsgBox(objControlloVat.RestituisciErrorePIVA, MsgBoxStyle.Critical, "Controllo Partita IVA Europeo")
                End If
            End If
        Else
            MsgBox("Dati insufficienti per fare il controllo del codice iva.", MsgBoxStyle.Exclamation, "Controllo Partita IVA Europeo")
            ' Focus is set on txtDato3 first and on txtDato2 second, so when both are empty the
            ' later call wins and the user lands on txtDato2.
            If Trim(txtDato3.Text) = "" Then txtDato3.Focus()
            If Trim(txtDato2.Text) = "" Then txtDato2.Focus()
        End If

        Cursor = Cursors.Default
    End Sub

    Private Sub frmINTRA1Bis_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' When editing, Rigo has already filled the combo. Load fills it and copies the type from
        ' frmModello only when the combo is still empty.
        If cmbTipoCompilazione.Properties.Items.Count = 0 Then
            cmbTipoCompilazione.Properties.Items.AddRange(New Object() {"Nessun controllo", "Trimestrale", "Mensile per opzione", "Mensile minore 20 milioni di euro", "Mensile maggiore 20 milioni di euro", "Mensile solo dati statistici minore 20 milioni di euro", "Mensile solo dati statistici maggiore 20 milioni di euro"})
            cmbTipoCompilazione.Text = frmModello.cmbTipoCompilazione.Text
        End If
    End Sub

    ''' <summary>
    ''' Enables or disables each field and its help button for the selected compilation type.
    ''' ControllaDati skips disabled fields 2 to 12, so this also decides which of their checks run.
    ''' "Nessun controllo" enables everything. Trimestrale and the three ordinary monthly types
    ''' enable state, VAT code, name, amount, Natura and nomenclature, and disable 8 to 15. The two
    ''' statistical-only types disable state, VAT code and amount. Text that matches no case leaves
    ''' every control as it was.
    ''' </summary>
    Private Sub AbilitaCampi()
        Select Case cmbTipoCompilazione.Text
            Case "Nessun controllo"
                txtDato2.Enabled = True
                cmdHelp2.Enabled = True
                txtDato3.Enabled = True
                cmdHelp3.Enabled = True
                txtDenominazione.Enabled = True
                txtDato4.Enabled = True
                txtDato5.Enabled = True
                cmdHelp5.Enabled = True
                txtDato6.Enabled = True
                cmdHelp6.Enabled = True
                txtDato7.Enabled = True
                cmdHelp7.Enabled = True
                txtDato8.Enabled = True
                txtDato9.Enabled = True
                txtDato10.Enabled = True
                txtDato11.Enabled = True
                cmdHelp11.Enabled = True
                txtDato12.Enabled = True
                cmdHelp12.Enabled = True
                txtDato13.Enabled = True
                cmdHelp13.Enabled = True
                txtDato14.Enabled = True
                cmdHelp14.Enabled = True
                txtDato15.Enabled = True
                cmdHelp15.Enabled = True
            Case "Trimestrale"
                txtDato2.Enabled = True
                cmdHelp2.Enabled = True
                txtDato3.Enabled = True
                cmdHelp3.Enabled = True
                txtDenominazione.Enabled = True
                txtDato4.Enabled = True
                txtDato5.Enabled = True
                cmdHelp5.Enabled = True
                txtDato6.Enabled = True
                cmdHelp6.Enabled = True
                txtDato7.Enabled = True
                cmdHelp7.Enabled = True
                txtDato8.Enabled = False
                txtDato9.Enabled = False
                txtDato10.Enabled = False
                txtDato11.Enabled = False
                cmdHelp11.Enabled = False
                txtDato12.Enabled = False
                cmdHelp12.Enabled = False
                txtDato13.Enabled = False
                cmdHelp13.Enabled = False
                txtDato14.Enabled = False
                cmdHelp14.Enabled = False
                txtDato15.Enabled = False
                cmdHelp15.Enabled = False
            Case "Mensile per opzione"
                txtDato2.Enabled = True
                cmdHelp2.Enabled = True
                txtDato3.Enabled = True
                cmdHelp3.Enabled = True
                txtDenominazione.Enabled = True
                txtDato4.Enabled = True
                txtDato5.Enabled = True
                cmdHelp5.Enabled = True
                txtDato6.Enabled = True
                cmdHelp6.Enabled = True
                txtDato7.Enabled = True
                cmdHelp7.Enabled = True
                txtDato8.Enabled = False
                txtDato9.Enabled = False
                txtDato10.Enabled = False
                txtDato11.Enabled = False
                cmdHelp11.Enabled = False
                txtDato12.Enabled = False
                cmdHelp12.Enabled = False
                txtDato13.Enabled = False
                cmdHelp13.Enabled = False
                txtDato14.Enabled = False
                cmdHelp14.Enabled = False
                txtDato15.Enabled = False
                cmdHelp15.Enabled = False
            ' This case does not set txtDato6 or cmdHelp6, so Natura B keeps whatever enabled
            ' state the previous type left.
            Case "Mensile minore 20 milioni di euro"
                txtDato2.Enabled = True
                cmdHelp2.Enabled = True
                txtDato3.Enabled = True
                cmdHelp3.Enabled = True
                txtDenominazione.Enabled = True
                txtDato4.Enabled = True
                txtDato5.Enabled = True
                cmdHelp5.Enabled = True
                txtDato7.Enabled = True
                cmdHelp7.Enabled = True
                txtDato8.Enabled = False
                txtDato9.Enabled = False
                txtDato10.Enabled = False
                txtDato11.Enabled = False
                cmdHelp11.Enabled = False
                txtDato12.Enabled = False
                cmdHelp12.Enabled = False
                txtDato13.Enabled = False
                cmdHelp13.Enabled = False
                txtDato14.Enabled = False
                cmdHelp14.Enabled = False
                txtDato15.Enabled = False
                cmdHelp15.Enabled = False
            Case "Mensile maggiore 20 milioni di euro"

                txtDato2.Enabled = True
                cmdHelp2.Enabled = True
                txtDato3.Enabled = True
                cmdHelp3.Enabled = True
                txtDenominazione.Enabled = True
                txtDato4.Enabled = True
                txtDato5.Enabled = True
                cmdHelp5.Enabled = True
                txtDato6.Enabled = True
                cmdHelp6.Enabled = True
                txtDato7.Enabled = True
                cmdHelp7.Enabled = True
                txtDato8.Enabled = False
                txtDato9.Enabled = False
                txtDato10.Enabled = False
                txtDato11.Enabled = False
                cmdHelp11.Enabled = False
                txtDato12.Enabled = False
                cmdHelp12.Enabled = False
                txtDato13.Enabled = False
                cmdHelp13.Enabled = False
                txtDato14.Enabled = False
                cmdHelp14.Enabled = False
                txtDato15.Enabled = False
                cmdHelp15.Enabled = False
            ' In the statistical-only type below 20 million, the name stays enabled while state,
            ' VAT code and amount are off. Delivery terms and transport mode (11 and 12) stay
            ' disabled, so their checks are skipped.
            Case "Mensile solo dati statistici minore 20 milioni di euro"
                txtDato2.Enabled = False
                cmdHelp2.Enabled = False
                txtDato3.Enabled = False
                cmdHelp3.Enabled = False
                txtDenominazione.Enabled = True
                txtDato4.Enabled = False
                txtDato5.Enabled = True
                cmdHelp5.Enabled = True
                txtDato6.Enabled = True
                cmdHelp6.Enabled = True
                txtDato7.Enabled = True
                cmdHelp7.Enabled = True
                txtDato8.Enabled = True
                txtDato9.Enabled = True
                txtDato10.Enabled = True
                txtDato11.Enabled = False
                cmdHelp11.Enabled = False
                txtDato12.Enabled = False
                cmdHelp12.Enabled = False
                txtDato13.Enabled = True
                cmdHelp13.Enabled = True
                txtDato14.Enabled = True
                cmdHelp14.Enabled = True
                txtDato15.Enabled = True
                cmdHelp15.Enabled = True

            ' Above 20 million, every field from 5 to 15 is enabled, which fits ControllaDati
            ' making 11 and 12 mandatory only for this type. The name is disabled here.
            Case "Mensile solo dati statistici maggiore 20 milioni di euro"
                txtDato2.Enabled = False
                cmdHelp2.Enabled = False
                txtDato3.Enabled = False
                cmdHelp3.Enabled = False
                txtDenominazione.Enabled = False
                txtDato4.Enabled = False
                txtDato5.Enabled = True
                cmdHelp5.Enabled = True
                txtDato6.Enabled = True
                cmdHelp6.Enabled = True
                txtDato7.Enabled = True
                cmdHelp7.Enabled = True
                txtDato8.Enabled = True
                txtDato9.Enabled = True
                txtDato10.Enabled = True
                txtDato11.Enabled = True
                cmdHelp11.Enabled = True
                txtDato12.Enabled = True
                cmdHelp12.Enabled = True
                txtDato13.Enabled = True
                cmdHelp13.Enabled = True
                txtDato14.Enabled = True
                cmdHelp14.Enabled = True
                txtDato15.Enabled = True
                cmdHelp15.Enabled = True

        End Select
    End Sub

    ''' <summary>
    ''' This is the only caller of AbilitaCampi in the class, so field enabling follows the combo's
    ''' selection-change event.
    ''' </summary>
    Private Sub cmbTipoCompilazione_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbTipoCompilazione.SelectedIndexChanged
        AbilitaCampi()
    End Sub
End Class
