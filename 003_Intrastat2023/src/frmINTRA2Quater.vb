''' <summary>
''' A dialog that edits one row of INTRA 2 quater data kept in the shared Dato array, slots 1 to 11.
''' Rigo must be called before the form is shown, because it copies Dato into the controls, either
''' fully or partly depending on its flags. OK, or Yes on the cancel prompt, runs ControllaDati
''' first. ControllaDati checks the fields against the STATO and PAESI_INTERNAZIONALI tables through
''' Base and runs the VAT-code check. Salva then writes the controls back into Dato, sets slot 1 to
''' "1", hands the customer/supplier data to SalvaCliFor and sets DialogResult to OK. The help
''' buttons open frmRicerca and fill fields from RisultatoRicerca.
''' </summary>
Public Class frmINTRA2Quater
    Private Modifica As Boolean = False

    ''' <summary>
    ''' With bModifica False nothing is loaded. With CliFor True only state and VAT code (Dato 2 and
    ''' 3) are loaded, and Ft True adds Dato 6 and 7. Either flag resets Modifica to False, so
    ''' Modifica stays True only when bModifica is True and both flags are False.
    ''' </summary>
    Public Sub Rigo(ByVal bModifica As Boolean, ByVal CliFor As Boolean, ByVal Ft As Boolean)
        'Mantiene l'indicazione che eventualmente si è in modifica, il codice lo forza a false se non è in modifica.

        Modifica = bModifica
        If Modifica = True Then
            'Finestra in modifica inizializza i dati in base ai dati del rigo da modificare.
            'Riempie le textbox.

            Me.txtDato2.Text = Dato(2)
            Me.txtDato3.Text = Dato(3)

            ' With CliFor False the whole row is loaded. The currency amount box is enabled only
            ' for the states listed in AbilitaCampoImportoInValuta.
            If CliFor = False Then
                Me.txtDato4.Text = Dato(4)
                Me.txtDato5.Text = Dato(5)
                Me.txtDato6.Text = Dato(6)
                'Gestione della data
                If IsDate(Dato(7)) = True Then
                    Me.dtpDato7.Text = Format(CDate(Dato(7)), "dd/MM/yy")
                Else
                    Me.dtpDato7.Text = "01/01/23"
                End If
                Me.txtDato8.Text = Dato(8)
                Me.cmbDato9.Text = Dato(9)
                Me.cmbDato10.Text = Dato(10)
                Me.txtDato11.Text = Dato(11)
                'Gestione abilitazione campo multi valuta
                Me.txtDato5.Enabled = AbilitaCampoImportoInValuta(Me.txtDato2.Text)
            Else
                Modifica = False
            End If

            ' This block is independent of CliFor, so with both flags True the form gets the
            ' state, the VAT code, Dato 6 and the date.
            If Ft = True Then
                Me.txtDato6.Text = Dato(6)
                'Gestione della data
                If IsDate(Dato(7)) = True Then
                    Me.dtpDato7.Text = Format(CDate(Dato(7)), "dd/MM/yy")
                Else
                    Me.dtpDato7.Text = "01/01/23"
                End If
                Modifica = False
            End If
            ' Fills the name for the loaded state and VAT code and also runs the formal VAT
            ' warning.
            Denominazione_CLIFOR()
        End If
    End Sub

    ''' <summary>
    ''' The form closes only when validation passes. On failure ControllaDati has already shown a
    ''' message and focused the field.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOK.Click
        If ControllaDati() Then
            Salva()
            Me.Close()
            Me.Dispose()
        End If
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCancel.Click
        ' Yes behaves like OK. No empties Dato(1), the flag Salva sets to "1", and closes with
        ' Cancel. Any other answer only sets DialogResult to Cancel and leaves Dato untouched.
        Select Case MsgBox("Salvare prima di uscire?", MsgBoxStyle.YesNoCancel + MsgBoxStyle.Question, Me.Text)
            Case MsgBoxResult.Yes
                If ControllaDati() Then
                    Salva()
                    Me.Close()
                    Me.Dispose()
                End If
            Case MsgBoxResult.No
                Dato(1) = ""
                Me.Close()
                Me.Dispose()
                Me.DialogResult = DialogResult.Cancel
            Case Else
                Me.DialogResult = DialogResult.Cancel
        End Select
    End Sub

    ''' <summary>
    ''' Copies the controls into Dato in slot order, and Dato(1) = "1" marks the row as saved. The
    ''' date is kept only when the trimmed Dato(6) is not blank, so Dato(6) "  " gives Dato(7) "".
    ''' </summary>
    Private Sub Salva()
        Dato(1) = "1"
        Dato(2) = txtDato2.Text
        Dato(3) = txtDato3.Text
        Dato(4) = Me.txtDato4.Text
        Dato(5) = Me.txtDato5.Text
        Dato(6) = Trim(Me.txtDato6.Text)
        If Dato(6) <> "" Then
            If IsDate(Me.dtpDato7.Text) = True Then
                Dato(7) = Format(CDate(Me.dtpDato7.Text), "dd/MM/yy")
            Else
                Dato(7) = ""
            End If
        Else
            Dato(7) = ""
        End If
        Dato(8) = Me.txtDato8.Text
        Dato(9) = Me.cmbDato9.Text
        Dato(10) = Me.cmbDato10.Text
        Dato(11) = Me.txtDato11.Text

        ' Runs after the row is stored and passes the state, the VAT code and the name shown in
        ' txtDenominazione to SalvaCliFor.
        SalvaCliFor(Dato(2), Dato(3), Me.txtDenominazione.Text)
        Me.DialogResult = DialogResult.OK
    End Sub

    ''' <summary>
    ''' One handler serves four help buttons, chosen by button name. Each case opens frmRicerca
    ''' modally on a table and reads RisultatoRicerca once it closes, where an empty result means
    ''' nothing was picked. Focus moves on after a pick and stays on the field otherwise.
    ''' </summary>
    Private Sub cmdHelp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdHelp3.Click, cmdHelp2.Click, cmdHelp8.Click, cmdHelp11.Click
        Select Case CType(sender, Button).Name
            Case "cmdHelp2"
                Dim frmRic1 As New frmRicerca

                frmRic1.CortruisciRicerca("STATO", "")
                frmRic1.ShowDialog()

                If RisultatoRicerca <> "" Then
                    Me.txtDato2.Text = RisultatoRicerca
                    Me.txtDato3.Focus()
                Else
                    Me.txtDato2.Focus()
                End If

            Case "cmdHelp3"
                Dim frmRic1 As New frmRicerca

                ' A customer/supplier pick fills both the state (RisultatoRicerca) and the VAT
                ' code (RisultatoRicerca1), then refreshes the name from them.
                frmRic1.CortruisciRicerca("ANA_CLI_FOR", "")
                frmRic1.ShowDialog()

                If RisultatoRicerca <> "" Then
                    Me.txtDato2.Text = RisultatoRicerca
                    Me.txtDato3.Text = RisultatoRicerca1
                    Denominazione_CLIFOR()
                    Me.txtDato4.Focus()
                Else
                    Me.txtDato3.Focus()
                End If


            Case "cmdHelp8"
                Dim frmRic1 As New frmRicerca

                frmRic1.CortruisciRicerca("CODICE_SERVIZIO", "")
                frmRic1.ShowDialog()

                If RisultatoRicerca <> "" Then
                    ' A five-character service code gets a trailing zero, so 12345 becomes 123450.
                    ' Codes of any other length are copied unchanged.
                    If Len(RisultatoRicerca) = 5 Then
                        Me.txtDato8.Text = RisultatoRicerca & "0"
                    Else
                        Me.txtDato8.Text = RisultatoRicerca
                    End If
                    Me.cmbDato9.Focus()
                Else
                    Me.txtDato8.Focus()
                End If

            Case "cmdHelp11"
                Dim frmRic1 As New frmRicerca

                frmRic1.CortruisciRicerca("PAESI_INTERNAZIONALI", "")
                frmRic1.ShowDialog()

                If RisultatoRicerca <> "" Then
                    Me.txtDato11.Text = RisultatoRicerca
                    Me.txtDato11.Focus()
                Else
                    Me.txtDato11.Focus()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Checks the fields in screen order and stops at the first failure, after showing a message
    ''' and focusing that field. A runtime error, such as CDbl on a blank or non-numeric amount,
    ''' jumps to Errore and returns False.
    ''' </summary>
    Private Function ControllaDati() As Boolean
        'Controlla data entry.
        On Error GoTo Errore
        Dim temp_rec As New ADODB.Recordset
        Dim AnaCliFor As Boolean = False
        ControllaDati = True

        If Trim(txtDato2.Text) = "" Then
            'dato obbligatorio non valorizzato.
            MsgBox("Campo 'Stato' obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")
            txtDato2.Focus()
            ControllaDati = False
            Exit Function
        Else
            'Dati obbligatorio verificato se presente nella tabella.
            temp_rec.Open("SELECT CODICE FROM STATO WHERE CODICE='" & Replace(Me.txtDato2.Text, "'", "''") & "'", Base, 0, 1)
            If temp_rec.EOF = True Then
                MsgBox("Campo 'Stato' inesistente in archivio.", MsgBoxStyle.Exclamation, "Controllo")
                temp_rec.Close()
                txtDato2.Focus()
                ControllaDati = False
                Exit Function
            End If
            temp_rec.Close
        End If
        If Trim(Me.txtDato3.Text) = "" Then
            'dato obbligatorio non valorizzato.
            MsgBox("Campo 'Codice IVA' obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")
            txtDato3.Focus()
            ControllaDati = False
            Exit Function
        Else
            'Dati obbligatorio verificato se presente nella tabella.
            If ControlloCodiceIVAEuropeo(Me.txtDato2.Text, Me.txtDato3.Text) = False Then
                If MsgBox("Codice IVA formalmente errato. Continuare?", MsgBoxStyle.YesNo Or MsgBoxStyle.Exclamation Or MsgBoxStyle.DefaultButton2, "Controllo Partita IVA Europeo") = MsgBoxResult.No Then
                    txtDato3.Focus()
                    ControllaDati = False
                    Exit Function
                End If
            End If
        End If
        ' The euro amount must be nonzero. The currency amount is required only while txtDato5 is
        ' enabled, which means the state is one of those in AbilitaCampoImportoInValuta.
        If CDbl(Me.txtDato4.Text) = 0 Then
            'dato obbligatorio non valorizzato.
            MsgBox("Campo 'Ammontare delle operazioni in euro' obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")
            txtDato4.Focus()
            ControllaDati = False
            Exit Function
        Else
            'dato obbligatorio se importo in euro non zero.
            If Me.txtDato5.Enabled = True Then
                If Me.txtDato4.Text <> 0 Then
                    'Il campo ammontare delle operazioni in valuta è valorizzato.
                    If CDbl(Me.txtDato5.Text) = 0 Then
                        'Il campo ammontare delle operazioni in valuta è vuoto o zero.
                        'Allora è obbligatorio impostare il valore.
                        MsgBox("Campo 'Ammontare delle operazioni in valuta' obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")
                        txtDato5.Focus()
                        ControllaDati = False
                        Exit Function
                    End If
                End If
            End If
        End If
        ' The date is optional, but when filled it must parse as a date.
        If Trim(Me.dtpDato7.Text) <> "" Then
            If IsDate(Me.dtpDato7.Text) = False Then
                MsgBox("Formato data errato. Formato corretto 'gg/mm/aa'", MsgBoxStyle.Exclamation, "Controllo")
                dtpDato7.Focus()
                ControllaDati = False
                Exit Function
            End If
        End If
        If Trim(Me.txtDato8.Text) = "" Then
            'dato obbligatorio non valorizzato.
            MsgBox("Campo 'Codice servizio' obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")
            txtDato8.Focus()
            ControllaDati = False
            Exit Function
        End If
        ' The payment country is optional, but when given it must exist in PAESI_INTERNAZIONALI.
        If Trim(Me.txtDato11.Text) <> "" Then
            'Dati obbligatorio verificato se presente nella tabella.
            temp_rec.Open("SELECT CODICE FROM PAESI_INTERNAZIONALI WHERE CODICE='" & Replace(Me.txtDato11.Text, "'", "''") & "'", Base, 0, 1)
            If temp_rec.EOF = True Then
                MsgBox("Campo 'Paese di pagamento' inesistente in archivio.", MsgBoxStyle.Exclamation, "Controllo")
                temp_rec.Close()
                txtDato11.Focus()
                ControllaDati = False
                Exit Function
            End If
            temp_rec.Close
        End If
        Exit Function
' Any error makes validation fail. The value GestioneERRORE returns is not acted on.
Errore:
        ControllaDati = False
        If GestioneERRORE(Err.Number, Err.Description, Me.Text & " ControllaDati", False) <> "N" Then
            'Resume Next
        End If
        Exit Function
    End Function

    Private Sub txtDato_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        'Se l'utente inserisce un punto lo sostituisce con la virgola
        'Se l'utente inserisce un meno lo sostituisce con un carattere nullo (ovvero lo cancella)

        If e.KeyChar = "." Then e.KeyChar = ","
        If e.KeyChar = "-" Then e.KeyChar = Nothing
    End Sub

    ''' <summary>
    ''' Runs when either field loses focus, and is also called from Rigo and the customer search.
    ''' Nothing happens unless both state and VAT code are filled. The name changes only when a
    ''' matching row has a non-null DENOMINAZIONE, so otherwise the previous name stays.
    ''' </summary>
    Private Sub Denominazione_CLIFOR() Handles txtDato2.LostFocus, txtDato3.LostFocus
        On Error GoTo Errore
        Dim temp_rec As New ADODB.Recordset

        If Trim(txtDato2.Text) <> "" And Trim(txtDato3.Text) <> "" Then
            temp_rec.Open("SELECT DENOMINAZIONE FROM [ANA_CLI_FOR] WHERE CODICESTATO='" & FmtSQLPar(txtDato2.Text) & "' AND CODICEIVA='" & FmtSQLPar(txtDato3.Text) & "'", Base, 0, 1)
            If temp_rec.EOF = False Then
                If IsDBNull(temp_rec.Fields.Item("DENOMINAZIONE").Value) = False Then
                    Me.txtDenominazione.Text = temp_rec.Fields.Item("DENOMINAZIONE").Value
                End If
            End If
            temp_rec.Close()

            'Controllo Codice IVA necessita Stato e Codice IVA solamente.
            If ControlloCodiceIVAEuropeo(txtDato2.Text, txtDato3.Text) = False Then
                MsgBox("Codice IVA formalmente errato.", MsgBoxStyle.Exclamation, "Controllo Partita IVA Europeo")
            End If


        End If
        Exit Sub
