''' <summary>
''' Dialog for one INTRA-1 quinquies row (rectification of a service row in a section 3 of an
''' earlier period). Values travel in and out through the shared Dato array: Rigo loads
''' Dato(2..14), Salva writes them back.
''' </summary>
Public Class frmINTRA1Quinquies
    ''' <summary>
    ''' With CliFor only the buyer's state and VAT code are loaded; with Ft also the invoice number
    ''' and date, for a new row of the same party or invoice.
    ''' </summary>
    Public Sub Rigo(ByVal bModifica As Boolean, ByVal CliFor As Boolean, ByVal Ft As Boolean)
        ' Only an edit reads Dato. With bModifica False nothing is loaded, so a new row starts
        ' from whatever the controls already hold.
        If bModifica Then
            ' State and VAT code load in every edit mode, so CliFor and Ft can start a new row for
            ' the same buyer.
            txtDato6.Text = Dato(6)
            txtDato7.Text = Dato(7)
            ' When neither flag is set, the row itself is being edited and every remaining field
            ' is loaded.
            If Not CliFor And Not Ft Then
                ' The customs section may come back as a number (71100): padded to 6 digits as print and export do.
                If CStr(Dato(2)) <> "" Then txtDato2.Text = Strings.Right("000000" & Dato(2), 6)
                txtDato3.Text = Dato(3)
                txtDato4.Text = Dato(4)
                txtDato5.Text = Dato(5)
                txtDato8.Text = Dato(8)
                txtDato11.Text = Dato(11)
                cmbDato12.Text = Dato(12)
                cmbDato13.Text = Dato(13)
                txtDato14.Text = Dato(14)
            End If
            ' The invoice number and date load for a full edit and for Ft, but not for CliFor.
            ' Example: CliFor False with Ft True loads only Dato(6), Dato(7), Dato(9) and
            ' Dato(10). CliFor True loads only Dato(6) and Dato(7), whatever Ft is.
            If Not CliFor Then
                txtDato9.Text = Dato(9)
                ' IsDate guards CDate, so a blank or unparsable Dato(10) leaves the picker
                ' unchanged instead of raising an error.
                If IsDate(Dato(10)) Then dtpDato10.Text = Format(CDate(Dato(10)), "dd/MM/yy")
            End If
            ' Setting Text in code raises no LostFocus, so the party name is refreshed here from
            ' the state and VAT code just loaded.
            Denominazione_CLIFOR()
        End If
    End Sub

    ''' <summary>
    ''' The row is saved only after every check passes. When ControllaDati returns False the dialog
    ''' stays open, with focus on the failing field.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOK.Click
        If ControllaDati() Then
            Salva()
            Me.Close()
            Me.Dispose()
        End If
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCancel.Click
        ' No clears Dato(1), the flag that Salva sets to "1". Yes follows the same check-then-save
        ' path as OK. Any other answer only sets DialogResult to Cancel and leaves Dato untouched.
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
    ''' Numeric positions get "0" when empty, because AggiungiRiga converts them with CInt/CLng/CDbl.
    ''' The invoice date is kept only with an invoice number, as dd/MM/yy.
    ''' </summary>
    Private Sub Salva()
        ' Marks the row as filled. Positions 2 to 14 are all overwritten below, so nothing from an
        ' earlier row survives.
        Dato(1) = "1"
        ' The customs section stays text, which keeps its leading zeros. Rigo re-pads it when a
        ' numeric value comes back.
        Dato(2) = txtDato2.Text
        Dato(3) = NumeroOZero(txtDato3.Text)
        Dato(4) = NumeroOZero(txtDato4.Text)
        Dato(5) = NumeroOZero(txtDato5.Text)
        Dato(6) = txtDato6.Text
        Dato(7) = txtDato7.Text
        Dato(8) = NumeroOZero(txtDato8.Text)
        Dato(9) = Trim(txtDato9.Text)
        ' Example: number "" with a valid date gives Dato(10) = "". Number "125" with 5 March 2023
        ' in the picker gives "05/03/23".
        If Dato(9) <> "" And IsDate(dtpDato10.Text) Then
            Dato(10) = Format(CDate(dtpDato10.Text), "dd/MM/yy")
        Else
            Dato(10) = ""
        End If
        Dato(11) = txtDato11.Text
        Dato(12) = cmbDato12.Text
        Dato(13) = cmbDato13.Text
        Dato(14) = txtDato14.Text
        ' The name shown in txtDenominazione is stored under the same state and VAT pair that
        ' Denominazione_CLIFOR looks up.
        SalvaCliFor(Dato(6), Dato(7), txtDenominazione.Text)
        Me.DialogResult = DialogResult.OK
    End Sub

    ''' <summary>
    ''' One handler serves all five lookup buttons and picks its case by the sender's Name, so a
    ''' renamed button matches no case.
    ''' </summary>
    Private Sub cmdHelp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdHelp2.Click, cmdHelp6.Click, cmdHelp7.Click, cmdHelp11.Click, cmdHelp14.Click
        Dim frmRic As New frmRicerca
        Select Case CType(sender, Button).Name
            Case "cmdHelp2"
                frmRic.CortruisciRicerca("SEZIONI_DOGANALI", "")
                frmRic.ShowDialog()
                ' The lookup answers through the shared RisultatoRicerca. Only a non-empty result
                ' overwrites the field, and focus returns to the field either way.
                If RisultatoRicerca <> "" Then txtDato2.Text = RisultatoRicerca
                txtDato2.Focus()
            Case "cmdHelp6"
                frmRic.CortruisciRicerca("STATO", "")
                frmRic.ShowDialog()
                If RisultatoRicerca <> "" Then txtDato6.Text = RisultatoRicerca
                txtDato6.Focus()
            Case "cmdHelp7"
                frmRic.CortruisciRicerca("ANA_CLI_FOR", "")
                frmRic.ShowDialog()
                ' The party lookup returns the state in RisultatoRicerca and the VAT code in
                ' RisultatoRicerca1. Both are written before the name is refreshed.
                If RisultatoRicerca <> "" Then
                    txtDato6.Text = RisultatoRicerca
                    txtDato7.Text = RisultatoRicerca1
                    Denominazione_CLIFOR()
                End If
                txtDato7.Focus()
            Case "cmdHelp11"
                frmRic.CortruisciRicerca("CODICE_SERVIZIO", "")
                frmRic.ShowDialog()
                ' A five-character service code is padded with "0" to the six characters exported.
                If RisultatoRicerca <> "" Then
                    ' Example: "12345" becomes "123450", while a six-character code such as
                    ' "123456" is kept as it is.
                    txtDato11.Text = IIf(Len(RisultatoRicerca) = 5, RisultatoRicerca & "0", RisultatoRicerca)
                End If
                txtDato11.Focus()
            Case "cmdHelp14"
                frmRic.CortruisciRicerca("PAESI_INTERNAZIONALI", "")
                frmRic.ShowDialog()
                If RisultatoRicerca <> "" Then txtDato14.Text = RisultatoRicerca
                txtDato14.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Stops at the first failing field: shows why, focuses it and returns False.
    ''' </summary>
    Private Function ControllaDati() As Boolean
        ' Any runtime error jumps to Errore, for example a failing query or a CInt overflow on an
        ' oversized year.
        On Error GoTo Errore
        Dim Rec As New ADODB.Recordset
        ' Each early Exit Function returns this False; only the end of the checks sets True.
        ControllaDati = False

        ' The section 3 row being rectified: customs section, year, protocol and progressive.
        If Trim(txtDato2.Text) = "" Then
            MsgBox("Campo 'Sezione doganale' obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")
            txtDato2.Focus()
            Exit Function
        End If
        ' No matching row leaves the recordset at EOF. Rec is closed on both paths because the
        ' same object is reopened for later queries.
        Rec.Open("SELECT CODICE FROM SEZIONI_DOGANALI WHERE CODICE='" & FmtSQLPar(txtDato2.Text) & "'", Base, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If Rec.EOF Then
            Rec.Close()
            MsgBox("Campo 'Sezione doganale' inesistente in archivio.", MsgBoxStyle.Exclamation, "Controllo")
            txtDato2.Focus()
            Exit Function
        End If
        Rec.Close()
        ' Year, protocol and progressive must be non-zero, and empty text becomes "0", so it
        ' fails. CLng lets protocol and progressive go beyond the Integer range.
        If CInt(NumeroOZero(txtDato3.Text)) = 0 Then
            MsgBox("Campo 'Anno' obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")
            txtDato3.Focus()
            Exit Function
        End If
        If CLng(NumeroOZero(txtDato4.Text)) = 0 Then
            MsgBox("Campo 'Protocollo' obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")
            txtDato4.Focus()
            Exit Function
        End If
        If CLng(NumeroOZero(txtDato5.Text)) = 0 Then
            MsgBox("Campo 'Progressivo' obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")
            txtDato5.Focus()
            Exit Function
        End If

        ' The state must be filled and must exist in STATO before the VAT code is checked against
        ' it.
        If Trim(txtDato6.Text) = "" Then
            MsgBox("Campo 'Stato' obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")
            txtDato6.Focus()
            Exit Function
        End If
        Rec.Open("SELECT CODICE FROM STATO WHERE CODICE='" & FmtSQLPar(txtDato6.Text) & "'", Base, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If Rec.EOF Then
            Rec.Close()
            MsgBox("Campo 'Stato' inesistente in archivio.", MsgBoxStyle.Exclamation, "Controllo")
            txtDato6.Focus()
            Exit Function
        End If
        Rec.Close()
        If Trim(txtDato7.Text) = "" Then
            MsgBox("Campo 'Codice IVA' obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")
            txtDato7.Focus()
            Exit Function
        End If
        ' A failed format check is only a warning. Yes keeps the code; No, the default button,
        ' returns to the field.
        If ControlloCodiceIVAEuropeo(txtDato6.Text, txtDato7.Text) = False Then
            If MsgBox("Codice IVA formalmente errato. Continuare?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Controllo Partita IVA Europeo") = MsgBoxResult.No Then
                txtDato7.Focus()
                Exit Function
            End If
        End If

        If CDbl(NumeroOZero(txtDato8.Text)) = 0 Then
            MsgBox("Campo 'Ammontare delle operazioni in euro' obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")
            txtDato8.Focus()
            Exit Function
        End If
        ' A missing invoice number only asks for confirmation, and Salva then stores an empty date
        ' as well.
        If Trim(txtDato9.Text) = "" Then
            If MsgBox("Non è stato compilato il campo 'Numero.' Continuare?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Controllo") = MsgBoxResult.No Then
                txtDato9.Focus()
                Exit Function
            End If
        End If
        ' The date is checked only when the picker's text is non-empty.
        If Trim(dtpDato10.Text) <> "" And Not IsDate(dtpDato10.Text) Then
            MsgBox("Formato data errato. Formato corretto 'gg/mm/aa'", MsgBoxStyle.Exclamation, "Controllo")
            dtpDato10.Focus()
            Exit Function
        End If
        If Trim(txtDato11.Text) = "" Then
            MsgBox("Campo 'Codice servizio' obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")
            txtDato11.Focus()
            Exit Function
        End If
        ' The combo text must match one of these strings exactly, letter prefix included, because
        ' Salva stores the text itself.
        If cmbDato12.Text <> "I - Istantanea" And cmbDato12.Text <> "R - A più riprese" Then
            MsgBox("Campo 'Modalità di erogazione' non valido.", MsgBoxStyle.Exclamation, "Controllo")
            cmbDato12.Focus()
            Exit Function
        End If
        If cmbDato13.Text <> "A - Accredito" And cmbDato13.Text <> "B - Bonifico" And cmbDato13.Text <> "X - Altro" Then
            MsgBox("Campo 'Modalità di incasso' non valido.", MsgBoxStyle.Exclamation, "Controllo")
            cmbDato13.Focus()
            Exit Function
        End If
        ' The payment country is optional and is looked up only when filled.
        If Trim(txtDato14.Text) <> "" Then
            Rec.Open("SELECT CODICE FROM PAESI_INTERNAZIONALI WHERE CODICE='" & FmtSQLPar(txtDato14.Text) & "'", Base, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If Rec.EOF Then
                Rec.Close()
                MsgBox("Campo 'Paese di pagamento' inesistente in archivio.", MsgBoxStyle.Exclamation, "Controllo")
                txtDato14.Focus()
                Exit Function
            End If
            Rec.Close()
        End If

        ControllaDati = True
        Exit Function
Errore:
        ' ControllaDati is still False here, so an unexpected error keeps the form open.
        GestioneERRORE(Err.Number, Err.Description, Me.Text & " ControllaDati", False)
    End Function

    ''' <summary>
    ''' Also handles LostFocus of both fields, so the name follows typed changes to either one.
    ''' </summary>
    Private Sub Denominazione_CLIFOR() Handles txtDato6.LostFocus, txtDato7.LostFocus
        MostraDenominazioneCliFor(txtDato6.Text, txtDato7.Text, txtDenominazione)
    End Sub

    Private Sub cmdControlloVAT_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdControlloVAT.Click
        ' Checks the state and VAT code as currently typed, without running ControllaDati first.
        ControllaPartitaIVAInLinea(txtDato6.Text, txtDato7.Text, Me)
    End Sub
End Class
