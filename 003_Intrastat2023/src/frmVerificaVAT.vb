' Runs a VAT-number check on one list (1 to 5) of the Intrastat model shown in frmModello and
' lists every failure in this window's grid. ControlloVAT must be called first: it stores the list
' number and model type and builds the caption. On first activation, LanciaControlloVAT walks the
' non-deleted rows of the matching frmModello table and passes each state and number pair to
' ControllaDatiVat. That method applies a formal check, then the online check, and records each
' failure through AggiungiRiga. The error counter and the skip-service flag are shared by all rows
' of a run, and only Ricontrolla resets them.
Imports System.Windows.Forms
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Docking
Imports ZallaFenGestioneErrore.basGestioneErrore

Public Class frmVerificaVAT
    ''' <summary>
    ''' List number as text, "1" to "5", set by ControlloVAT and read by LanciaControlloVAT to pick
    ''' the grid, the table, the columns and the summary label.
    ''' </summary>
    Private cLista As String
    ''' <summary>
    ''' Ricevo la lista (1...5) e faccio partire il controllo partitaIVA
    ''' </summary>
    Public Sub ControlloVAT(Lista As String,
                            Modello As String,
                            Periodicità As String,
                            Periodo As String,
                            RSAzienda As String,
                            vTipoModello As String)
        ' Only stores state and builds the caption; the check itself runs later, from the
        ' Activated handler, so both fields must be set before the form is shown.
        cLista = Lista
        GrpModello.Text = RSAzienda & " " & Modello
        TipoModello = vTipoModello
        ' Each list adds its own suffix plus period type and period, e.g. list "2" with Modello
        ' "M", Periodicità "Mensile", Periodo "03" gives RSAzienda & " M Ter Mensile 03"; any
        ' other list value leaves the caption without a suffix.
        Select Case cLista
            Case "1"
                'TabBis
                GrpModello.Text = GrpModello.Text & " Bis " & Periodicità & " " & Periodo
            Case "2"
                'TabTer
                GrpModello.Text = GrpModello.Text & " Ter " & Periodicità & " " & Periodo
            Case "3"
                'TabQuater
                GrpModello.Text = GrpModello.Text & " Quater " & Periodicità & " " & Periodo
            Case "4"
                'TabQuinque
                GrpModello.Text = GrpModello.Text & " Quinquies " & Periodicità & " " & Periodo
            Case "5"
                'TabSexsies
                GrpModello.Text = GrpModello.Text & " Sexsies " & Periodicità & " " & Periodo
        End Select
        ' The window caption copies the group caption and is also the prefix used in error
        ' reports.
        Text = GrpModello.Text
    End Sub
    ''' <summary>
    ''' Faccio partire il controllo delle partite iva nel modello
    ''' </summary>
    Private Sub LanciaControlloVAT()
        Dim cGridView As DevExpress.XtraGrid.Views.Grid.GridView
        Dim cGrid As DevExpress.XtraGrid.GridControl
        Dim i As Integer
        ' The Bis grid is assigned up front, so cGridView and cGrid hold a value even when cLista
        ' matches none of the cases below.
        cGridView = frmModello.GridViewBis
        cGrid = frmModello.GridControlBis
        ' The form is disabled and the wait cursor shown for the whole run; the Finally block
        ' restores both even when an exception ends the loop early.
        Me.Enabled = False
        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Try
        'Controllo il grid
        Select Case cLista
            Case "1"
                cGridView = frmModello.GridViewBis
                cGrid = frmModello.GridControlBis
            Case "2"
                cGridView = frmModello.GridViewTer
                cGrid = frmModello.GridControlTer
            Case "3"
                cGridView = frmModello.GridViewQuater
                cGrid = frmModello.GridControlQuater
            Case "4"
                cGridView = frmModello.GridViewQuinquies
                cGrid = frmModello.GridControlQuinquies
            Case "5"
                cGridView = frmModello.GridViewSexsies
                cGrid = frmModello.GridControlSexsies
        End Select
        ' With an empty grid, no row is checked and the summary label on frmModello keeps its
        ' previous text and colour.
        If cGridView.RowCount <> 0 Then
            Dim ControllaPIVA As Boolean = True
            ' Model type "C" reads the M_INTRA_1_* tables; any other type reads the M_INTRA_2_*
            ' tables, and that branch has cases for lists 1 to 4 only.
            If TipoModello = "C" Then
                Select Case cLista
                    Case "1"
                        If frmModello.dsBis.Tables("M_INTRA_1_BIS").Rows.Count > 0 Then
                            For i = 0 To frmModello.dsBis.Tables("M_INTRA_1_BIS").Rows.Count - 1
                                With frmModello.dsBis.Tables("M_INTRA_1_BIS").Rows(i)
                                    ' Deleted rows are skipped because reading the fields of a
                                    ' deleted DataRow raises an exception.
                                    If .RowState <> System.Data.DataRowState.Deleted Then
                                        ' The flag is reset for every row so that a
                                        ' statistics-only row does not switch off the check for
                                        ' the rows after it.
                                        ControllaPIVA = True
                                        If TipoModello = "C" Then
                                            ' Rows whose column 20 holds either statistics-only
                                            ' text still reach ControllaDatiVat with the flag
                                            ' False. Nothing is recorded for them, so they end up
                                            ' in the "Corretti" count.
                                            If .Item(20) = "Mensile solo dati statistici minore 20 milioni di euro" Then
                                                'Righe senza controllo partita Iva
                                                ControllaPIVA = False
                                            End If
                                            If .Item(20) = "Mensile solo dati statistici maggiore 20 milioni di euro" Then
                                                'Righe senza controllo partita Iva
                                                ControllaPIVA = False
                                            End If
                                        Else
                                            If .Item(21) = "Mensile solo dati statistici minore 20 milioni di euro" Then
                                                'Righe senza controllo partita Iva
                                                ControllaPIVA = False
                                            End If
                                            If .Item(21) = "Mensile solo dati statistici maggiore 20 milioni di euro" Then
                                                'Righe senza controllo partita Iva
                                                ControllaPIVA = False
                                            End If
                                        End If
                                        ' For list 1, column 6 is the state, column 7 is the VAT
                                        ' number and column 5 is the progressive number shown in
                                        ' the error row.
                                        ControllaDatiVat(ControllaPIVA, CType(.Item(6), String), CType(.Item(7), String), CType(.Item(5), String))
                                    End If
                                End With
                            Next
                        End If
                    Case "2"
                        If frmModello.dsTer.Tables("M_INTRA_1_TER").Rows.Count > 0 Then
                            For i = 0 To frmModello.dsTer.Tables("M_INTRA_1_TER").Rows.Count - 1
                                With frmModello.dsTer.Tables("M_INTRA_1_TER").Rows(i)
                                    If .RowState <> System.Data.DataRowState.Deleted Then
                                        ControllaPIVA = True
                                        ' List 2 reads the state and number from columns 9 and 10;
                                        ' the progressive number is still column 5.
                                        ControllaDatiVat(ControllaPIVA, CType(.Item(9), String), CType(.Item(10), String), CType(.Item(5), String))
                                    End If
                                End With
                            Next
                        End If
                    Case "3"
                        If frmModello.dsQuater.Tables("M_INTRA_1_QUATER").Rows.Count > 0 Then
                            For i = 0 To frmModello.dsQuater.Tables("M_INTRA_1_QUATER").Rows.Count - 1
                                With frmModello.dsQuater.Tables("M_INTRA_1_QUATER").Rows(i)
                                    If .RowState <> System.Data.DataRowState.Deleted Then
                                        ControllaPIVA = True
                                        ControllaDatiVat(ControllaPIVA, CType(.Item(6), String), CType(.Item(7), String), CType(.Item(5), String))
                                    End If
                                End With
                            Next
                        End If
                    Case "4"
                        If frmModello.dsQuiquies.Tables("M_INTRA_1_QUINQUIES").Rows.Count > 0 Then
                            For i = 0 To frmModello.dsQuiquies.Tables("M_INTRA_1_QUINQUIES").Rows.Count - 1
                                With frmModello.dsQuiquies.Tables("M_INTRA_1_QUINQUIES").Rows(i)
                                    If .RowState <> System.Data.DataRowState.Deleted Then
                                        ControllaPIVA = True
                                        ' List 4 reads the state and number from columns 10 and
                                        ' 11.
                                        ControllaDatiVat(ControllaPIVA, CType(.Item(10), String), CType(.Item(11), String), CType(.Item(5), String))
                                    End If
                                End With
                            Next
                        End If

                    Case "5"
                        If frmModello.dsSexsies.Tables("M_INTRA_1_SEXSIES").Rows.Count > 0 Then
                            For i = 0 To frmModello.dsSexsies.Tables("M_INTRA_1_SEXSIES").Rows.Count - 1
                                With frmModello.dsSexsies.Tables("M_INTRA_1_SEXSIES").Rows(i)
                                    If .RowState <> System.Data.DataRowState.Deleted Then
                                        ControllaPIVA = True
                                        ' List 5 holds two state and number pairs per row, columns
                                        ' 6 and 7 then 9 and 10. Each pair is checked separately
                                        ' and both add to the same error counter.
                                        ControllaDatiVat(ControllaPIVA, CType(.Item(6), String), CType(.Item(7), String), CType(.Item(5), String))
                                        ControllaDatiVat(ControllaPIVA, CType(.Item(9), String), CType(.Item(10), String), CType(.Item(5), String))
                                    End If
                                End With
                            Next
                        End If
                End Select
            Else
                Select Case cLista
                    Case "1"
                        If frmModello.dsBis.Tables("M_INTRA_2_BIS").Rows.Count > 0 Then
                            For i = 0 To frmModello.dsBis.Tables("M_INTRA_2_BIS").Rows.Count - 1
                                With frmModello.dsBis.Tables("M_INTRA_2_BIS").Rows(i)
                                    If .RowState <> System.Data.DataRowState.Deleted Then
                                        ControllaPIVA = True
                                        ' In this branch TipoModello is not "C", so the Else part
                                        ' runs and column 21 is the one compared.
                                        If TipoModello = "C" Then
                                            If .Item(20) = "Mensile solo dati statistici minore 20 milioni di euro" Then
                                                'Righe senza controllo partita Iva
                                                ControllaPIVA = False
                                            End If
                                            If .Item(20) = "Mensile solo dati statistici maggiore 20 milioni di euro" Then
                                                'Righe senza controllo partita Iva
                                                ControllaPIVA = False
                                            End If
                                        Else
                                            If .Item(21) = "Mensile solo dati statistici minore 20 milioni di euro" Then
                                                'Righe senza controllo partita Iva
                                                ControllaPIVA = False
                                            End If
                                            If .Item(21) = "Mensile solo dati statistici maggiore 20 milioni di euro" Then
                                                'Righe senza controllo partita Iva
                                                ControllaPIVA = False
                                            End If
                                        End If
                                        ControllaDatiVat(ControllaPIVA, CType(.Item(6), String), CType(.Item(7), String), CType(.Item(5), String))
                                    End If
                                End With
                            Next
                        End If
                    Case "2"
                        If frmModello.dsTer.Tables("M_INTRA_2_TER").Rows.Count > 0 Then
                            For i = 0 To frmModello.dsTer.Tables("M_INTRA_2_TER").Rows.Count - 1
                                With frmModello.dsTer.Tables("M_INTRA_2_TER").Rows(i)
                                    If .RowState <> System.Data.DataRowState.Deleted Then
                                        ControllaPIVA = True
                                        ' The non-"C" tables use the same column positions as
                                        ' their "C" counterparts for each list.
                                        ControllaDatiVat(ControllaPIVA, CType(.Item(9), String), CType(.Item(10), String), CType(.Item(5), String))
                                    End If
                                End With
                            Next
                        End If
                    Case "3"
                        If frmModello.dsQuater.Tables("M_INTRA_2_QUATER").Rows.Count > 0 Then
                            For i = 0 To frmModello.dsQuater.Tables("M_INTRA_2_QUATER").Rows.Count - 1
                                With frmModello.dsQuater.Tables("M_INTRA_2_QUATER").Rows(i)
                                    If .RowState <> System.Data.DataRowState.Deleted Then
                                        ControllaPIVA = True
                                        ControllaDatiVat(ControllaPIVA, CType(.Item(6), String), CType(.Item(7), String), CType(.Item(5), String))
                                    End If
                                End With
                            Next
                        End If
                    Case "4"
                        If frmModello.dsQuiquies.Tables("M_INTRA_2_QUINQUIES").Rows.Count > 0 Then
                            For i = 0 To frmModello.dsQuiquies.Tables("M_INTRA_2_QUINQUIES").Rows.Count - 1
                                With frmModello.dsQuiquies.Tables("M_INTRA_2_QUINQUIES").Rows(i)
                                    If .RowState <> System.Data.DataRowState.Deleted Then
                                        ControllaPIVA = True
                                        ControllaDatiVat(ControllaPIVA, CType(.Item(10), String), CType(.Item(11), String), CType(.Item(5), String))
                                    End If
                                End With
                            Next
                        End If

                End Select
            End If
            ' The summary counts the grid rows as checked and the rest as correct; e.g. 10 rows
            ' with cPIVAErrate 3 gives "Codici iva controllati: 10 Errati: 3 Corretti: 7", on a
            ' red background because errors exist.
            Select Case cLista
                Case "1"
                    'TabBis
                    'Label
                    frmModello.lblControlloPIVA1.Text = "Codici iva controllati: " & cGridView.RowCount & " Errati: " & cPIVAErrate & " Corretti: " & cGridView.RowCount - cPIVAErrate

                    If cPIVAErrate > 0 Then
                        frmModello.lblControlloPIVA1.BackColor = System.Drawing.Color.Red
                    Else
                        frmModello.lblControlloPIVA1.BackColor = System.Drawing.Color.Green
                    End If

                Case "2"
                    'TabTer
                    'Label
                    frmModello.lblControlloPIVA2.Text = "Codici iva controllati: " & cGridView.RowCount & " Errati: " & cPIVAErrate & " Corretti: " & cGridView.RowCount - cPIVAErrate
                    If cPIVAErrate > 0 Then
                        frmModello.lblControlloPIVA2.BackColor = System.Drawing.Color.Red
                    Else
                        frmModello.lblControlloPIVA2.BackColor = System.Drawing.Color.Green
                    End If

                Case "3"
                    'TabQuater
                    'Label
                    frmModello.lblControlloPIVA3.Text = "Codici iva controllati: " & cGridView.RowCount & " Errati: " & cPIVAErrate & " Corretti: " & cGridView.RowCount - cPIVAErrate
                    If cPIVAErrate > 0 Then
                        frmModello.lblControlloPIVA3.BackColor = System.Drawing.Color.Red
                    Else
                        frmModello.lblControlloPIVA3.BackColor = System.Drawing.Color.Green
                    End If

                Case "4"
                    'TabQuinque
                    'Label
                    frmModello.lblControlloPIVA4.Text = "Codici iva controllati: " & cGridView.RowCount & " Errati: " & cPIVAErrate & " Corretti: " & cGridView.RowCount - cPIVAErrate
                    If cPIVAErrate > 0 Then
                        frmModello.lblControlloPIVA4.BackColor = System.Drawing.Color.Red
                    Else
                        frmModello.lblControlloPIVA4.BackColor = System.Drawing.Color.Green
                    End If

                Case "5"
                    'TabSexsies
                    'Label
                    frmModello.lblControlloPIVA5.Text = "Codici iva controllati: " & cGridView.RowCount * 2 & " Errati: " & cPIVAErrate & " Corretti: " & cGridView.RowCount * 2 - cPIVAErrate
                    If cPIVAErrate > 0 Then
                        frmModello.lblControlloPIVA5.BackColor = System.Drawing.Color.Red
                    Else
                        frmModello.lblControlloPIVA5.BackColor = System.Drawing.Color.Green
                    End If

            End Select

        End If


        Catch ex As Exception
            ' Any exception stops the walk at the current row. Error rows already added stay in
            ' the grid and the summary label is not updated.
            GestioneERRORE(Err.Number, ex.Message, Text & " LanciaControlloVAT", False)
        Finally
            Me.Enabled = True
            Cursor.Current = System.Windows.Forms.Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Running count of failed numbers for the current run, increased only in ControllaDatiVat. It
    ''' is zeroed by Ricontrolla, not by LanciaControlloVAT, so each rerun must go through that
    ''' handler.
    ''' </summary>
    Private cPIVAErrate As Long = 0
    ''' <summary>
    ''' Checks one state and number pair unless Controlla is False. A failure increases cPIVAErrate
    ''' by one and adds one grid row with the reason. The progressive number is converted with CLng
    ''' before AggiungiRiga runs, so a non-numeric value raises into the Catch of
    ''' LanciaControlloVAT.
    ''' </summary>
    Private Sub ControllaDatiVat(Controlla As Boolean,
                                 cstato As String,
                                 cCodiceIVA As String,
                                 cProgressivo As String)
        If Controlla Then
            ' A new checker instance is created for each pair, and its error text is read right
            ' after its own ControlloPartitaIVA call.
            Dim cControlloVat As New clsControlloVAT2023.ControlloVat
            Dim cMotivazione As String
            'Contollo codice IVA formale
            If Not ControlloCodiceIVAEuropeo(cstato, cCodiceIVA) Then
                ' A number that fails the formal check never reaches the online service.
                cMotivazione = "Codice IVA formalmente errato."
                cPIVAErrate = cPIVAErrate + 1
                AggiungiRiga(CLng(cProgressivo), cstato, cCodiceIVA, cMotivazione)
            Else

                ' SaltaControlloWeb stays True until Ricontrolla clears it. Every later formally
                ' valid number of the run is then listed and counted as unavailable without
                ' calling the service.
                If SaltaControlloWeb = False Then
                    If Not cControlloVat.ControlloPartitaIVA(cstato, cCodiceIVA) Then
                        ' An empty error text from the checker means the service gave no reason,
                        ' so the generic message is used.
                        If Len(cControlloVat.RestituisciErrorePIVA) = 0 Then
                            cMotivazione = "Codice IVA errato."
                        Else
                            cMotivazione = cControlloVat.RestituisciErrorePIVA
                            ' These three service messages switch on SaltaControlloWeb. The
                            ' current number is still counted and listed with the message just
                            ' received.
                            If cMotivazione = "Servizio non disponibile, riprovare più tardi" Then
                                SaltaControlloWeb = True
                            End If
                            If cMotivazione = "Timeout scaduto, riprovare più tardi" Then
                                SaltaControlloWeb = True
                            End If
                            If cMotivazione = "Server occupato, riprovare più tardi" Then
                                SaltaControlloWeb = True
                            End If
                        End If
                        cPIVAErrate = cPIVAErrate + 1
                        AggiungiRiga(CLng(cProgressivo), cstato, cCodiceIVA, cMotivazione)
                    End If
                Else
                    ' The same text the service returns when unavailable is used here, so skipped
                    ' numbers look alike in the grid.
                    cMotivazione = "Servizio non disponibile, riprovare più tardi"
                    cPIVAErrate += 1
                    AggiungiRiga(CLng(cProgressivo), cstato, cCodiceIVA, cMotivazione)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Set by ControllaDatiVat after a service-availability failure and cleared only by
    ''' Ricontrolla; it starts False so the first run calls the service.
    ''' </summary>
    Private SaltaControlloWeb As Boolean = False
    ''' <summary>
    ''' Appends one row to the ControlloVAT table that feeds the grid. The name shown is looked up
    ''' in ANA_CLI_FOR by state and VAT number. It is public, so it can be called without running a
    ''' check.
    ''' </summary>
    Public Sub AggiungiRiga(ProgressivoErrato As Long,
                            StatoErrato As String,
                            CodiceIVAErrato As String,
                            Motivazione As String)
        ' With this handler, any failure in the lookup or the row fill goes to Errore. There the
        ' caller's choice decides whether the code goes on with the next statement or leaves.
        On Error GoTo Errore
        Dim Tb As New ADODB.Recordset
        Dim NomeCliFor As String = ""
        ' The name lookup runs only when both state and number are non-blank; otherwise NomeDem is
        ' stored as an empty string.
        If Trim(StatoErrato) <> "" And
            Trim(CodiceIVAErrato) <> "" Then
            ' Single quotes in both values are doubled so that the literals stay valid inside the
            ' SQL string. The read is forward-only and read-only because only the first match is
            ' used.
            Tb.Open("SELECT DENOMINAZIONE FROM [ANA_CLI_FOR] WHERE CODICESTATO='" & Replace(StatoErrato, "'", "''") & "' AND CODICEIVA='" & Replace(CodiceIVAErrato, "'", "''") & "'", Base, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If Not Tb.EOF Then
                ' A missing or null DENOMINAZIONE leaves the name empty rather than failing the
                ' conversion to String.
                If Not IsDBNull(Tb.Fields("DENOMINAZIONE").Value) Then
                    NomeCliFor = Tb.Fields("DENOMINAZIONE").Value
                End If
            End If
            Tb.Close()
        End If

        ' The row is added to the table before its fields are filled, inside BeginEdit and
        ' EndEdit, so the bound grid sees the values once EndEdit completes.
        Dim dRiga As DataRow = DataSetControlloVAT.Tables("ControlloVAT").NewRow
        DataSetControlloVAT.Tables("ControlloVAT").Rows.Add(dRiga)
        dRiga.BeginEdit()
        dRiga("ProgressivoErrato") = ProgressivoErrato
        dRiga("StatoErrato") = StatoErrato
        dRiga("CodiceIVAErrato") = CodiceIVAErrato
        dRiga("NomeDem") = NomeCliFor
        dRiga("Motivazione") = Motivazione
        dRiga.EndEdit()
        Exit Sub
Errore:
        ' A reply of "N" from GestioneERRORE ends the sub; any other reply resumes at the
        ' statement after the one that failed, so a row may be added with an empty name.
        If GestioneERRORE(Err.Number, Err.Description, Text & " AggiungiRiga", False) <> "N" Then
            Resume Next
        End If
    End Sub

    Private Sub frmVerificaVAT_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Activated fires every time the window regains focus; the flag limits the automatic check
        ' to the first activation, and later checks come only from Ricontrolla.
        If Not FrmGiàAttiva Then
            FrmGiàAttiva = True
            LanciaControlloVAT()
        End If
    End Sub

    ''' <summary>
    ''' Set on first activation and never cleared, so closing and reusing the same instance would
    ''' not rerun the check.
    ''' </summary>
    Private FrmGiàAttiva As Boolean = False
    ''' <summary>
    ''' Model type passed to ControlloVAT; "C" selects the M_INTRA_1_* tables and also the column-20
    ''' test for list 1.
    ''' </summary>
    Private TipoModello As String
    Private Sub frmVerificaVAT_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' The form is disposed once closed, so a new instance is needed for each check.
        Me.Dispose()
    End Sub

    Private Sub BarButtonItemStampa_ItemClick(sender As Object, e As ItemClickEventArgs) Handles BarButtonItemStampa.ItemClick
        ' Opens the DevExpress ribbon print preview of the grid listing the failed numbers.
        GridControlControlloVAT.ShowRibbonPrintPreview()
    End Sub

    Private Sub BarButtonItemRicontrolla_ItemClick(sender As Object, e As ItemClickEventArgs) Handles BarButtonItemRicontrolla.ItemClick
        ' The error rows, the counter and the skip flag are all cleared before the rerun. Without
        ' this, the counts would add onto the previous run and a past service failure would keep
        ' every number from being checked online.
        DataSetControlloVAT.Tables("ControlloVAT").Clear()
        cPIVAErrate = 0
        SaltaControlloWeb = False
        LanciaControlloVAT()
    End Sub

    Private Sub BarButtonItemEsci_ItemClick(sender As Object, e As ItemClickEventArgs) Handles BarButtonItemEsci.ItemClick
        Me.Close() ' Close ends ShowDialog (Mono leaves frmModello disabled after a bare Dispose); FormClosed disposes
    End Sub
End Class
