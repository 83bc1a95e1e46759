' Handles the right-click and ribbon commands of the model form's row grids: adding, editing and
' deleting rows, clearing or printing a whole section, opening lookup tables and checks, and
' switching between monthly and quarterly periods. Each grid command picks its grid from the
' selected tab, where pages 1 to 5 map to the Bis, Ter, Quater, Quinquies and Sexsies grids, and
' TipoModello picks the INTRA1 dialogs when it is "C" and the INTRA2 ones otherwise. Row data
' travels through the shared Dato array: SvuotaDati or RiempiDati fill it before a dialog opens,
' the dialog leaves its values there, and AggiungiRiga copies Dato(2) through Dato(15) into the
' grid. These calls must therefore stay in that order.
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base

Partial Public Class frmModello
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Adds a new row to the grid of the current tab. Dato is cleared first so that values from an
    ''' earlier edit cannot leak into the new row. The dialog then sets Dato(1) to "1" to report
    ''' confirmation, and only in that case are the fourteen values Dato(2) to Dato(15) passed to
    ''' AggiungiRiga.
    ''' </summary>
    Private Sub TastoDxInserisci_Rigo()
        ' ** Inserisci rigo 

        Dim GridControl As GridControl = GridControlBis

        'Pulisco le variabili pubbliche che uso per i dati
        SvuotaDati()

        ' flag che mi dice se inserimento di un nuovo rigo o modificare uno esistente
        Select Case tabModello.SelectedPageIndex
            ' Rigo(False, False, False) opens the dialog in insert mode, with the same False
            ' values the edit path passes as its first argument and as the CliFor and Ft flags.
            Case 1
                GridControl = GridControlBis
                If TipoModello = "C" Then
                    frmINTRA1Bis.Rigo(False, False, False)
                    frmINTRA1Bis.ShowDialog()
                Else
                    frmINTRA2Bis.Rigo(False, False, False)
                    frmINTRA2Bis.ShowDialog()
                End If
            Case 2
                GridControl = GridControlTer
                If TipoModello = "C" Then
                    frmINTRA1Ter.Rigo(False, False, False)
                    frmINTRA1Ter.ShowDialog()
                Else
                    frmINTRA2Ter.Rigo(False, False, False)
                    frmINTRA2Ter.ShowDialog()
                End If
            Case 3
                GridControl = GridControlQuater
                If TipoModello = "C" Then
                    frmINTRA1Quater.Rigo(False, False, False)
                    frmINTRA1Quater.ShowDialog()
                Else
                    frmINTRA2Quater.Rigo(False, False, False)
                    frmINTRA2Quater.ShowDialog()
                End If
            Case 4
                GridControl = GridControlQuinquies
                If TipoModello = "C" Then
                    frmINTRA1Quinquies.Rigo(False, False, False)
                    frmINTRA1Quinquies.ShowDialog()
                Else
                    frmINTRA2Quinquies.Rigo(False, False, False)
                    frmINTRA2Quinquies.ShowDialog()
                End If
            ' The Sexsies page has only an INTRA1 dialog, so when TipoModello is not "C" no dialog
            ' opens and Dato stays as SvuotaDati left it.
            Case 5
                GridControl = GridControlSexsies
                If TipoModello = "C" Then
                    frmINTRA1Sexsies.Rigo(False, False, False)
                    frmINTRA1Sexsies.ShowDialog()
                End If
        End Select
        '---------
        'Carica a griglia,se richiesto premuto OK
        If Dato(1) = "1" Then
            ' AggiungiRiga gets False for its second argument, which the edit path fills from
            ' AggiungiRigaModifica. For example, after the Ter dialog confirms, Dato(1) is "1" and
            ' Dato(2..15) become the new row in GridControlTer.
            With GridControl
                AggiungiRiga(GridControl, False, Dato(2), Dato(3), Dato(4), Dato(5), Dato(6), Dato(7),
                                 Dato(8), Dato(9), Dato(10), Dato(11), Dato(12), Dato(13), Dato(14), Dato(15))
            End With
        End If

    End Sub

    ''' <summary>
    ''' Edits the first selected row of the current tab's grid. The row is copied into Dato with
    ''' RiempiDati, and the dialog opens in edit mode with the caller's CliFor and Ft flags. If the
    ''' dialog returns Cancel nothing is written back. Otherwise Dato(2) to Dato(15) go to
    ''' AggiungiRiga together with AggiungiRigaModifica, which the caller uses to choose how
    ''' AggiungiRiga treats the edited values. Tab 0 matches no case, so nothing happens there.
    ''' </summary>
    Private Sub TastoDx_ModificaRigo(ByVal AggiungiRigaModifica As Boolean, ByVal CliFor As Boolean, ByVal Ft As Boolean)
        Dim GridControl As GridControl = GridControlBis
        ' ** Modifica rigo 
        Select Case tabModello.SelectedPageIndex
            Case 1
                GridControl = GridControlBis
                ' With a multiple selection only Selezione(0), the first selected handle, is
                ' edited. An empty selection leaves the method before Dato is touched.
                Dim Selezione() As Integer = GridViewBis.GetSelectedRows()
                'Se non ho righi selezionati esco
                If Selezione.Length = 0 Then Exit Sub
                'Richiama riga selezionata
                Dim Linea As DataRowView = GridViewBis.GetRow(Selezione(0))
                'Carica Array dati con il rigo del File
                RiempiDati(Linea, GridViewBis.Columns.Count)
                If TipoModello = "C" Then
                    frmINTRA1Bis.Rigo(True, CliFor, Ft)
                    If frmINTRA1Bis.ShowDialog = DialogResult.Cancel Then Exit Sub 'controllo se premuto pulsante esci senza salvare
                Else
                    frmINTRA2Bis.Rigo(True, CliFor, Ft)
                    If frmINTRA2Bis.ShowDialog = DialogResult.Cancel Then Exit Sub 'controllo se premuto pulsante esci senza salvare
                End If
                ' This runs only after a non-Cancel dialog result, because the Cancel checks above
                ' exit the method first.
                AggiungiRiga(GridControl, AggiungiRigaModifica, Dato(2), Dato(3), Dato(4), Dato(5), Dato(6), Dato(7),
                                 Dato(8), Dato(9), Dato(10), Dato(11), Dato(12), Dato(13), Dato(14), Dato(15))
            Case 2
                GridControl = GridControlTer
                Dim Selezione() As Integer = GridViewTer.GetSelectedRows()
                'Se non ho righi selezionati esco
                If Selezione.Length = 0 Then Exit Sub
                'Richiama riga selezionata
                Dim Linea As DataRowView = GridViewTer.GetRow(Selezione(0))
                'Carica Array dati con il rigo del File
                RiempiDati(Linea, GridViewTer.Columns.Count)
                If TipoModello = "C" Then
                    frmINTRA1Ter.Rigo(True, CliFor, Ft)
                    If frmINTRA1Ter.ShowDialog = DialogResult.Cancel Then Exit Sub 'controllo se premuto pulsante esci senza salvare
                Else
                    frmINTRA2Ter.Rigo(True, CliFor, Ft)
                    If frmINTRA2Ter.ShowDialog = DialogResult.Cancel Then Exit Sub 'controllo se premuto pulsante esci senza salvare
                End If
                AggiungiRiga(GridControl, AggiungiRigaModifica, Dato(2), Dato(3), Dato(4), Dato(5), Dato(6), Dato(7),
                                 Dato(8), Dato(9), Dato(10), Dato(11), Dato(12), Dato(13), Dato(14), Dato(15))
            Case 3
                GridControl = GridControlQuater
                Dim Selezione() As Integer = GridViewQuater.GetSelectedRows()
                'Se non ho righi selezionati esco
                If Selezione.Length = 0 Then Exit Sub
                'Richiama riga selezionata
                Dim Linea As DataRowView = GridViewQuater.GetRow(Selezione(0))
                'Carica Array dati con il rigo del File
                RiempiDati(Linea, GridViewQuater.Columns.Count)
                If TipoModello = "C" Then
                    frmINTRA1Quater.Rigo(True, CliFor, Ft)
                    If frmINTRA1Quater.ShowDialog = DialogResult.Cancel Then Exit Sub 'controllo se premuto pulsante esci senza salvare
                Else
                    frmINTRA2Quater.Rigo(True, CliFor, Ft)
                    If frmINTRA2Quater.ShowDialog = DialogResult.Cancel Then Exit Sub 'controllo se premuto pulsante esci senza salvare
                End If
                AggiungiRiga(GridControl, AggiungiRigaModifica, Dato(2), Dato(3), Dato(4), Dato(5), Dato(6), Dato(7),
                                 Dato(8), Dato(9), Dato(10), Dato(11), Dato(12), Dato(13), Dato(14), Dato(15))
            Case 4
                GridControl = GridControlQuinquies
                Dim Selezione() As Integer = GridViewQuinquies.GetSelectedRows()
                'Se non ho righi selezionati esco
                If Selezione.Length = 0 Then Exit Sub
                'Richiama riga selezionata
                Dim Linea As DataRowView = GridViewQuinquies.GetRow(Selezione(0))
                'Carica Array dati con il rigo del File
                RiempiDati(Linea, GridViewQuinquies.Columns.Count)
                If TipoModello = "C" Then
                    frmINTRA1Quinquies.Rigo(True, CliFor, Ft)
                    If frmINTRA1Quinquies.ShowDialog = DialogResult.Cancel Then Exit Sub 'controllo se premuto pulsante esci senza salvare
                Else
                    frmINTRA2Quinquies.Rigo(True, CliFor, Ft)
                    If frmINTRA2Quinquies.ShowDialog = DialogResult.Cancel Then Exit Sub 'controllo se premuto pulsante esci senza salvare
                End If
                AggiungiRiga(GridControl, AggiungiRigaModifica, Dato(2), Dato(3), Dato(4), Dato(5), Dato(6), Dato(7),
                                 Dato(8), Dato(9), Dato(10), Dato(11), Dato(12), Dato(13), Dato(14), Dato(15))
            Case 5
                GridControl = GridControlSexsies
                Dim Selezione() As Integer = GridViewSexsies.GetSelectedRows()
                'Se non ho righi selezionati esco
                If Selezione.Length = 0 Then Exit Sub
                'Richiama riga selezionata
                Dim Linea As DataRowView = GridViewSexsies.GetRow(Selezione(0))
                'Carica Array dati con il rigo del File
                RiempiDati(Linea, GridViewSexsies.Columns.Count)
                ' Only the INTRA1 dialog exists for Sexsies. When TipoModello is not "C" the
                ' dialog is skipped, and AggiungiRiga below receives the values RiempiDati loaded
                ' from the selected row.
                If TipoModello = "C" Then
                    frmINTRA1Sexsies.Rigo(True, CliFor, Ft)
                    If frmINTRA1Sexsies.ShowDialog = DialogResult.Cancel Then Exit Sub 'controllo se premuto pulsante esci senza salvare
                End If
                AggiungiRiga(GridControl, AggiungiRigaModifica, Dato(2), Dato(3), Dato(4), Dato(5), Dato(6), Dato(7),
                                 Dato(8), Dato(9), Dato(10), Dato(11), Dato(12), Dato(13), Dato(14), Dato(15))
        End Select
    End Sub

    ''' <summary>
    ''' Deletes the first selected row of the current tab's grid through EliminaRiga. Unlike the
    ''' edit path, the grid variables start on Bis, so tab 0, which matches no case, acts on the Bis
    ''' grid.
    ''' </summary>
    Private Sub TastoDx_EliminaRigo()
        ' These defaults hold whenever SelectedPageIndex is outside 1 to 5.
        Dim GridView As GridView = GridViewBis
        Dim GridControl As GridControl = GridControlBis
        Select Case tabModello.SelectedPageIndex
            Case 1
                GridView = GridViewBis
                GridControl = GridControlBis
            Case 2
                GridView = GridViewTer
                GridControl = GridControlTer
            Case 3
                GridView = GridViewQuater
                GridControl = GridControlQuater
            Case 4
                GridView = GridViewQuinquies
                GridControl = GridControlQuinquies
            Case 5
                GridView = GridViewSexsies
                GridControl = GridControlSexsies
        End Select
        '---------------
        Dim Selezione() As Integer = GridView.GetSelectedRows()
        'Se non ho righi selezionati esco
        If Selezione.Length = 0 Then Exit Sub
        'Richiama riga selezionata
        Dim Linea As DataRowView = GridView.GetRow(Selezione(0))

        ' The row count is checked as well as the selection, and EliminaRiga receives both the
        ' DataRowView and its grid control.
        If Not GridView.RowCount = 0 Then
            EliminaRiga(Linea, GridControl)
        End If
    End Sub

    ''' <summary>
    ''' Clears every row of the current tab's section after the user confirms. The tab also sets the
    ''' section name shown in the message, and tab 0 falls back to "BIS".
    ''' </summary>
    Private Sub BarButtonItemDelQuadro_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemDelQuadro.ItemClick
        Dim NomeQuadro As String = "BIS"
        Dim GridControl As GridControl = GridControlBis
        Dim GridView As GridView = GridViewBis
        Select Case tabModello.SelectedPageIndex
            Case 1
                GridView = GridViewBis
                GridControl = GridControlBis
                NomeQuadro = "BIS"
            Case 2
                GridView = GridViewTer
                GridControl = GridControlTer
                NomeQuadro = "TER"
            Case 3
                GridView = GridViewQuater
                GridControl = GridControlQuater
                NomeQuadro = "QUATER"
            Case 4
                GridView = GridViewQuinquies
                GridControl = GridControlQuinquies
                NomeQuadro = "QUINQUIES"
            Case 5
                GridView = GridViewSexsies
                GridControl = GridControlSexsies
                NomeQuadro = "SEXSIES"
        End Select

        ' An empty grid needs no confirmation, so the method returns without asking.
        If GridView.RowCount = 0 Then Exit Sub

        ' DefaultButton2 makes No the default answer, so pressing Enter does not clear the section
        ' by accident. Only an explicit Yes reaches EliminaQuadro.
        If MsgBox("Verranno cancellati tutti i righi " &
               "del quadro " & NomeQuadro &
                ". Continuare?", Microsoft.VisualBasic.MsgBoxStyle.YesNo +
                Microsoft.VisualBasic.MsgBoxStyle.Question +
                Microsoft.VisualBasic.MsgBoxStyle.DefaultButton2, "Eliminazione quadro") = Microsoft.VisualBasic.MsgBoxResult.Yes Then
            ' EliminaQuadro takes no arguments, so this handler passes on neither the grid it
            ' selected nor the section name.
            EliminaQuadro()
        End If
    End Sub

    ''' <summary>
    ''' Shows a ribbon print preview of the current tab's grid. Tab 0 falls back to the Bis grid,
    ''' and an empty grid opens no preview.
    ''' </summary>
    Private Sub BarButtonItemStampaLista_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemStampaLista.ItemClick
        Dim NomeQuadro As String = "BIS"
        Dim GridControl As GridControl = GridControlBis
        Dim GridView As GridView = GridViewBis
        Select Case tabModello.SelectedPageIndex
            Case 1
                GridView = GridViewBis
                GridControl = GridControlBis
                NomeQuadro = "BIS"
            Case 2
                GridView = GridViewTer
                GridControl = GridControlTer
                NomeQuadro = "TER"
            Case 3
                GridView = GridViewQuater
                GridControl = GridControlQuater
                NomeQuadro = "QUATER"
            Case 4
                GridView = GridViewQuinquies
                GridControl = GridControlQuinquies
                NomeQuadro = "QUINQUIES"
            Case 5
                GridView = GridViewSexsies
                GridControl = GridControlSexsies
                NomeQuadro = "SEXSIES"
        End Select

        If GridView.RowCount = 0 Then Exit Sub
        ' Opening the preview raises PrintInitialize on the matching GridView, which the handler
        ' below uses to set up the page.
        GridControl.ShowRibbonPrintPreview()
    End Sub

    ''' <summary>
    ''' One handler serves all five grid views, so every section list is printed with the same
    ''' settings from ImpostaAnteprimaListe, called here with True.
    ''' </summary>
    Private Sub GridListaView_PrintInitialize(sender As Object, e As PrintInitializeEventArgs) _
        Handles GridViewBis.PrintInitialize, GridViewTer.PrintInitialize, GridViewQuater.PrintInitialize,
        GridViewQuinquies.PrintInitialize, GridViewSexsies.PrintInitialize

        ImpostaAnteprimaListe(e.PrintingSystem, True)
    End Sub

    ''' <summary>
    ''' Opens the CSV import dialog modally, so the model form waits until it is closed.
    ''' </summary>
    Private Sub BarButtonItemImportCSV_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) _
        Handles BarButtonItemImportCSV.ItemClick
        frmImportaCSV.ShowDialog()
    End Sub

    ''' <summary>
    ''' Each table button reuses the same frmTabelle: RichiamaTabelle loads the named table with two
    ''' numeric arguments, then the caption is set and the form is shown without blocking. Because
    ''' one form object is reused, a second button reloads it with the new table.
    ''' </summary>
    Private Sub BarButtonItemTabellaNomenclature_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) _
        Handles BarButtonItemTabellaNomenclature.ItemClick
        ' The table name and the two numbers differ from button to button, so each handler passes
        ' its own set.
        frmTabelle.RichiamaTabelle("NOMENCLATURA_COMBINATA", 2, 2)
        frmTabelle.Text = "Tabella Nomenclature combinate"
        frmTabelle.Show()
    End Sub

    Private Sub BarButtonItemTabellaStato_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) _
        Handles BarButtonItemTabellaStato.ItemClick
        frmTabelle.RichiamaTabelle("STATO", 2, 2)
        frmTabelle.Text = "Tabella Stati UE"
        frmTabelle.Show()
    End Sub

    Private Sub BarButtonItemTabellaPaesiInt_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) _
        Handles BarButtonItemTabellaPaesiInt.ItemClick
        frmTabelle.RichiamaTabelle("PAESI_INTERNAZIONALI", 2, 2)
        frmTabelle.Text = "Tabella Paesi internazionali"
        frmTabelle.Show()
    End Sub

    Private Sub BarButtonItemTabellaCondConsegna_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) _
        Handles BarButtonItemTabellaCondConsegna.ItemClick
        frmTabelle.RichiamaTabelle("COND_CONS", 3, 3)
        frmTabelle.Text = "Tabella Condizioni di consegna"
        frmTabelle.Show()
    End Sub

    Private Sub BarButtonItemTabellaModoStrasp_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) _
        Handles BarButtonItemTabellaModoStrasp.ItemClick
        frmTabelle.RichiamaTabelle("MODO_TRASP", 2, 2)
        frmTabelle.Text = "Tabella Modo di trasporto"
        frmTabelle.Show()
    End Sub

    Private Sub BarButtonItemTabellaNaturaA_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) _
        Handles BarButtonItemTabellaNaturaA.ItemClick
        ' Here the two numbers differ from each other (2 and 1), unlike the nomenclature, state
        ' and province tables, which pass the same number twice.
        frmTabelle.RichiamaTabelle("NATURA_TRANS_A", 2, 1)
        frmTabelle.Text = "Tabella Natura della transazione A"
        frmTabelle.Show()
    End Sub

    Private Sub BarButtonItemTabellaNaturaB_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) _
        Handles BarButtonItemTabellaNaturaB.ItemClick
        frmTabelle.RichiamaTabelle("NATURA_TRANS_B", 3, 1)
        frmTabelle.Text = "Tabella Natura della transazione B"
        frmTabelle.Show()
    End Sub

    Private Sub BarButtonItemTabellaCodiceServizio_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) _
        Handles BarButtonItemTabellaCodiceServizio.ItemClick
        ' The service code and customs section tables both pass 2 and 6.
        frmTabelle.RichiamaTabelle("CODICE_SERVIZIO", 2, 6)
        frmTabelle.Text = "Tabella Codice Servizio"
        frmTabelle.Show()
    End Sub

    Private Sub BarButtonItemTabellaSezioneDoganale_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) _
        Handles BarButtonItemTabellaSezioneDoganale.ItemClick
        frmTabelle.RichiamaTabelle("SEZIONI_DOGANALI", 2, 6)
        frmTabelle.Text = "Tabella Sezioni Doganali"
        frmTabelle.Show()
    End Sub

    Private Sub BarButtonItemTabellaProvincie_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) _
        Handles BarButtonItemTabellaProvincie.ItemClick
        frmTabelle.RichiamaTabelle("PROVINCE", 2, 2)
        frmTabelle.Text = "Tabella province italiane"
        frmTabelle.Show()
    End Sub

    Private Sub BarButtonItemTabellaAnagrafiche_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) _
        Handles BarButtonItemTabellaAnagrafiche.ItemClick
        frmTabelle.RichiamaTabelle("ANA_CLI_FOR", 2, 2)
        frmTabelle.Text = "Tabella Anagrafiche"
        frmTabelle.Show()
    End Sub

    Private Sub BarButtonItemInfo_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) _
        Handles BarButtonItemInfo.ItemClick
        ' Passing Me makes this form the owner of the About window, which opens without blocking.
        frmAbout.Show(Me)
    End Sub

    ''' <summary>
    ''' Passes False to ControlloAggiornamentoSito.
    ''' </summary>
    Private Sub BarButtonIteAgg_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) _
        Handles BarButtonIteAgg.ItemClick
        'controlla se ci sono aggiornamenti
        ControlloAggiornamentoSito(False)
    End Sub

    ''' <summary>
    ''' Opens the VAT code check for the current tab's section, and only when tabs 1 to 5 are
    ''' selected; tab 0 does nothing.
    ''' </summary>
    Private Sub BarButtonItemControlloCodiciIVA_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) _
        Handles BarButtonItemControlloCodiciIVA.ItemClick

        Select Case tabModello.SelectedPageIndex
            Case 1, 2, 3, 4, 5
                Dim Periodo As String = ""
                Dim MeseTrimestre As String = ""
                ' The period comes from the radio buttons. With optPeriodo1 the month spinner is
                ' read, otherwise the quarter spinner. For example, a quarterly setup with
                ' udTrimestre showing 2 sends "Trimestrale" and "2".
                If optPeriodo1.Checked Then
                    Periodo = "Mensile"
                    MeseTrimestre = udMese.Text
                Else
                    Periodo = "Trimestrale"
                    MeseTrimestre = udTrimestre.Text
                End If

                ' ControlloVAT receives the tab index as the section number, along with the window
                ' caption, company name and TipoModello. The check dialog then opens modally.
                frmVerificaVAT.ControlloVAT(tabModello.SelectedPageIndex, Me.Text, Periodo, MeseTrimestre, lblRagioneSociale.Text, TipoModello)
                frmVerificaVAT.ShowDialog()
        End Select
    End Sub

    ''' <summary>
    ''' A new summary form is created on each click with the company code set, so each window shows
    ''' the code that was current when it opened.
    ''' </summary>
    Private Sub BarButtonItemVeriPeriodicità_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) _
        Handles BarButtonItemVeriPeriodicità.ItemClick
        'Visualizza tutti i periodi col trimestre presentato 
        Dim FrmRiep As New frmRiepilogoTrimestri With {.CodAnaAziendaDaCercare = CodAnaAzienda}
        ' It is owned by this form and shown without blocking.
        FrmRiep.Show(Me)
    End Sub

    ''' <summary>
    ''' Both period radio buttons share this handler, so one switch usually runs it twice, once for
    ''' the button turning off and once for the one turning on. Every step sets its state from
    ''' scratch, so repeated runs give the same result.
    ''' </summary>
    Private Sub optPeriodo_CheckedChanged(sender As Object, e As EventArgs) _
        Handles optPeriodo2.CheckedChanged, optPeriodo1.CheckedChanged

        ' Only the control for the chosen period stays enabled: the month spinner for monthly, and
        ' the quarter spinner plus the three optTrim buttons for quarterly.
        udMese.Enabled = optPeriodo1.Checked
        udTrimestre.Enabled = optPeriodo2.Checked
        optTrim1.Enabled = optPeriodo2.Checked
        optTrim2.Enabled = optPeriodo2.Checked
        optTrim3.Enabled = optPeriodo2.Checked

        'riempio combobox tipo controllo mensile
        If cmbTipoCompilazione.Properties.Items.Count <> 0 Then cmbTipoCompilazione.Properties.Items.Clear()

        ' The list is cleared first and then refilled, so running the handler twice does not
        ' duplicate the seven entries.
        cmbTipoCompilazione.Properties.Items.AddRange(New Object() {"Nessun controllo", "Trimestrale", "Mensile per opzione", "Mensile minore 20 milioni di euro", "Mensile maggiore 20 milioni di euro", "Mensile solo dati statistici minore 20 milioni di euro", "Mensile solo dati statistici maggiore 20 milioni di euro"})

        ' Setting Text picks the default entry for the period, one of the listed values, so the
        ' combo always matches an item after a switch.
        If optPeriodo1.Checked Then
            cmbTipoCompilazione.Text = "Mensile minore 20 milioni di euro"
        Else
            cmbTipoCompilazione.Text = "Trimestrale"
        End If
    End Sub

End Class
