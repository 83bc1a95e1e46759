' Dialog for filling in and checking one INTRA-1 Quater row (services) through the Dato array,
' which it shares with the form that opens it. Rigo fills the controls from Dato before the dialog
' is shown. ControllaDati checks the fields against the STATO, ANA_CLI_FOR and
' PAESI_INTERNAZIONALI tables through the ADODB connection basModulo.Base. Salva then writes the
' controls back into Dato(1) to Dato(10) and sets DialogResult to OK. The search buttons open
' frmRicerca and read its choice from RisultatoRicerca. The VAT check button asks
' clsControlloVAT2023 for an online validation of the state and VAT code pair.
Imports ADODB
Imports RegistrazioneIntrastat2023.basModulo
Imports MondoAbacoGestioneErrore.basGestioneErrore
Imports clsControlloVAT2023.clsControlloVat
Imports RegistrazioneIntrastat2023.clsGenerale

Public Class frmINTRA1Quater
    '###################################################################################
    'Compilazione e Controllo INTRA-1 Quater
    ''###################################################################################

    'Routine richiamata da frmINTRA1: carica dei dati nella riga dell'INTRA-1 che sta
    'per essere compilata.
    Dim Modifica As Boolean = False
    Public Sub Rigo(ByVal bModifica As Boolean, ByVal CliFor As Boolean, ByVal Ft As Boolean)
        Modifica = bModifica
        ' Nothing is loaded unless bModifica is True, so a new row opens with the designer's
        ' defaults.
        If Modifica Then
            txtDato2.Text = Dato(2)
            txtDato3.Text = Dato(3)
            ' When CliFor is True, only state and VAT code come from Dato; amount, number, date,
            ' service code, modes and country stay empty.
            If CliFor = False Then
                txtDato4.Text = Dato(4)
                txtDato5.Text = Dato(5)
                ' A stored date such as "15/03/2023" becomes "15/03/23"; any value that is not a
                ' date falls back to the fixed default "01/01/23".
                If IsDate(Dato(6)) Then
                    dtpDato6.Text = Format(CDate(Dato(6)), "dd/MM/yy")
                Else
                    dtpDato6.Text = "01/01/23"
                End If
                txtDato7.Text = Dato(7)
                cmbDato8.Text = Dato(8)
                cmbDato9.Text = Dato(9)
                txtDato10.Text = Dato(10)
            Else
                Modifica = False
            End If
            ' The Ft branch reloads number and date even when the CliFor=False branch has already
            ' set them.
            If Ft = True Then
                txtDato5.Text = Dato(5)
                If IsDate(Dato(6)) Then
                    dtpDato6.Text = Format(CDate(Dato(6)), "dd/MM/yy")
                Else
                    dtpDato6.Text = "01/01/23"
                End If
                Modifica = False
            End If
            ' Fills the counterpart name from the state and VAT code just loaded.
            Denominazione_CLIFOR()
        End If
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        ' The row is saved and the form closed only after every check passes; otherwise the form
        ' stays open with focus on the failing field.
        If ControllaDati() Then
            Salva()
            Me.Close()
            Me.Dispose()
        End If
    End Sub

    Private Sub Salva()
        ' Dato(1) = "1" marks a saved row; cmdCancel's No branch blanks it instead, so the two
        ' outcomes can be told apart.
        Dato(1) = "1"
        Dato(2) = txtDato2.Text
        Dato(3) = txtDato3.Text
        Dato(4) = txtDato4.Text
        Dato(5) = txtDato5.Text
        ' The date is kept only when a document number exists; with a blank number Dato(6) is
        ' cleared whatever the picker shows.
        If Trim(Dato(5)) <> "" Then
            If IsDate(dtpDato6.Text) Then
                Dato(6) = Format(CDate(dtpDato6.Text), "dd/MM/yy")
            Else
                Dato(6) = ""
            End If
        Else
            Dato(6) = ""
        End If
        Dato(7) = txtDato7.Text
        Dato(8) = cmbDato8.Text
        Dato(9) = cmbDato9.Text
        Dato(10) = txtDato10.Text
        ' Stores the state, VAT code and name typed here as client/supplier data, so a later
        ' lookup by the same pair can find the name.
        SalvaCliFor(Dato(2), Dato(3), txtDenominazione.Text)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub cmdHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHelp2.Click, cmdHelp3.Click, cmdHelp7.Click, cmdHelp10.Click
        '###################################################################################
        'Finestra di ricerca
        ''###################################################################################
        Select Case CType(sender, Button).Name
            Case "cmdHelp2"
                'STATI
                Dim frmRic As New frmRicerca
                frmRic.CortruisciRicerca("STATO", "")
                frmRic.ShowDialog()
                If RisultatoRicerca <> "" Then
                    txtDato2.Text = RisultatoRicerca
                    txtDato3.Focus()
                Else
                    txtDato2.Focus()
                End If
            Case "cmdHelp3"
                'CLIENTI
                Dim frmRic As New frmRicerca
                frmRic.CortruisciRicerca("ANA_CLI_FOR", "")
                frmRic.ShowDialog()
                If RisultatoRicerca <> "" Then
                    txtDato2.Text = RisultatoRicerca
                    ' The client search returns two values: the state code in RisultatoRicerca and
                    ' the VAT code in RisultatoRicerca1.
                    txtDato3.Text = RisultatoRicerca1
                    Denominazione_CLIFOR()
                    txtDato4.Focus()
                Else
                    txtDato3.Focus()
                End If
            Case "cmdHelp7"
                'Codice Servizio
                Dim frmRic As New frmRicerca
                frmRic.CortruisciRicerca("CODICE_SERVIZIO", "")
                frmRic.ShowDialog()
                If RisultatoRicerca <> "" Then
                    ' A five-character service code gets a trailing "0", so "12345" is stored as
                    ' "123450"; other lengths are copied unchanged.
                    If Len(RisultatoRicerca) = 5 Then
                        txtDato7.Text = RisultatoRicerca & "0"
                    Else
                        txtDato7.Text = RisultatoRicerca
                    End If
                    cmbDato8.Focus()
                Else
                    txtDato7.Focus()
                End If
            Case "cmdHelp10"
                'STATI
                Dim frmRic As New frmRicerca
                frmRic.CortruisciRicerca("PAESI_INTERNAZIONALI", "")
                frmRic.ShowDialog()
                If RisultatoRicerca <> "" Then
                    txtDato10.Text = RisultatoRicerca
                    txtDato10.Focus()
                Else
                    txtDato10.Focus()
                End If
        End Select
    End Sub

    Private Function ControllaDati() As Boolean
        '###################################################################################
        'Controllo dati INTRA-1
        '-----------------------------------------------------------------------------------
        'Prima di salvare il rigo INTRA-1, controllo la validità dei dati.
        ''###################################################################################
        On Error GoTo gestioneErrore
        Dim rsStati As New ADODB.Recordset
        Dim bInfo As Boolean = False

        ' Checks run in field order and stop at the first failure, which shows a message, moves
        ' focus to that field and returns False.
        ControllaDati = True
        If Trim(txtDato2.Text) = "" Then
            MsgBox("Campo 'Stato' obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")
            txtDato2.Focus()
            ControllaDati = False
            Exit Function
        Else
            ' Quotes are doubled so a typed apostrophe stays inside the SQL string literal; the
            ' state is valid only if the STATO table returns a row.
            rsStati.Open("SELECT CODICE FROM STATO WHERE CODICE='" & Replace(txtDato2.Text, "'", "''") & "'", basModulo.Base, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            If rsStati.EOF Then
                MsgBox("Campo 'Stato' inesistente in archivio.", MsgBoxStyle.Exclamation, "Controllo")
                rsStati.Close()
                txtDato2.Focus()
                ControllaDati = False
                Exit Function
            Else
                rsStati.Close()
            End If
        End If
        If Trim(txtDato3.Text) = "" Then
            MsgBox("Campo 'Codice IVA' obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")
            txtDato3.Focus()
            ControllaDati = False
            Exit Function
        Else
            ' A formally wrong VAT code is only a warning: answering Yes (No is the default
            ' button) lets the check go on.
            If basModulo.ControlloCodiceIVAEuropeo(txtDato2.Text, txtDato3.Text) = False Then
                If MsgBox("Codice IVA formalmente errato. Continuare?", MsgBoxStyle.Exclamation + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo, "Controllo Partita IVA Europeo") = MsgBoxResult.No Then
                    txtDato3.Focus()
                    ControllaDati = False
                    Exit Function
                End If
            End If
        End If
        If txtDato4.Text = 0 Then
            MsgBox("Campo 'Ammontare delle operazioni in euro' obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")
            txtDato4.Focus()
            ControllaDati = False
            Exit Function
        End If
        ' A missing document number is also only a warning, which the user can accept.
        If Trim(txtDato5.Text) = "" Then
            If MsgBox("Non è stato compilato il campo 'Numero.' Continuare?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Controllo") = MsgBoxResult.No Then
                txtDato5.Focus()
                ControllaDati = False
                Exit Function
            End If
        End If
        ' An empty date passes here; Salva then clears Dato(6) if the number is empty too.
        If Trim(dtpDato6.Text) <> "" Then
            If Not IsDate(dtpDato6.Text) Then
                MsgBox("Formato data errato. Formato corretto 'gg/mm/aa'", MsgBoxStyle.Exclamation, "Controllo")
                dtpDato6.Focus()
                ControllaDati = False
                Exit Function
            End If
        End If
        If Trim(txtDato7.Text) = "" Then
            MsgBox("Campo 'Codice servizio' obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")
            txtDato7.Focus()
            ControllaDati = False
            Exit Function
        End If
        bInfo = False
        ' The service mode must match one of the two combo texts exactly, including the letter,
        ' spaces and the accented "più".
        If cmbDato8.Text = "I - Istantanea" Then bInfo = True
        If cmbDato8.Text = "R - A più riprese" Then bInfo = True
        If bInfo = False Then
            MsgBox("Campo 'Modalità di erogazione' non valido.", MsgBoxStyle.Exclamation, "Controllo")
            cmbDato8.Focus()
            ControllaDati = False
            Exit Function
        End If
        bInfo = False
        ' The payment mode must likewise match one of the three listed texts exactly.
        If cmbDato9.Text = "A - Accredito" Then bInfo = True
        If cmbDato9.Text = "B - Bonifico" Then bInfo = True
        If cmbDato9.Text = "X - Altro" Then bInfo = True
        If bInfo = False Then
            MsgBox("Campo 'Modalità di incasso' non valido.", MsgBoxStyle.Exclamation, "Controllo")
            cmbDato9.Focus()
            ControllaDati = False
            Exit Function
        End If
        ' The payment country is optional; when given it must exist in PAESI_INTERNAZIONALI.
        If Trim(txtDato10.Text) <> "" Then
            rsStati.Open("SELECT CODICE FROM PAESI_INTERNAZIONALI WHERE CODICE='" & Replace(txtDato10.Text, "'", "''") & "'", basModulo.Base, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            If rsStati.EOF Then
                MsgBox("Campo 'Paese di pagamento' inesistente in archivio.", MsgBoxStyle.Exclamation, "Controllo")
                rsStati.Close()
                txtDato10.Focus()
                ControllaDati = False
                Exit Function
            Else
                rsStati.Close()
            End If
        End If
        Exit Function
gestioneErrore:
        ' A result of "N" from GestioneERRORE resumes at the statement after the failing one, so
        ' the remaining checks still run; any other result makes the function return False.
        Select Case GestioneERRORE(Err.Number, Err.Description, Me.Text & " ControllaDati", False)
            Case "N"
                Resume Next
            Case Else
                ControllaDati = False
        End Select

    End Function
    'Accetta solo numeri con la virgola
    Private Sub txtDato_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Turns a typed point into a comma, the decimal separator this entry uses.
        If e.KeyChar = "." Then e.KeyChar = ","
        If e.KeyChar = "-" Then e.KeyChar = ""
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' No discards the row by blanking Dato(1); Yes runs the same checks and save as OK; Cancel
        ' or closing the box leaves the form open.
        Select Case MsgBox("Salvare prima di uscire?", MsgBoxStyle.YesNoCancel + MsgBoxStyle.Question, Me.Text)
            Case MsgBoxResult.No
                Dato(1) = ""
                Me.Close()
                Me.Dispose()
                Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Case MsgBoxResult.Yes
                If ControllaDati() Then
                    Salva()
                    Me.Close()
                    Me.Dispose()
                End If
            Case Else
                Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        End Select
    End Sub

    ''' <summary>
    ''' Runs when the state or VAT code field loses focus, and also from Rigo and the client search.
    ''' </summary>
    Private Sub Denominazione_CLIFOR() Handles txtDato2.LostFocus, txtDato3.LostFocus
        On Error GoTo gestioneErrore
        Dim rsClifor As New ADODB.Recordset

        ' The lookup needs both codes; with no match or a NULL name, the name already shown is
        ' left as it is.
        If Trim(txtDato2.Text) <> "" And Trim(txtDato3.Text) <> "" Then
            ' The literal 3 and 1 are the ADO values for a static cursor and read-only lock.
            rsClifor.Open("SELECT DENOMINAZIONE" & " " & _
                          "FROM [ANA_CLI_FOR]" & " " & _
                          "WHERE CODICESTATO='" & FmtSQLPar(txtDato2.Text) & "'" & " " & _
                          "AND CODICEIVA='" & FmtSQLPar(txtDato3.Text) & "'", basModulo.Base, 3, 1)
            If Not (rsClifor.EOF) Then
                If Not IsDBNull(rsClifor.Fields("DENOMINAZIONE").Value) Then
                    txtDenominazione.Text = rsClifor.Fields("DENOMINAZIONE").Value
                End If
            End If
            rsClifor.Close()
            ' The formal VAT check runs on every such call, so the warning can show again on each
            ' focus change while the code stays wrong.
            If basModulo.ControlloCodiceIVAEuropeo(txtDato2.Text, txtDato3.Text) = False Then
                MsgBox("Codice IVA formalmente errato.", MsgBoxStyle.Exclamation, "Controllo Partita IVA Europeo")
            End If
        End If
        Exit Sub
gestioneErrore:
        ' Only "N" resumes at the next statement; any other answer simply leaves the routine.
        Select Case GestioneERRORE(Err.Number, Err.Description, Me.Text & " Denominazione_CLIFOR", False)
            Case "N"
                Resume Next
        End Select
    End Sub

    Private Sub cmdControlloVAT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdControlloVAT.Click
        Dim ControlloVat As New clsControlloVAT2023.ControlloVat

        Me.Cursor = Cursors.WaitCursor
        If Trim(txtDato2.Text) <> "" And Trim(txtDato3.Text) <> "" Then
            ' Unlike the formal check in ControllaDati, this calls ControlloPartitaIVA; a failure
            ' with empty RestituisciErrorePIVA is read as a wrong code, and a failure with text
            ' shows that text as an error.
            If ControlloVat.ControlloPartitaIVA(txtDato2.Text, txtDato3.Text) = True Then
                MsgBox("Codice IVA Corretto.", MsgBoxStyle.Information, "Controllo Partita IVA Europeo")
            Else
                If Len(ControlloVat.RestituisciErrorePIVA) = 0 Then
                    MsgBox("Codice IVA errato.", MsgBoxStyle.Exclamation, "Controllo Partita IVA Europeo")
                Else
                    ' The wait cursor is reset before the modal error box so the user doesn't see
                    ' it while reading the message.
                    Me.Cursor = Cursors.Default
                    MsgBox(ControlloVat.RestituisciErrorePIVA, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Controllo Partita IVA Europeo")
                End If
            End If
        Else
            MsgBox("Dati insufficienti per fare il controllo del codice iva.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Controllo Partita IVA Europeo")
            ' When both codes are blank the second Focus call wins, so the VAT code field ends up
            ' focused.
            If Trim(txtDato2.Text) = "" Then
                txtDato2.Focus()
            End If
            If Trim(txtDato3.Text) = "" Then
                txtDato3.Focus()
            End If
        End If
        Me.Cursor = Cursors.Default
    End Sub
End Class