Errore:
        ' Errors are reported through GestioneERRORE and the sub then ends, leaving the controls
        ' as they were.
        If GestioneERRORE(Err.Number, Err.Description, Me.Text & " Denominazione_CLIFOR", False) <> "N" Then
            'Resume Next
        End If
    End Sub

    ''' <summary>
    ''' Shows a wait cursor while ControlloVat checks the pair. On failure, an empty
    ''' RestituisciErrorePIVA gives a plain "wrong code" message, and otherwise that text is shown
    ''' as a critical message.
    ''' </summary>
    Private Sub cmdControlloVAT_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdControlloVAT.Click
        Dim ControlloEuro As New clsControlloVAT2023.ControlloVat

        Me.Cursor = Cursors.WaitCursor
        If Trim(txtDato2.Text) <> "" And Trim(txtDato3.Text) <> "" Then
            If ControlloEuro.ControlloPartitaIVA(txtDato2.Text, txtDato3.Text) = True Then
                MsgBox("Codice IVA Corretto.", MsgBoxStyle.Information, "Controllo Partita IVA Europeo")
            Else
                If Len(ControlloEuro.RestituisciErrorePIVA) = 0 Then
                    MsgBox("Codice IVA errato.", MsgBoxStyle.Exclamation, "Controllo Partita IVA Europeo")
                Else
                    Me.Cursor = Cursors.Default
                    MsgBox(ControlloEuro.RestituisciErrorePIVA, MsgBoxStyle.Critical, "Controllo Partita IVA Europeo")
                End If
            End If
        Else
            MsgBox("Dati insufficienti per fare il controllo del codice iva.", MsgBoxStyle.Exclamation, "Controllo Partita IVA Europeo")
            If Trim(txtDato3.Text) = "" Then txtDato3.Focus()
            ' Focus on the state is set last, so when both fields are blank the state field ends
            ' up focused.
            If Trim(txtDato2.Text) = "" Then txtDato2.Focus()
        End If
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub txtDato2_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtDato2.TextChanged
        ' Enablement of the currency amount is re-evaluated on every change to the state, not only
        ' when the field loses focus.
        Me.txtDato5.Enabled = AbilitaCampoImportoInValuta(Me.txtDato2.Text)
    End Sub
    ''' <summary>
    ''' Returns True only when the whole state text equals one of the eight listed codes, so
    ''' surrounding spaces or any other text give False.
    ''' </summary>
    Private Function AbilitaCampoImportoInValuta(ByVal CodiceStatoA As String) As Boolean
        'Vedo se lo stato cliente passa "BG", "DK", "CZ", "HU", "PL", "RO", "SE", "GB",
        Select Case CodiceStatoA
            Case "BG", "DK", "CZ", "HU", "PL", "RO", "SE", "GB"
                AbilitaCampoImportoInValuta = True
            Case Else
                AbilitaCampoImportoInValuta = False
        End Select
    End Function
End Class
