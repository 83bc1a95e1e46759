''' <summary>
''' Dialog for one INTRA-1 ter row (rectification of goods sold in an earlier period). Values
''' travel in and out through the shared Dato array: Rigo loads Dato(2..12), Salva writes them back.
''' </summary>
Public Class frmINTRA1Ter
    ''' <summary>
    ''' With CliFor (or Ft, since a ter row has no invoice) only the buyer's state and VAT code are
    ''' loaded, for a new row of the same party.
    ''' </summary>
    Public Sub Rigo(ByVal bModifica As Boolean, ByVal CliFor As Boolean, ByVal Ft As Boolean)
        ' Only an edit reads Dato. State and VAT code load in every edit mode, so CliFor or Ft can
        ' start a new row for the same buyer.
        If bModifica Then
            txtDato5.Text = Dato(5)
            txtDato6.Text = Dato(6)
            ' A ter row has no invoice, so Ft acts like CliFor. Only a full edit loads the period,
            ' sign, amounts and codes.
            If Not CliFor And Not Ft Then
                txtDato2.Text = Dato(2)
                txtDato3.Text = Dato(3)
                txtDato4.Text = Dato(4)
                cmbDato7.Text = Dato(7)
                txtDato8.Text = Dato(8)
                txtDato9.Text = Dato(9)
                txtDato10.Text = Dato(10)
                txtDato11.Text = Dato(11)
                txtDato12.Text = Dato(12)
            End If
            ' Setting Text in code raises no LostFocus, so the name is refreshed here.
            Denominazione_CLIFOR()
        End If
    End Sub

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOK.Click
        ' The row is saved only after every check passes; otherwise the dialog stays open on the
        ' failing field.
        If ControllaDati() Then
            Salva()
            Me.Close()
            Me.Dispose()
        End If
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCancel.Click
        ' No clears the Dato(1) flag. Yes checks and then saves, like OK. Any other answer only
        ' sets DialogResult to Cancel.
        Select Case MsgBox("Salvare prima di uscire?", MsgBoxStyle.YesNoCancel + MsgBoxStyle.Question, Me.Text)
            Case MsgBoxResult.No
                Dato(1) = ""
                Me.Close()
                Me.Dispose()
                Me.DialogResult = DialogResult.Cancel
            Case MsgBoxResult.Yes
                If ControllaDati() Then
                    Salva()
                    Me.Close()
                    Me.Dispose()
                End If
            Case Else
                Me.DialogResult = DialogResult.Cancel
        End Select
    End Sub

    ''' <summary>
    ''' Numeric positions get "0" when empty, because AggiungiRiga converts them with CInt/CDbl.
    ''' </summary>
    Private Sub Salva()
        Dato(1) = "1"
        ' Month, quarter and year become "0" when empty. Example: month "3" with quarter "" gives
        ' Dato(2) = "3" and Dato(3) = "0".
        Dato(2) = NumeroOZero(txtDato2.Text)
        Dato(3) = NumeroOZero(txtDato3.Text)
        Dato(4) = NumeroOZero(txtDato4.Text)
        Dato(5) = txtDato5.Text
        Dato(6) = txtDato6.Text
        ' The sign is stored as the combo text, which ControllaDati has limited to "+" or "-".
        Dato(7) = cmbDato7.Text
        Dato(8) = NumeroOZero(txtDato8.Text)
        ' The two nature codes and the nomenclature stay text, exactly as typed.
        Dato(9) = txtDato9.Text
        Dato(10) = txtDato10.Text
        Dato(11) = txtDato11.Text
        Dato(12) = NumeroOZero(txtDato12.Text)
        ' Stores the displayed name under the same state and VAT pair that Denominazione_CLIFOR
        ' looks up.
        SalvaCliFor(Dato(5), Dato(6), txtDenominazione.Text)
        Me.DialogResult = DialogResult.OK
    End Sub

    ''' <summary>
    ''' One handler serves five buttons and picks its case by the sender's Name, so a renamed button
    ''' matches no case.
    ''' </summary>
    Private Sub cmdHelp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdHelp5.Click, cmdHelp6.Click, cmdHelp9.Click, cmdHelp10.Click, cmdHelp11.Click
        Dim frmRic As New frmRicerca
        Select Case CType(sender, Button).Name
            Case "cmdHelp5"
                frmRic.CortruisciRicerca("STATO", "")
                frmRic.ShowDialog()
                If RisultatoRicerca <> "" Then txtDato5.Text = RisultatoRicerca
                txtDato5.Focus()
            Case "cmdHelp6"
                frmRic.CortruisciRicerca("ANA_CLI_FOR", "")
                frmRic.ShowDialog()
                ' The party lookup returns the state in RisultatoRicerca and the VAT code in
                ' RisultatoRicerca1.
                If RisultatoRicerca <> "" Then
                    txtDato5.Text = RisultatoRicerca
                    txtDato6.Text = RisultatoRicerca1
                    Denominazione_CLIFOR()
                End If
                txtDato6.Focus()
            Case "cmdHelp9"
                frmRic.CortruisciRicerca("NATURA_TRANS_A", "")
                frmRic.ShowDialog()
                If RisultatoRicerca <> "" Then txtDato9.Text = RisultatoRicerca
                txtDato9.Focus()
            Case "cmdHelp10"
                ' B codes exist only under an A code; the chosen B code comes back in RisultatoRicerca1.
                frmRic.CortruisciRicerca("NATURA_TRANS_B", txtDato9.Text)
                frmRic.ShowDialog()
                ' Unlike the other cases, only RisultatoRicerca1 is read here.
                If RisultatoRicerca1 <> "" Then txtDato10.Text = RisultatoRicerca1
                txtDato10.Focus()
            Case "cmdHelp11"
                frmRic.CortruisciRicerca("NOMENCLATURA_COMBINATA", "")
                frmRic.ShowDialog()
                If RisultatoRicerca <> "" Then txtDato11.Text = RisultatoRicerca
                txtDato11.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Stops at the first failing field: shows why, focuses it and returns False.
    ''' </summary>
    Private Function ControllaDati() As Boolean
        ' Any runtime error, such as a failing query or a CInt overflow, jumps to Errore with the
        ' result still False.
        On Error GoTo Errore
        Dim Rec As New ADODB.Recordset
        ControllaDati = False

        ' The reference period is either a month or a quarter, never both.
        If (CInt(NumeroOZero(txtDato2.Text)) = 0) = (CInt(NumeroOZero(txtDato3.Text)) = 0) Then
            MsgBox("Indicare il mese oppure il trimestre del periodo di riferimento.", MsgBoxStyle.Exclamation, "Controllo")
            txtDato2.Focus()
            Exit Function
        End If
        ' Only upper bounds are checked: month 13 or quarter 5 fails.
        If CInt(NumeroOZero(txtDato2.Text)) > 12 Then
            MsgBox("Campo 'Mese' non valido.", MsgBoxStyle.Exclamation, "Controllo")
            txtDato2.Focus()
            Exit Function
        End If
        If CInt(NumeroOZero(txtDato3.Text)) > 4 Then
            MsgBox("Campo 'Trimestre' non valido.", MsgBoxStyle.Exclamation, "Controllo")
            txtDato3.Focus()
            Exit Function
        End If
        If CInt(NumeroOZero(txtDato4.Text)) = 0 Then
            MsgBox("Campo 'Anno' obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")
            txtDato4.Focus()
            Exit Function
        End If

        If Trim(txtDato5.Text) = "" Then
            MsgBox("Campo 'Stato' obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")
            txtDato5.Focus()
            Exit Function
        End If
        Rec.Open("SELECT CODICE FROM STATO WHERE CODICE='" & FmtSQLPar(txtDato5.Text) & "'", Base, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If Rec.EOF Then
            Rec.Close()
            MsgBox("Campo 'Stato' inesistente in archivio.", MsgBoxStyle.Exclamation, "Controllo")
            txtDato5.Focus()
            Exit Function
        End If
        Rec.Close()
        If Trim(txtDato6.Text) = "" Then
            MsgBox("Campo 'Codice IVA' obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")
            txtDato6.Focus()
            Exit Function
        End If
        ' A failed format check is only a warning; No, the default button, returns to the field.
        If ControlloCodiceIVAEuropeo(txtDato5.Text, txtDato6.Text) = False Then
            If MsgBox("Codice IVA formalmente errato. Continuare?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Controllo Partita IVA Europeo") = MsgBoxResult.No Then
                txtDato6.Focus()
                Exit Function
            End If
        End If

        ' The sign must be exactly "+" or "-".
        If cmbDato7.Text <> "+" And cmbDato7.Text <> "-" Then
            MsgBox("Campo 'Segno' non valido.", MsgBoxStyle.Exclamation, "Controllo")
            cmbDato7.Focus()
            Exit Function
        End If
        If CDbl(NumeroOZero(txtDato8.Text)) = 0 Then
            MsgBox("Campo 'Ammontare delle operazioni in euro' obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")
            txtDato8.Focus()
            Exit Function
        End If

        ' The A code is optional and is looked up only when filled.
        If Trim(txtDato9.Text) <> "" Then
            Rec.Open("SELECT CODICE FROM NATURA_TRANS_A WHERE CODICE='" & FmtSQLPar(txtDato9.Text) & "'", Base, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If Rec.EOF Then
                Rec.Close()
                MsgBox("Campo 'Natura Trans A.' inesistente in archivio.", MsgBoxStyle.Exclamation, "Controllo")
                txtDato9.Focus()
                Exit Function
            End If
            Rec.Close()
        End If
        ' The B code is valid only paired with its A code.
        If Trim(txtDato10.Text) <> "" Then
            ' The pair is looked up together, so a B code that exists only under another A code
            ' fails. Changing the A code after picking B can therefore make B fail here.
            Rec.Open("SELECT * FROM NATURA_TRANS_B WHERE CODICE_A='" & FmtSQLPar(txtDato9.Text) & "' AND CODICE_B='" & FmtSQLPar(txtDato10.Text) & "'", Base, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If Rec.EOF Then
                Rec.Close()
                MsgBox("Campo 'Natura Trans B.' inesistente in archivio.", MsgBoxStyle.Exclamation, "Controllo")
                txtDato10.Focus()
                Exit Function
            End If
            Rec.Close()
        End If
        If Trim(txtDato11.Text) <> "" Then
            Rec.Open("SELECT CODICE FROM NOMENCLATURA_COMBINATA WHERE CODICE='" & FmtSQLPar(txtDato11.Text) & "'", Base, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If Rec.EOF Then
                Rec.Close()
                MsgBox("Campo 'Nomenclatura combinata' inesistente in archivio.", MsgBoxStyle.Exclamation, "Controllo")
                txtDato11.Focus()
                Exit Function
            End If
            Rec.Close()
        End If

        ' Reached only when every check above has passed.
        ControllaDati = True
        Exit Function
Errore:
        ' ControllaDati is still False here, so an unexpected error keeps the form open.
        GestioneERRORE(Err.Number, Err.Description, Me.Text & " ControllaDati", False)
    End Function

    ''' <summary>
    ''' Also handles LostFocus of both fields, so the name follows typed changes.
    ''' </summary>
    Private Sub Denominazione_CLIFOR() Handles txtDato5.LostFocus, txtDato6.LostFocus
        MostraDenominazioneCliFor(txtDato5.Text, txtDato6.Text, txtDenominazione)
    End Sub

    Private Sub cmdControlloVAT_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdControlloVAT.Click
        ' Checks the state and VAT code as currently typed, without running ControllaDati first.
        ControllaPartitaIVAInLinea(txtDato5.Text, txtDato6.Text, Me)
    End Sub
End Class
