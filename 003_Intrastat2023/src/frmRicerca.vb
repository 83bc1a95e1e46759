' Shows a lookup grid over one of several database tables, chosen by a string key, and hands the
' user's pick back through result fields of basModulo. A caller invokes CortruisciRicerca with the
' key and, for some keys, a filter value. That method reads rows through an ADODB recordset on
' basModulo.Base, binds them to the DevExpress grid and sets the captions. The key is kept in
' TabellaRicerca so that confirming, by the OK button or a double click, knows which columns of
' the first selected row to copy into RisultatoRicerca through RisultatoRicerca3. Cancel clears
' those fields, and the New button sets basModulo.InserisciNuovo instead.
Imports ADODB
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraPrinting.Native

Public Class frmRicerca
    ''' <summary>
    ''' Holds the key last passed to CortruisciRicerca; cmdOk_ItemClick branches on it to decide
    ''' which row columns become the result, so it must match the Case strings exactly.
    ''' </summary>
    Dim TabellaRicerca As String

    Private Sub frmRicerca_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Only the first two result fields are reset on load; RisultatoRicerca2 and
        ' RisultatoRicerca3 keep whatever they held until cmdCancel_ItemClick clears them.
        basModulo.RisultatoRicerca = ""
        basModulo.RisultatoRicerca1 = ""
    End Sub
    ''' <summary>
    ''' Loads the table named by cTabellaRicerca into the grid. A key matching no Case leaves the
    ''' grid unbound and only restores the cursor and the form. cParametro is used only by
    ''' NATURA_TRANS_B, as the CODICE_A filter, and by Modelli, as the TIPO filter.
    ''' </summary>
    Sub CortruisciRicerca(cTabellaRicerca As String, Optional cParametro As String = "")
        On Error GoTo Errore
        Dim RecordsetRicerca As New ADODB.Recordset
        Dim DataAdapterRicerca As New System.Data.OleDb.OleDbDataAdapter
        Dim DataSetRicerca As New DataSet()
        Cursor.Current = Cursors.WaitCursor
        ' The form is disabled while the query runs and is re-enabled both at the normal end and
        ' in the error path below, so every exit has to pass through one of them.
        Enabled = False
        ' Stored before the Select so the OK handler sees the same key even if loading fails part
        ' way.
        TabellaRicerca = cTabellaRicerca
        Select Case TabellaRicerca
            Case "NOMENCLATURA_COMBINATA"
                Cursor.Current = Cursors.WaitCursor
                ' FULLTEXT is fetched only to be hidden in the grid below; the rows keep the ID
                ' order, not the code order.
                RecordsetRicerca.Open("SELECT CODICE, DESCRIZIONE, FULLTEXT FROM NOMENCLATURA_COMBINATA ORDER BY ID", basModulo.Base, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
                ' The table name given to RiempiDataSet is the one the grid's DataMember must name
                ' in each branch, or the grid binds to nothing.
                RiempiDataSet(DataSetRicerca, RecordsetRicerca, "NOMENCLATURA_COMBINATA")
                GridControlRicerca.DataSource = DataSetRicerca
                GridControlRicerca.DataMember = "NOMENCLATURA_COMBINATA"
                ' Columns("FULLTEXT") exists only after DataSource and DataMember are set, so the
                ' column tweaks must follow the binding.
                GridViewRicerca.Columns("FULLTEXT").Visible = False
                GridViewRicerca.BestFitColumns()
            Case "PAESI_INTERNAZIONALI"
                Text = "Tabella Stati"
                RecordsetRicerca.Open("SELECT * FROM [PAESI_INTERNAZIONALI] ORDER BY CODICE", basModulo.Base, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
                RiempiDataSet(DataSetRicerca, RecordsetRicerca, "PAESI_INTERNAZIONALI")
                GridControlRicerca.DataSource = DataSetRicerca
                GridControlRicerca.DataMember = "PAESI_INTERNAZIONALI"
                GridViewRicerca.BestFitColumns()
            Case "STATO"
                Text = "Tabella Stati UE"
                RecordsetRicerca.Open("SELECT * FROM [STATO] ORDER BY CODICE", basModulo.Base, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
                RiempiDataSet(DataSetRicerca, RecordsetRicerca, "STATO")
                GridControlRicerca.DataSource = DataSetRicerca
                GridControlRicerca.DataMember = "STATO"
                GridViewRicerca.BestFitColumns()
            Case "PROVINCE"
                Text = "Tabella Province Italiane"
                RecordsetRicerca.Open("SELECT * FROM [PROVINCE] ORDER BY CODICE", basModulo.Base, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
                RiempiDataSet(DataSetRicerca, RecordsetRicerca, "PROVINCE")
                GridControlRicerca.DataSource = DataSetRicerca
                GridControlRicerca.DataMember = "PROVINCE"
                GridViewRicerca.BestFitColumns()
            Case "SEZIONI_DOGANALI"
                Text = "Sezioni doganali"
                RecordsetRicerca.Open("SELECT * FROM [SEZIONI_DOGANALI] ORDER BY CODICE", basModulo.Base, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
                RiempiDataSet(DataSetRicerca, RecordsetRicerca, "SEZIONI_DOGANALI")
                GridControlRicerca.DataSource = DataSetRicerca
                GridControlRicerca.DataMember = "SEZIONI_DOGANALI"
                GridViewRicerca.BestFitColumns()
            Case "MODO_TRASP"
                Text = "Tabella Modo di trasporto"
                RecordsetRicerca.Open("SELECT * FROM [MODO_TRASP] ORDER BY CODICE", basModulo.Base, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
                RiempiDataSet(DataSetRicerca, RecordsetRicerca, "MODO_TRASP")
                GridControlRicerca.DataSource = DataSetRicerca
                GridControlRicerca.DataMember = "MODO_TRASP"
                GridViewRicerca.BestFitColumns()
            Case "COND_CONS"
                Text = "Tabella Condizioni di consegna"
                RecordsetRicerca.Open("SELECT * FROM [COND_CONS] ORDER BY CODICE", basModulo.Base, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
                RiempiDataSet(DataSetRicerca, RecordsetRicerca, "COND_CONS")
                GridControlRicerca.DataSource = DataSetRicerca
                GridControlRicerca.DataMember = "COND_CONS"
                GridViewRicerca.BestFitColumns()
            Case "NATURA_TRANS_A"
                Text = "Tabella Natura della transazione A"
                RecordsetRicerca.Open("SELECT CODICE, DESCRIZIONE  FROM [NATURA_TRANS_A] ORDER BY CODICE", basModulo.Base, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
                RiempiDataSet(DataSetRicerca, RecordsetRicerca, "NATURA_TRANS_A")
                GridControlRicerca.DataSource = DataSetRicerca
                GridControlRicerca.DataMember = "NATURA_TRANS_A"
                ' These captions rely on the column names in the SELECT list above; renaming a
                ' column in the query requires the same change here.
                GridViewRicerca.Columns("CODICE").Caption = "Codice"
                GridViewRicerca.Columns("DESCRIZIONE").Caption = "Descrizione"
                GridViewRicerca.BestFitColumns()
            Case "NATURA_TRANS_B"
                Text = "Tabella Natura della transazione B"
                ' With an empty cParametro no query runs and the grid stays unbound, so the user
                ' sees an empty list for this key.
                If cParametro <> "" Then
                    ' Single quotes in the filter are doubled so that a value such as O'X stays
                    ' inside the SQL string literal.
                    RecordsetRicerca.Open("SELECT CODICE_A, CODICE_B, DESCRIZIONE  FROM [NATURA_TRANS_B] WHERE CODICE_A='" & Replace(cParametro, "'", "''") & "' ORDER BY CODICE_B", basModulo.Base, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
                    RiempiDataSet(DataSetRicerca, RecordsetRicerca, "NATURA_TRANS_B")
                    GridControlRicerca.DataSource = DataSetRicerca
                    GridControlRicerca.DataMember = "NATURA_TRANS_B"
                    GridViewRicerca.Columns("CODICE_A").Caption = "Codice A"
                    GridViewRicerca.Columns("CODICE_B").Caption = "Codice B"
                    GridViewRicerca.Columns("DESCRIZIONE").Caption = "Descrizione"
                    GridViewRicerca.BestFitColumns()
                End If
            Case "CODICE_SERVIZIO"
                Text = "Tabella Codici servizio"
                RecordsetRicerca.Open("SELECT * FROM [CODICE_SERVIZIO] ORDER BY CODICE", basModulo.Base, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
                RiempiDataSet(DataSetRicerca, RecordsetRicerca, "CODICE_SERVIZIO")
                GridControlRicerca.DataSource = DataSetRicerca
                GridControlRicerca.DataMember = "CODICE_SERVIZIO"
                ' Forces the grid to reread the freshly bound data set before the columns are
                ' sized.
                GridControlRicerca.RefreshDataSource()
                GridViewRicerca.RefreshData()
                GridViewRicerca.BestFitColumns()
                Enabled = True
            Case "ANA_CLI_FOR"
                Text = "Anagrafiche"
                RecordsetRicerca.Open("SELECT CODICESTATO, CODICEIVA, DENOMINAZIONE FROM [ANA_CLI_FOR] ORDER BY DENOMINAZIONE", basModulo.Base, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
                RiempiDataSet(DataSetRicerca, RecordsetRicerca, "ANA_CLI_FOR")
                GridControlRicerca.DataSource = DataSetRicerca
                GridControlRicerca.DataMember = "ANA_CLI_FOR"
                GridViewRicerca.Columns("CODICESTATO").Caption = "Codice Stato"
                GridViewRicerca.Columns("CODICEIVA").Caption = "Codice IVA"
                GridViewRicerca.Columns("DENOMINAZIONE").Caption = "Denominazione"
                GridViewRicerca.BestFitColumns()
            Case "Delegato"
                Text = "Delegato"
                ' GROUP BY on both columns yields each distinct tax number and name pair once, and
                ' rows with an empty DelegatoPartitaIVA are left out.
                RecordsetRicerca.Open("SELECT DelegatoPartitaIVA, DelegatoRagioneSociale FROM [Anagrafiche] WHERE DelegatoPartitaIVA<>'' GROUP BY DelegatoPartitaIVA, DelegatoRagioneSociale", basModulo.Base, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
                RiempiDataSet(DataSetRicerca, RecordsetRicerca, "Anagrafiche")
                GridControlRicerca.DataSource = DataSetRicerca
                GridControlRicerca.DataMember = "Anagrafiche"
                GridViewRicerca.Columns("DelegatoPartitaIVA").Caption = "P.IVA Delegato"
                GridViewRicerca.Columns("DelegatoRagioneSociale").Caption = "Denominazione"
            Case "Modelli"
                ' Only this branch enables the New button, so BarButtonItemNuovo_ItemClick can be
                ' reached from the Modelli list alone.
                BarButtonItemNuovo.Enabled = True
                Text = "Modelli esistenti per l'azienda"
                ' For Modelli the table is built by hand instead of through RiempiDataSet, so
                ' stored codes can be turned into readable labels while copying; all six columns
                ' are strings.
                Dim tablaRisultato As New System.Data.DataTable("M_INTRA_FRONTESPIZIO")
                'Definisco le singole colonne ed i loro tipi di dato
                Dim ColonneRicerca As New System.Data.DataColumn
                ColonneRicerca.DataType = System.Type.GetType("System.String")
                ColonneRicerca.Caption = "ID"
                ' Namespace and ColumnName both take the caption, so each column is addressed by
                ' the same text, such as "ANNO".
                ColonneRicerca.Namespace = ColonneRicerca.Caption
                ColonneRicerca.ColumnName = ColonneRicerca.Caption
                tablaRisultato.Columns.Add(ColonneRicerca)

                ColonneRicerca = New System.Data.DataColumn
                ColonneRicerca.DataType = System.Type.GetType("System.String")
                ColonneRicerca.Caption = "TM"
                ColonneRicerca.Namespace = ColonneRicerca.Caption
                ColonneRicerca.ColumnName = ColonneRicerca.Caption
                tablaRisultato.Columns.Add(ColonneRicerca)

                ColonneRicerca = New System.Data.DataColumn
                ColonneRicerca.DataType = System.Type.GetType("System.String")
                ColonneRicerca.Caption = "TIPO"
                ColonneRicerca.Namespace = ColonneRicerca.Caption
                ColonneRicerca.ColumnName = ColonneRicerca.Caption
                tablaRisultato.Columns.Add(ColonneRicerca)

                ColonneRicerca = New System.Data.DataColumn
                ColonneRicerca.DataType = System.Type.GetType("System.String")
                ColonneRicerca.Caption = "ANNO"
                ColonneRicerca.Namespace = ColonneRicerca.Caption
                ColonneRicerca.ColumnName = ColonneRicerca.Caption
                tablaRisultato.Columns.Add(ColonneRicerca)

                ColonneRicerca = New System.Data.DataColumn
                ColonneRicerca.DataType = System.Type.GetType("System.String")
                ColonneRicerca.Caption = "PERIODICITA"
                ColonneRicerca.Namespace = ColonneRicerca.Caption
                ColonneRicerca.ColumnName = ColonneRicerca.Caption
                tablaRisultato.Columns.Add(ColonneRicerca)

                ColonneRicerca = New System.Data.DataColumn
                ColonneRicerca.DataType = System.Type.GetType("System.String")
                ColonneRicerca.Caption = "PERIODO"
                ColonneRicerca.Namespace = ColonneRicerca.Caption
                ColonneRicerca.ColumnName = ColonneRicerca.Caption
                tablaRisultato.Columns.Add(ColonneRicerca)

                'Aggiungo la table al Dataset
                DataSetRicerca.Tables.Add(tablaRisultato)

                ' Rows are limited to the current company (basModulo.CodAnaAzienda) and to the
                ' model type in cParametro, and are ordered with the most recent year and period
                ' first.
                RecordsetRicerca.Open("SELECT * FROM [M_INTRA_FRONTESPIZIO] WHERE CodiceAna='" & Replace(basModulo.CodAnaAzienda, "'", "''") & "' AND TIPO='" & Replace(cParametro, "'", "''") & "' ORDER BY TIPO, ANNO DESC, PERIODO DESC, PERIODICITA", basModulo.Base, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)

                ' Copies each recordset row into a new DataRow, replacing NULLs with defaults so
                ' that every grid cell holds a string.
                Do Until RecordsetRicerca.EOF
                    Dim Riga_Dettagli As System.Data.DataRow = DataSetRicerca.Tables("M_INTRA_FRONTESPIZIO").NewRow
                    ' The row is added to the table before its fields are filled; BeginEdit and
                    ' EndEdit group the assignments that follow.
                    DataSetRicerca.Tables("M_INTRA_FRONTESPIZIO").Rows.Add(Riga_Dettagli)
                    Riga_Dettagli.BeginEdit()

                    If Not IsDBNull(RecordsetRicerca.Fields("ID").Value) Then
                        Riga_Dettagli("ID") = CStr(RecordsetRicerca.Fields("ID").Value)
                    Else
                        ' A NULL ID becomes "0", so the OK handler still receives a value in
                        ' RisultatoRicerca.
                        Riga_Dettagli("ID") = "0"
                    End If
                    If Not IsDBNull(RecordsetRicerca.Fields("TIPO").Value) Then
                        Riga_Dettagli("TM") = RecordsetRicerca.Fields("TIPO").Value
                    Else
                        Riga_Dettagli("TM") = ""
                    End If

                    ' The raw TIPO code is kept hidden in TM and a label goes into TIPO: "C" gives
                    ' "Mod. INTRA 1", "A" gives "Mod. INTRA 2", any other code gives an empty
                    ' label.
                    If Riga_Dettagli("TM") = "C" Then Riga_Dettagli("TIPO") = "Mod. INTRA 1" Else If Riga_Dettagli("TM") = "A" Then Riga_Dettagli("TIPO") = "Mod. INTRA 2" Else Riga_Dettagli("TIPO") = ""
                    If Not IsDBNull(RecordsetRicerca.Fields("ANNO").Value) Then
                        ' The stored year is prefixed with "20", so a stored 23 is shown as
                        ' "2023"; a NULL year is shown directly as "2023".
                        Riga_Dettagli("ANNO") = "20" & RecordsetRicerca.Fields("ANNO").Value
                    Else
                        Riga_Dettagli("ANNO") = "2023"
                    End If
                    If Not IsDBNull(RecordsetRicerca.Fields("PERIODICITA").Value) Then
                        Riga_Dettagli("PERIODICITA") = RecordsetRicerca.Fields("PERIODICITA").Value
                    Else
                        Riga_Dettagli("PERIODICITA") = "M"
                    End If
                    ' A NULL periodicity first defaults to "M", so it shows as "Mensile"; every
                    ' value other than "M" is shown as "Trimestrale".
                    If Riga_Dettagli("PERIODICITA") = "M" Then Riga_Dettagli("PERIODICITA") = "Mensile" Else Riga_Dettagli("PERIODICITA") = "Trimestrale"
                    If Not IsDBNull(RecordsetRicerca.Fields("PERIODO").Value) Then
                        Riga_Dettagli("PERIODO") = RecordsetRicerca.Fields("PERIODO").Value
                    Else
                        Riga_Dettagli("PERIODO") = ""
                    End If

                    Riga_Dettagli.EndEdit()
                    RecordsetRicerca.MoveNext()
                Loop
                ' The recordset is closed here only; the other branches leave theirs to
                ' RiempiDataSet or to scope.
                RecordsetRicerca.Close()

                GridControlRicerca.DataSource = DataSetRicerca
                GridControlRicerca.DataMember = "M_INTRA_FRONTESPIZIO"
                ' ID and TM stay in the row, so the OK handler can still read them by position,
                ' but the user only sees the labelled columns.
                GridViewRicerca.Columns("ID").Visible = False
                GridViewRicerca.Columns("TM").Visible = False
                GridViewRicerca.Columns("TIPO").Caption = "Tipo Modello"
                GridViewRicerca.Columns("ANNO").Caption = "Anno"
                GridViewRicerca.Columns("PERIODICITA").Caption = "Periodicità"
                GridViewRicerca.Columns("PERIODO").Caption = "Periodo"

                GridViewRicerca.BestFitColumns()

        End Select

        Cursor.Current = Cursors.Default
        Enabled = True
        Exit Sub
Errore:
        ' GestioneERRORE decides the flow: any answer other than "N" resumes at the statement
        ' after the one that failed, so loading goes on with later steps; "N" abandons the load
        ' and restores the cursor and the form.
        If GestioneERRORE(Err.Number, Err.Description, Text & " CortruisciRicerca", False) <> "N" Then Resume Next
        Cursor.Current = Cursors.Default
        Enabled = True
    End Sub


    ''' <summary>
    ''' Reads the first selected grid row and copies one or more of its columns, by position, into
    ''' basModulo, then closes the form. The positions depend on the column order of each branch's
    ''' query or hand-built table.
    ''' </summary>
    Private Sub cmdOk_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdOk.ItemClick
        On Error GoTo Errore
        Dim dr As DataRowView
        Dim cValore As String

        basModulo.RisultatoRicerca = ""
        ' With no selected row the handler returns at once, leaving RisultatoRicerca empty and the
        ' form open.
        Dim Rows() As Integer = GridViewRicerca.GetSelectedRows()
        If Rows.Length() = 0 Then
            Exit Sub
        End If

        dr = GridViewRicerca.GetRow(Rows(0))
        ' Column 0 is the default result for keys with no branch of their own; NULL becomes an
        ' empty string here, unlike the branches below, which assign the raw column values.
        cValore = If(IsDBNull(dr(0)), "", dr(0))

        basModulo.RisultatoRicerca = cValore
        ' For ANA_CLI_FOR, positions 0 and 1 are CODICESTATO and CODICEIVA from the query in
        ' CortruisciRicerca.
        If TabellaRicerca = "ANA_CLI_FOR" Then
            basModulo.RisultatoRicerca = dr(0)
            basModulo.RisultatoRicerca1 = dr(1)
        Else
            If TabellaRicerca = "Modelli" Then
                ' For Modelli, positions 0 to 3 are ID, TM, TIPO and ANNO of the hand-built table,
                ' so the caller gets the ID, the raw type code, the type label and the four-digit
                ' year.
                basModulo.RisultatoRicerca = dr(0)
                basModulo.RisultatoRicerca1 = dr(1)
                basModulo.RisultatoRicerca2 = dr(2)
                basModulo.RisultatoRicerca3 = dr(3)
            Else
                If TabellaRicerca = "NATURA_TRANS_B" Then
                    basModulo.RisultatoRicerca = dr(0)
                    basModulo.RisultatoRicerca1 = dr(1)
                Else
                    If TabellaRicerca = "NOMENCLATURA_COMBINATA" Then
                        If Not IsDBNull(dr(0)) Then
                            ' Only a code whose first eight characters are all non-blank is
                            ' accepted: "12345678" is returned as is, while "123456" exits without
                            ' closing the form, leaving the full untrimmed value from above in
                            ' RisultatoRicerca.
                            If Len(Trim(Strings.Left(dr(0), 8))) = 8 Then
                                basModulo.RisultatoRicerca = Trim(Strings.Left(dr(0), 8))
                            Else
                                Exit Sub
                            End If
                        Else
                            Exit Sub
                        End If
                    Else
                        If TabellaRicerca = "COND_CONS" Then
                            ' COND_CONS and PROVINCE return the third and second column of their
                            ' SELECT * rows, so a change in those tables' column order changes
                            ' what the caller receives.
                            basModulo.RisultatoRicerca = dr(2)
                        Else
                            If TabellaRicerca = "PROVINCE" Then
                                basModulo.RisultatoRicerca = dr(1)
                            Else
                                basModulo.RisultatoRicerca = dr(0)
                            End If
                        End If
                    End If
                End If
            End If
        End If
        ' Close is followed by Dispose, so the form cannot be shown again; the caller must read
        ' the result from basModulo.
        Close()
        Dispose()
        Exit Sub
