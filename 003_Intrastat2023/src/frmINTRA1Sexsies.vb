' Edits one row of the INTRA-1 Sexsies model through the shared Dato array. Rigo copies columns 2
' to 6 into the controls when editing, and Salva writes them back with Dato(1) set to "1". The row
' has two counterparts, each a state code plus VAT code pair (txtDato2/txtDato3 and
' txtDato5/txtDato6). Each pair is checked against STATO, and its name is looked up in ANA_CLI_FOR
' whenever one of its fields loses focus. ControllaDati must return True before Salva runs,
' whether the user presses OK or answers Yes when cancelling.
Imports ADODB
Imports clsControlloVAT2023

Public Class frmINTRA1Sexsies
    ''' <summary>
    ''' Set only by Rigo, from its bModifica argument.
    ''' </summary>
    Dim Modifica As Boolean = False

    ''' <summary>
    ''' Call this before the form is shown. When bModifica is False the controls keep their designer
    ''' defaults and Dato is not read.
    ''' </summary>
    Sub Rigo(ByVal bModifica As Boolean, ByVal CliFor As Boolean, ByVal Ft As Boolean)

        Modifica = bModifica
        If Modifica = True Then
            txtDato2.Text = Dato(2)
            txtDato3.Text = Dato(3)
            cmbDato4.Text = Dato(4)
            txtDato5.Text = Dato(5)
            txtDato6.Text = Dato(6)

            ' These are the same lookups the LostFocus events run, so opening a row whose stored
            ' VAT code fails ControlloCodiceIVAEuropeo already shows the format warning.
            Call Denominazione_CLIFOR23()
            Call Denominazione_CLIFOR56()

        End If

    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click

        If ControllaDati() Then
            Call Salva()
            Me.Close()
            Me.Dispose()
        End If

    End Sub

    Private Sub Salva()

        ' Dato(1) tells the caller whether the row was saved: "1" here, and "" when the cancel
        ' prompt is answered No.
        Dato(1) = "1"
        Dato(2) = txtDato2.Text
        Dato(3) = txtDato3.Text
        Dato(4) = cmbDato4.Text
        Dato(5) = txtDato5.Text
        Dato(6) = txtDato6.Text

        ' Each pair is stored with the name currently in its text box. That name may be empty or
        ' left over if the lookup found no record.
        Call SalvaCliFor(Dato(2), Dato(3), txtDenominazione.Text)
        Call SalvaCliFor(Dato(5), Dato(6), txtDenominazione2.Text)

        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    Private Sub cmdHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdHelp6.Click, cmdHelp5.Click, cmdHelp3.Click, cmdHelp2.Click

        ' The case is chosen by the button's Name string, so renaming a help button in the
        ' designer silently disables its case.
        Select Case CType(sender, Windows.Forms.Button).Name
            Case "cmdHelp2"
                Dim x As New frmRicerca
                Call x.CortruisciRicerca("STATO", "")
                x.ShowDialog()
                ' An empty RisultatoRicerca means the search closed without a pick, so the field
                ' is left unchanged and gets focus back.
                If RisultatoRicerca <> "" Then
                    txtDato2.Text = RisultatoRicerca
                    txtDato3.Focus()
                Else
                    txtDato2.Focus()
                End If
            Case "cmdHelp3"
                Dim x As New frmRicerca
                ' An ANA_CLI_FOR pick returns two values: the state code in RisultatoRicerca and
                ' the VAT code in RisultatoRicerca1. The name is refreshed at once because filling
                ' the boxes from code does not move focus through them.
                Call x.CortruisciRicerca("ANA_CLI_FOR", "")
                x.ShowDialog()
                If RisultatoRicerca <> "" Then
                    txtDato2.Text = RisultatoRicerca
                    txtDato3.Text = RisultatoRicerca1
                    Call Denominazione_CLIFOR23()
                    cmbDato4.Focus()
                Else
                    txtDato3.Focus()
                End If
            Case "cmdHelp5"
                Dim x As New frmRicerca
                Call x.CortruisciRicerca("STATO", "")
                x.ShowDialog()
                If RisultatoRicerca <> "" Then
                    txtDato5.Text = RisultatoRicerca
                    txtDato6.Focus()
                Else
                    txtDato5.Focus()
                End If
            Case "cmdHelp6"
                Dim x As New frmRicerca
                Call x.CortruisciRicerca("ANA_CLI_FOR", "")
                x.ShowDialog()
                If RisultatoRicerca <> "" Then
                    txtDato5.Text = RisultatoRicerca
                    txtDato6.Text = RisultatoRicerca1
                    Call Denominazione_CLIFOR56()
                    txtDato6.Focus()
                Else
                    txtDato5.Focus()
                End If
        End Select

    End Sub

    Private Function ControllaDati() As Boolean

        ' On a runtime error GestioneERRORE decides what happens. Unless it returns "N", Resume
        ' Next continues after the failing statement with the result still True, so a failed STATO
        ' query lets that check pass.
        On Error GoTo Errore

        Dim RsCOL As New Recordset
        Dim Fatt As Boolean = False

        ' The result starts as True, and each check sets it to False and exits. Only the first
        ' failing field is reported and focused.
        ControllaDati = True

        If Trim(txtDato2.Text) = "" Then
            MsgBox("Campo 'Stato' obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")
            txtDato2.Focus()
            ControllaDati = False
            Exit Function
        Else
            ' The state must match STATO.CODICE exactly. RsCOL is reused for the second state
            ' check, so it is closed on both the found and the not-found path.
            RsCOL.Open("SELECT CODICE FROM STATO WHERE CODICE='" & FmtSQLPar(txtDato2.Text) & "'", Base, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
            If RsCOL.EOF Then
                MsgBox("Campo 'Stato' inesistente in archivio.", MsgBoxStyle.Exclamation, "Controllo")
                RsCOL.Close()
                txtDato2.Focus()
                ControllaDati = False
                Exit Function
            End If
            RsCOL.Close()
        End If

        If Trim(txtDato3.Text) = "" Then
            MsgBox("Campo 'Codice IVA' obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")
            txtDato3.Focus()
            ControllaDati = False
            Exit Function
        Else
            ' A bad VAT format is only a soft stop: Yes carries on, and No, the default button,
            ' returns False with focus on the VAT code.
            If Not ControlloCodiceIVAEuropeo(txtDato2.Text, txtDato3.Text) Then
                If MsgBox("Codice IVA formalmente errato. Continuare?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Critical, "Controllo Partita IVA Europeo") = MsgBoxResult.No Then
                    txtDato3.Focus()
                    ControllaDati = False
                    Exit Function
                End If
            End If
        End If

        If Trim(txtDato5.Text) = "" Then
            MsgBox("Campo 'Stato' obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")
            txtDato5.Focus()
            ControllaDati = False
            Exit Function
        Else
            RsCOL.Open("SELECT CODICE FROM STATO WHERE CODICE='" & FmtSQLPar(txtDato5.Text) & "'", Base, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
            If RsCOL.EOF Then
                MsgBox("Campo 'Stato' inesistente in archivio.", MsgBoxStyle.Exclamation, "Controllo")
                RsCOL.Close()
                txtDato5.Focus()
                ControllaDati = False
                Exit Function
            End If
            RsCOL.Close()
        End If

        If Trim(txtDato6.Text) = "" Then
            MsgBox("Campo 'Codice IVA' obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")
            txtDato6.Focus()
            ControllaDati = False
            Exit Function
        Else
            If Not ControlloCodiceIVAEuropeo(txtDato5.Text, txtDato6.Text) Then
                If MsgBox("Codice IVA formalmente errato. Continuare?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Critical, "Controllo Partita IVA Europeo") = MsgBoxResult.No Then
                    txtDato6.Focus()
                    ControllaDati = False
                    Exit Function
                End If
            End If
        End If

        Fatt = False
        ' The type must equal one of the three combo entries character for character. A shortened
        ' text such as "1 - Trasferimento" fails the check.
        If cmbDato4.Text = "1 - Trasferimento di beni" Then Fatt = True
        If cmbDato4.Text = "2 - Cancellazione di un precedente trasferimento di beni (per beni tornati al mittente)" Then Fatt = True
        If cmbDato4.Text = "3 - Cancellazione di un precedente trasferimento di beni che sono stati spediti ad altro soggetto (in questa evenienza occorre indicare gli estremi del soggetto nelle colonne 5 e 6 del modello INTRA-1 Sexsies)" Then Fatt = True

        If Not Fatt Then
            MsgBox("Campo 'Tipo operazione.' non valido.", MsgBoxStyle.Exclamation, "Controllo")
            cmbDato4.Focus()
            ControllaDati = False
            Exit Function
        End If

        Exit Function
Errore:
        If GestioneERRORE(Err.Number, Err.Description, Me.Text & " " & "ControllaDati", False) <> "N" Then
            Resume Next
        End If
        Exit Function

    End Function

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click

        ' Only the No and Yes results are handled by name; every other result falls to Case Else.
        Select Case MsgBox("Salvare prima di uscire?", MsgBoxStyle.Question + MsgBoxStyle.OkCancel + MsgBoxStyle.AbortRetryIgnore, Me.Text)
            Case MsgBoxResult.No
                ' Clearing Dato(1) tells the caller that nothing was saved.
                Dato(1) = ""
                Me.Close()
                Me.Dispose()
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Case MsgBoxResult.Yes
                ' With Yes the form closes only if validation passes; otherwise it stays open on
                ' the failing field.
                If ControllaDati() Then
                    Call Salva()
                    Me.Close()
                    Me.Dispose()
                End If
            Case Else
                ' Here Dato keeps whatever it held, and the form is not closed or disposed.
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End Select

    End Sub

    ''' <summary>
    ''' Runs when either field of the first pair loses focus, and does nothing unless both are
    ''' non-empty. If no record matches or DENOMINAZIONE is null, txtDenominazione keeps its
    ''' previous text. For example, changing the VAT code to one that is not on file leaves the old
    ''' name in place.
    ''' </summary>
    Private Sub Denominazione_CLIFOR23() Handles txtDato2.LostFocus, txtDato3.LostFocus

        On Error GoTo Errore

        Dim RsC2 As New Recordset

        If Trim(txtDato2.Text) <> "" And Trim(txtDato3.Text) <> "" Then
            RsC2.Open("SELECT DENOMINAZIONE FROM [ANA_CLI_FOR] WHERE CODICESTATO='" & FmtSQLPar(txtDato2.Text) & "' AND CODICEIVA='" & FmtSQLPar(txtDato3.Text) & "'", Base, CursorTypeEnum.adOpenDynamic)
            If Not RsC2.EOF Then
                If Not IsDBNull(RsC2.Fields("DENOMINAZIONE").Value) Then txtDenominazione.Text = RsC2.Fields("DENOMINAZIONE").Value
            End If
            RsC2.Close()
            ' This is a warning only. Blocking happens later, in ControllaDati.
            If Not ControlloCodiceIVAEuropeo(txtDato2.Text, txtDato3.Text) Then MsgBox("Codice IVA formalmente errato.", MsgBoxStyle.Exclamation, "Controllo Partita IVA Europeo")
        End If

        Exit Sub
Errore:
        If GestioneERRORE(Err.Number, Err.Description, Me.Text & " " & "Denominazione_CLIFOR", False) <> "N" Then
            Resume Next
        End If
        Exit Sub

    End Sub

    ''' <summary>
    ''' Same lookup and warning as Denominazione_CLIFOR23, applied to the second pair and
    ''' txtDenominazione2.
    ''' </summary>
    Private Sub Denominazione_CLIFOR56() Handles txtDato5.LostFocus, txtDato6.LostFocus

        On Error GoTo Errore

        Dim RsC2 As New Recordset

        If Trim(txtDato5.Text) <> "" And Trim(txtDato6.Text) <> "" Then
            RsC2.Open("SELECT DENOMINAZIONE FROM [ANA_CLI_FOR] WHERE CODICESTATO='" & FmtSQLPar(txtDato5.Text) & "' AND CODICEIVA='" & FmtSQLPar(txtDato6.Text) & "'", Base, CursorTypeEnum.adOpenDynamic)
            If Not RsC2.EOF Then
                If Not IsDBNull(RsC2.Fields("DENOMINAZIONE").Value) Then txtDenominazione2.Text = RsC2.Fields("DENOMINAZIONE").Value
            End If
            RsC2.Close()
            If Not ControlloCodiceIVAEuropeo(txtDato5.Text, txtDato6.Text) Then MsgBox("Codice IVA formalmente errato.", MsgBoxStyle.Exclamation, "Controllo Partita IVA Europeo")
        End If

        Exit Sub
Errore:
        If GestioneERRORE(Err.Number, Err.Description, Me.Text & " " & "Denominazione_CLIFOR", False) <> "N" Then
            Resume Next
        End If
        Exit Sub

    End Sub

    ''' <summary>
    ''' Checks the first pair with ControlloVat.ControlloPartitaIVA rather than
    ''' ControlloCodiceIVAEuropeo. The result is only shown in a message; it does not feed into
    ''' validation or saving.
    ''' </summary>
    Private Sub cmdControlloVAT_Click(sender As Object, e As EventArgs) Handles cmdControlloVAT.Click
        Dim ControlloVat As New clsControlloVAT2023.ControlloVat
        Me.Cursor = Cursors.WaitCursor
        'Carico la partita iva da controllare

        If Trim(txtDato2.Text) <> "" And Trim(txtDato3.Text) <> "" Then
            If ControlloVat.ControlloPartitaIVA(txtDato2.Text, txtDato3.Text) = True Then
                MsgBox("Codice IVA Corretto.", MsgBoxStyle.Information, "Controllo Partita IVA Europeo")
            Else
                ' When the check fails, an empty RestituisciErrorePIVA gives the generic message.
                ' Otherwise that text is shown as it is, as a critical message.
                If Len(ControlloVat.RestituisciErrorePIVA) = 0 Then
                    MsgBox("Codice IVA errato.", MsgBoxStyle.Exclamation, "Controllo Partita IVA Europeo")
                Else
                    ' The cursor is restored before the message box so the wait cursor is not
                    ' shown while the message is open; it is restored again at the end for the
                    ' other paths.
                    Me.Cursor = Cursors.Default
                    MsgBox(ControlloVat.RestituisciErrorePIVA, MsgBoxStyle.Critical, "Controllo Partita IVA Europeo")
                End If
            End If
        Else
            MsgBox("Dati insufficienti per fare il controllo del codice iva.", MsgBoxStyle.Exclamation, "Controllo Partita IVA Europeo")
            ' If both fields are empty, both Focus calls run and txtDato3 ends up with focus.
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
    ''' Same check as cmdControlloVAT_Click, applied to the second pair (txtDato5 and txtDato6).
    ''' </summary>
    Private Sub cmdControlloVAT2_Click(sender As Object, e As EventArgs) Handles cmdControlloVAT2.Click
        Dim ControlloVat As New clsControlloVAT2023.ControlloVat
        Me.Cursor = Cursors.WaitCursor
        'Carico la partita iva da controllare

        If Trim(txtDato5.Text) <> "" And Trim(txtDato6.Text) <> "" Then
            If ControlloVat.ControlloPartitaIVA(txtDato5.Text, txtDato6.Text) = True Then
                MsgBox("Codice IVA Corretto.", MsgBoxStyle.Information, "Controllo Partita IVA Europeo")
            Else
                If Len(ControlloVat.RestituisciErrorePIVA) = 0 Then
                    MsgBox("Codice IVA errato.", MsgBoxStyle.Exclamation, "Controllo Partita IVA Europeo")
                Else
                    Me.Cursor = Cursors.Default
                    MsgBox(ControlloVat.RestituisciErrorePIVA, MsgBoxStyle.Critical, "Controllo Partita IVA Europeo")
                End If
            End If
        Else
            MsgBox("Dati insufficienti per fare il controllo del codice iva.", MsgBoxStyle.Exclamation, "Controllo Partita IVA Europeo")
            If Trim(txtDato5.Text) = "" Then
                txtDato5.Focus()
            End If
            ' As in the first pair, if both are empty the later call wins and txtDato6 keeps
            ' focus.
            If Trim(txtDato6.Text) = "" Then
                txtDato6.Focus()
            End If
        End If
        Me.Cursor = Cursors.Default
    End Sub

End Class