Errore:
        ' Same policy as in CortruisciRicerca: unless GestioneERRORE answers "N", execution
        ' resumes after the failing statement, which can still reach Close and Dispose.
        If GestioneERRORE(Err.Number, Err.Description, Text & " cmdOk_ItemClick", False) <> "N" Then Resume Next
        Cursor.Current = Cursors.Default
        Enabled = True
    End Sub

    Private Sub cmdCancel_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdCancel.ItemClick
        ' All four result fields are cleared, so the caller sees an empty RisultatoRicerca as a
        ' cancelled search; unlike OK, the form is closed but not disposed here.
        basModulo.RisultatoRicerca = ""
        basModulo.RisultatoRicerca1 = ""
        basModulo.RisultatoRicerca2 = ""
        basModulo.RisultatoRicerca3 = ""
        Close()
    End Sub

    Private Sub GridControlRicerca_DoubleClick(sender As Object, e As EventArgs) Handles GridControlRicerca.DoubleClick
        ' A double click behaves exactly like the OK button, so it uses the selected row, not the
        ' cell under the pointer.
        cmdOk_ItemClick(Nothing, Nothing)
    End Sub

    Private Sub GridListaView_PrintInitialize(sender As Object, e As DevExpress.XtraGrid.Views.Base.PrintInitializeEventArgs) Handles GridViewRicerca.PrintInitialize
        ' Runs when the grid starts printing, including the preview opened by the Stampa button,
        ' and hands the print setup to basModulo.ImpostaAnteprimaListe.
        basModulo.ImpostaAnteprimaListe(e.PrintingSystem, True)
    End Sub

    Private Sub BarButtonItemStampa_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemStampa.ItemClick
        ' Opens the ribbon print preview of the grid as loaded, which raises PrintInitialize
        ' above.
        GridControlRicerca.ShowRibbonPrintPreview()
    End Sub

    Private Sub BarButtonItemNuovo_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemNuovo.ItemClick
        ' The flag tells the caller to create a new model instead of opening one; RisultatoRicerca
        ' is emptied so no existing model is picked along with it.
        basModulo.InserisciNuovo = True
        basModulo.RisultatoRicerca = ""
        Close()
        Dispose()
    End Sub
End Class
