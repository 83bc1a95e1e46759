' Edits one code table at a time through a grid and up to three text boxes, reading and writing it
' over the shared ADO connection Base. RichiamaTabelle stores the table name, field count and code
' length, and Load uses them to size the editors and fill the grid. A double-click on a row or
' typing a known code fills the editors and enables Save. Salva then inserts or updates the row by
' its key, and Elimina deletes by the same key. After a save or delete the grid is refilled, and
' after those and a cancel the boxes are cleared and Save disabled, so an enabled Save is the
' form's only marker of unsaved edits.
Imports ADODB
Imports ZallaFenGestioneErrore.basGestioneErrore
Imports System.Data.OleDb
Imports DevExpress.XtraBars

Public Class frmTabelle
    ''' <summary>
    ''' Name of the table being edited; it picks the SQL, key columns and editor layout in every
    ''' method. In Salva, delete and the lookup, a name outside the listed cases is treated as a
    ''' table keyed by CODICE with a DESCRIZIONE column.
    ''' </summary>
    Dim Tabella As String
    ''' <summary>
    ''' A value of 3 shows txtDato2 and, for generic tables, reads and writes the CODICEA column
    ''' through it; any other value leaves code and description only.
    ''' </summary>
    Dim NCampi As Integer
    ''' <summary>
    ''' Maximum length for the code box, applied in Load and overridden there for four tables.
    ''' </summary>
    Dim LunghezzaCodice As Integer
    ''' <summary>
    ''' Should be called before the form is first shown, since Load reads these three values; e.g.
    ''' ("PROVINCE", 2, 2) hides txtDato2 and limits codes to 2 characters.
    ''' </summary>
    Public Sub RichiamaTabelle(ByVal rtTabella As String, ByVal rtNCampi As Integer, ByVal rtLunghezzaCodice As Integer)
        Tabella = rtTabella
        NCampi = rtNCampi
        LunghezzaCodice = rtLunghezzaCodice
        ' A window already open is reloaded with the new table.
        If Visible Then frmTabelle_Load(Me, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Doubles each single quote so a value stays one SQL string literal, e.g. l'auto becomes
    ''' l''auto.
    ''' </summary>
    Private Function TestoSql(ByVal valore As String) As String
        Return Replace(valore, "'", "''")
    End Function

    ''' <summary>
    ''' Yes cancels the close and saves, leaving the form open to be closed again; Cancel keeps it
    ''' open; No lets it close and drops the edits. If ControllaDati rejects the data, Save stays
    ''' enabled, so the next close prompts again.
    ''' </summary>
    Private Sub frmTabelle_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        If BarButtonItemSalva.Enabled = True Then
            Dim bttn As MsgBoxResult = MsgBox("Salvo le modifiche?", MsgBoxStyle.Question + MsgBoxStyle.YesNoCancel, Me.Text)
            Select Case bttn
                Case MsgBoxResult.Yes
                    e.Cancel = True
                    Salva()
                Case MsgBoxResult.Cancel
                    e.Cancel = True
            End Select
        End If
    End Sub

    Private Sub frmTabelle_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Default layout from NCampi and LunghezzaCodice; the table checks below override it for
        ' four tables whatever was passed.
        If NCampi = 3 Then
            txtDato2.Visible = True
        Else
            txtDato2.Visible = False
        End If

        txtDato0.Properties.MaxLength = LunghezzaCodice

        ' Here txtDato0 holds the state code, txtDato2 the VAT code and txtDato1 the name,
        ' matching Salva and the double-click handler; the VAT box shows regardless of NCampi.
        If Tabella = "ANA_CLI_FOR" Then
            txtDato2.Visible = True
            txtDato0.Properties.MaxLength = 2
            txtDato2.Properties.MaxLength = 12
            txtDato1.Properties.MaxLength = 50
        End If
        If Tabella = "NOMENCLATURA_COMBINATA" Then
            txtDato2.Visible = False
            txtDato0.Properties.MaxLength = 8
            txtDato1.Properties.MaxLength = 246
        End If

        ' txtDato2 carries CODICE_B, a second one-character code that completes the key.
        If Tabella = "NATURA_TRANS_B" Then
            txtDato2.Visible = True
            txtDato0.Properties.MaxLength = 1
            txtDato2.Properties.MaxLength = 1
            txtDato1.Properties.MaxLength = 255
        End If

        ' Single-character code with no second field shown.
        If Tabella = "NATURA_TRANS_A" Then
            txtDato2.Visible = False
            txtDato0.Properties.MaxLength = 1
            txtDato2.Properties.MaxLength = 1
            txtDato1.Properties.MaxLength = 255
        End If

        ' Grid first, then the boxes: clearing a non-empty box fires txtDato_EditValueChanged,
        ' which enables Save, so AbilitaControlli(False) has to follow SvuotaCampi. RiempiLista
        ' may also rename the form, so the group caption is copied last.
        RiempiLista()

        SvuotaCampi()
        AbilitaControlli(False)
        grpTabelle.Text = Me.Text
    End Sub

    ' frmModello sets the title after RichiamaTabelle, so a reloaded window takes it here.
    Private Sub frmTabelle_TextChanged(sender As Object, e As EventArgs) Handles Me.TextChanged
        grpTabelle.Text = Me.Text
    End Sub

    Private Sub BarButtonItemSalva_ItemClick(sender As Object, e As ItemClickEventArgs) Handles BarButtonItemSalva.ItemClick
        Salva()
    End Sub

    Private Sub BarButtonItemAnnulla_ItemClick(sender As Object, e As ItemClickEventArgs) Handles BarButtonItemAnnulla.ItemClick
        ' With pending edits, Yes saves, and the boxes are cleared only if ControllaDati passes;
        ' No discards the edits. Without edits the boxes are just cleared. The grid is not
        ' reloaded on either discard path.
        If BarButtonItemSalva.Enabled = True Then
            If MsgBox("Salvo le modifiche?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.Yes Then
                Salva()
            Else
                SvuotaCampi()
                AbilitaControlli(False)
            End If
        Else
            SvuotaCampi()
            AbilitaControlli(False)
        End If
    End Sub

    Private Sub BarButtonItemElimina_ItemClick(sender As Object, e As ItemClickEventArgs) Handles BarButtonItemElimina.ItemClick
        ' Nothing happens without a code, even for NOMENCLATURA_COMBINATA, whose row is deleted by
        ' lblID.
        If Trim(txtDato0.Text) <> "" Then
            If MsgBox("Confermi eliminazione?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.Yes Then
                ' The keys here match Salva: state and VAT code for ANA_CLI_FOR, ID for
                ' NOMENCLATURA_COMBINATA, CODICE_A and CODICE_B for NATURA_TRANS_B, CODICE for every other table.
                If Tabella = "ANA_CLI_FOR" Then
                    Base.Execute("DELETE * FROM [ANA_CLI_FOR] WHERE CODICESTATO='" & TestoSql(txtDato0.Text) & "' AND CODICEIVA='" & TestoSql(txtDato2.Text) & "'")

                ElseIf Tabella = "NOMENCLATURA_COMBINATA" Then
                    ' lblID holds the ID from the double-clicked row; resetting it to "0", as
                    ' Salva also does, keeps a later save from targeting the deleted row's ID.
                    Base.Execute("DELETE * FROM [NOMENCLATURA_COMBINATA] WHERE ID=" & lblID.Text & "")
                    lblID.Text = "0"
                ElseIf Tabella = "NATURA_TRANS_B" Then
                    ' Bound parameters as 255-character wide strings, in the order of the two ?
                    ' markers, so quotes in the codes need no escaping here.
                    Dim Comando As New ADODB.Command
                    Comando.ActiveConnection = Base
                    Comando.CommandText = "DELETE * FROM [NATURA_TRANS_B] WHERE CODICE_A=? AND CODICE_B=?"
                    Comando.Parameters.Append(Comando.CreateParameter("CODICE_A", DataTypeEnum.adVarWChar, ParameterDirectionEnum.adParamInput, 255, txtDato0.Text))
                    Comando.Parameters.Append(Comando.CreateParameter("CODICE_B", DataTypeEnum.adVarWChar, ParameterDirectionEnum.adParamInput, 255, txtDato2.Text))
                    Comando.Execute()
                Else
                    Base.Execute("DELETE * FROM [" & Tabella & "] WHERE CODICE='" & TestoSql(txtDato0.Text) & "'")
                End If
                ' Refill, clear, then disable, for the same reason as in Load.
                RiempiLista()
                SvuotaCampi()
                AbilitaControlli(False)
            End If
        End If
    End Sub

    Private Sub RiempiLista()
        ' On an error GestioneERRORE is called; any answer other than "N" resumes at the statement
        ' after the failing one, and "N" ends the sub.
        On Error GoTo Errore
        Dim rsADO As New Recordset
        Dim da As OleDbDataAdapter = New OleDbDataAdapter
        Dim dataSet As DataSet = New DataSet

        ' Disabled with a wait cursor while the query runs; both are restored at the end of the
        ' normal path.
        Me.Enabled = False
        Cursor.Current = Cursors.WaitCursor

        ' Each case opens a forward-only, read-only recordset (cursor 0, lock 1), copies it
        ' through RiempiDataSet into a table named after the database table, and binds the grid to
        ' it by DataMember. A name not listed leaves the grid as it was. Some cases also set the
        ' window title, which Load then copies into grpTabelle.
        Select Case Tabella
            Case "ANA_CLI_FOR"
                rsADO.Open("SELECT CODICESTATO, CODICEIVA, DENOMINAZIONE FROM [ANA_CLI_FOR] ORDER BY DENOMINAZIONE", Base, 0, 1)
                RiempiDataSet(dataSet, rsADO, "ANA_CLI_FOR")
                GridControlTabelle.DataSource = dataSet
                GridControlTabelle.DataMember = "ANA_CLI_FOR"
                GridViewTabelle.Columns("CODICESTATO").Caption = "Codice Stato"
                GridViewTabelle.Columns("CODICEIVA").Caption = "Codice IVA"
                GridViewTabelle.Columns("DENOMINAZIONE").Caption = "Denominazione"
                GridViewTabelle.BestFitColumns()
            Case "NOMENCLATURA_COMBINATA"
                rsADO.Open("SELECT * FROM NOMENCLATURA_COMBINATA ORDER BY ID", Base, 0, 1)
                RiempiDataSet(dataSet, rsADO, "NOMENCLATURA_COMBINATA")
                GridControlTabelle.DataSource = dataSet
                GridControlTabelle.DataMember = "NOMENCLATURA_COMBINATA"
                ' Hiding grid columns does not change the bound DataRowView, so the double-click
                ' handler still reads the row by the same positions.
                GridViewTabelle.Columns("fulltext").Visible = False
                GridViewTabelle.Columns("ID").Visible = False
                GridViewTabelle.BestFitColumns()
            Case "NATURA_TRANS_B"
                rsADO.Open("SELECT * FROM [NATURA_TRANS_B] ORDER BY CODICE_A, CODICE_B", Base, 0, 1)
                RiempiDataSet(dataSet, rsADO, "NATURA_TRANS_B")
                GridControlTabelle.DataSource = dataSet
                GridControlTabelle.DataMember = "NATURA_TRANS_B"
                GridViewTabelle.Columns("CODICE_A").Caption = "Codice A"
                GridViewTabelle.Columns("CODICE_B").Caption = "Codice B"
                GridViewTabelle.Columns("DESCRIZIONE").Caption = "Descrizione"
                GridViewTabelle.BestFitColumns()
            Case "PAESI_INTERNAZIONALI"
                Me.Text = "Tabella Stati"
                rsADO.Open("SELECT * FROM [PAESI_INTERNAZIONALI] ORDER BY CODICE", Base, 0, 1)
                RiempiDataSet(dataSet, rsADO, "PAESI_INTERNAZIONALI")
                GridControlTabelle.DataSource = dataSet
                GridControlTabelle.DataMember = "PAESI_INTERNAZIONALI"
                GridViewTabelle.BestFitColumns()
            Case "STATO"
                Me.Text = "Tabella Stati UE"
                rsADO.Open("SELECT * FROM [STATO] ORDER BY CODICE", Base, 0, 1)
                RiempiDataSet(dataSet, rsADO, "STATO")
                GridControlTabelle.DataSource = dataSet
                GridControlTabelle.DataMember = "STATO"
                GridViewTabelle.BestFitColumns()
            Case "PROVINCE"
                Me.Text = "Tabella Province Italiane"
                rsADO.Open("SELECT * FROM [PROVINCE] ORDER BY CODICE", Base, 0, 1)
                RiempiDataSet(dataSet, rsADO, "PROVINCE")
                GridControlTabelle.DataSource = dataSet
                GridControlTabelle.DataMember = "PROVINCE"
                GridViewTabelle.BestFitColumns()
            Case "SEZIONI_DOGANALI"
                Me.Text = "Sezioni doganali"
                rsADO.Open("SELECT * FROM [SEZIONI_DOGANALI] ORDER BY CODICE", Base, 0, 1)
                RiempiDataSet(dataSet, rsADO, "SEZIONI_DOGANALI")
                GridControlTabelle.DataSource = dataSet
                GridControlTabelle.DataMember = "SEZIONI_DOGANALI"
                GridViewTabelle.BestFitColumns()
            Case "MODO_TRASP"
                Me.Text = "Tabella Modo di trasporto"
                rsADO.Open("SELECT * FROM [MODO_TRASP] ORDER BY CODICE", Base, 0, 1)
                RiempiDataSet(dataSet, rsADO, "MODO_TRASP")
                GridControlTabelle.DataSource = dataSet
                GridControlTabelle.DataMember = "MODO_TRASP"
                GridViewTabelle.BestFitColumns()
            Case "COND_CONS"
                Me.Text = "Tabella Condizioni di consegna"
                rsADO.Open("SELECT * FROM [COND_CONS] ORDER BY CODICE", Base, 0, 1)
                RiempiDataSet(dataSet, rsADO, "COND_CONS")
                GridControlTabelle.DataSource = dataSet
                GridControlTabelle.DataMember = "COND_CONS"
                GridViewTabelle.BestFitColumns()
            Case "NATURA_TRANS_A"
                Me.Text = "Tabella Natura della transazione A"
                ' Only two columns are selected, so the double-click Case Else reads the code from
                ' position 0 and the description from position 1.
                rsADO.Open("SELECT CODICE, DESCRIZIONE  FROM [NATURA_TRANS_A] ORDER BY CODICE", Base, 0, 1)
                RiempiDataSet(dataSet, rsADO, "NATURA_TRANS_A")
                GridControlTabelle.DataSource = dataSet
                GridControlTabelle.DataMember = "NATURA_TRANS_A"
                GridViewTabelle.Columns("CODICE").Caption = "Codice"
                GridViewTabelle.Columns("DESCRIZIONE").Caption = "Descrizione"
                GridViewTabelle.BestFitColumns()
            Case "CODICE_SERVIZIO"
                Me.Text = "Tabella Codici servizio"
                rsADO.Open("SELECT * FROM [CODICE_SERVIZIO] ORDER BY CODICE", Base, 0, 1)
                RiempiDataSet(dataSet, rsADO, "CODICE_SERVIZIO")
                GridControlTabelle.DataSource = dataSet
                GridControlTabelle.DataMember = "CODICE_SERVIZIO"
                GridViewTabelle.BestFitColumns()
        End Select

        Cursor.Current = Cursors.Default
        Me.Enabled = True
        Exit Sub
Errore:
        If GestioneERRORE(Err.Number, Err.Description, Me.Text & " RiempiLista", False) <> "N" Then
            Resume Next
        End If
    End Sub

    Private Sub Salva()
        ' Same error handling as RiempiLista.
        On Error GoTo Errore
        Dim rsADO As New Recordset
        If ControllaDati() = True Then
            ' Each case is an upsert: a dynamic, optimistically locked recordset (cursor 2, lock
            ' 3) is opened on the row's key, AddNew runs only when no row matches, and Update
            ' writes either the new or the existing row.
            Select Case Tabella
                Case "NOMENCLATURA_COMBINATA"
                    rsADO.Open("SELECT * FROM [NOMENCLATURA_COMBINATA] WHERE ID=" & lblID.Text & "", Base, 2, 3)
                    If rsADO.EOF = True Then
                        rsADO.AddNew()
                    End If
                    rsADO.Fields("CODICE").Value = txtDato0.Text
                    rsADO.Fields("DESCRIZIONE").Value = txtDato1.Text
                    ' Search column built as code, space, description, e.g. "AB" and "Test" give
                    ' "AB Test".
                    rsADO.Fields("fulltext").Value = txtDato0.Text & " " & txtDato1.Text
                    rsADO.Update()
                    rsADO.Close()
                    ' Back to 0 after saving, so the next save looks up ID 0 rather than the row
                    ' just edited.
                    lblID.Text = "0"
                Case "ANA_CLI_FOR"
                    ' Keyed by state code plus VAT code; changing either in the form saves a new
                    ' row and leaves the old one in place.
                    rsADO.Open("SELECT * FROM [ANA_CLI_FOR] WHERE CODICESTATO='" & TestoSql(txtDato0.Text) & "' AND CODICEIVA='" & TestoSql(txtDato2.Text) & "'", Base, 2, 3)
                    If rsADO.EOF = True Then
                        rsADO.AddNew()
                    End If
                    rsADO.Fields("CODICESTATO").Value = txtDato0.Text
                    rsADO.Fields("CODICEIVA").Value = txtDato2.Text
                    rsADO.Fields("DENOMINAZIONE").Value = txtDato1.Text
                    rsADO.Update()
                    rsADO.Close()
                Case "NATURA_TRANS_B"
                    rsADO.Open("SELECT * FROM [NATURA_TRANS_B] WHERE CODICE_A='" & TestoSql(txtDato0.Text) & "' AND CODICE_B='" & TestoSql(txtDato2.Text) & "'", Base, 2, 3)
                    If rsADO.EOF = True Then
                        rsADO.AddNew()
                    End If
                    rsADO.Fields("CODICE_A").Value = txtDato0.Text
                    rsADO.Fields("CODICE_B").Value = txtDato2.Text
                    rsADO.Fields("DESCRIZIONE").Value = txtDato1.Text
                    rsADO.Update()
                    rsADO.Close()
                Case Else
                    rsADO.Open("SELECT * FROM [" & Tabella & "] WHERE CODICE='" & TestoSql(txtDato0.Text) & "'", Base, 2, 3)
                    If rsADO.EOF = True Then
                        rsADO.AddNew()
                    End If
                    rsADO.Fields("CODICE").Value = txtDato0.Text
                    rsADO.Fields("DESCRIZIONE").Value = txtDato1.Text
                    ' CODICEA is written only when the caller asked for three fields.
                    If NCampi = 3 Then
                        rsADO.Fields("CODICEA").Value = txtDato2.Text
                    End If
                    rsADO.Update()
                    rsADO.Close()
            End Select
            ' On success the grid is refilled and the form reset; when ControllaDati fails nothing
            ' is written and the typed values stay for correction.
            RiempiLista()
            SvuotaCampi()
            AbilitaControlli(False)
        End If
        Exit Sub
Errore:
        If GestioneERRORE(Err.Number, Err.Description, Me.Text & " Salva", False) <> "N" Then
            Resume Next
        End If
    End Sub

    Private Sub GridControlTabelle_DoubleClick(sender As Object, e As EventArgs) Handles GridControlTabelle.DoubleClick
        ' Only the first selected row is used; with none selected the double-click does nothing.
        Dim SelRowHandles() As Integer = GridViewTabelle.GetSelectedRows()
        If SelRowHandles.Length() = 0 Then Exit Sub


        Dim row As DataRowView = CType(GridViewTabelle.GetRow(SelRowHandles(0)), DataRowView)

        ' Column positions follow each table's SELECT in RiempiLista. Setting a key box fires
        ' txtDato_EditValueChanged, which can look the record up and refill txtDato1 from the
        ' database. Appending "" turns null columns into empty strings; key columns are assigned
        ' without it.
        Select Case Tabella
            Case "NOMENCLATURA_COMBINATA"
                ' lblID keeps the row's key for Salva and delete, since this table is not keyed by
                ' the code box.
                lblID.Text = row(0)
                txtDato0.Text = row(1) & ""
                txtDato1.Text = row(2) & ""
            Case "ANA_CLI_FOR"
                txtDato0.Text = row(0)
                txtDato1.Text = row(2) & ""
                txtDato2.Text = row(1)
            Case "NATURA_TRANS_B"
                txtDato0.Text = row(0)
                txtDato1.Text = row(2) & ""
                txtDato2.Text = row(1)
            Case "PROVINCE"
                ' PROVINCE holds its code in the second column, so the positions are swapped here.
                txtDato0.Text = row(1)
                txtDato1.Text = row(0) & ""
            Case Else
                txtDato0.Text = row(0)
                txtDato1.Text = row(1) & ""
                If NCampi = 3 Then
                    txtDato2.Text = row(2) & ""
                End If
        End Select
        ' Edit mode even when no change event fired, e.g. when the row matches what the boxes
        ' already held.
        AbilitaControlli(True)
    End Sub

    ''' <summary>
    ''' Annulla stays enabled in both states; Save and Elimina follow the flag, and an enabled Save
    ''' is what Closing and Annulla treat as unsaved edits.
    ''' </summary>
    Private Sub AbilitaControlli(ByVal Modifica As Boolean)
        If Modifica = True Then
            BarButtonItemSalva.Enabled = True
            BarButtonItemAnnulla.Enabled = True
            BarButtonItemElimina.Enabled = True
        Else
            BarButtonItemSalva.Enabled = False
            BarButtonItemAnnulla.Enabled = True
            BarButtonItemElimina.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Stops at the first empty required field, shows a message and focuses it. The code is always
    ''' required, and the second box too for NATURA_TRANS_B and ANA_CLI_FOR; a value of blanks alone
    ''' counts as empty.
    ''' </summary>
    Private Function ControllaDati() As Boolean
        ControllaDati = True

        If Trim(txtDato0.Text) = "" Then
            MsgBox("Campo Codice obbligatorio.", vbExclamation, "Controllo")
            ControllaDati = False
            txtDato0.Focus()
            Exit Function
        End If

        If Tabella = "NATURA_TRANS_B" Then
            If Trim(txtDato2.Text) = "" Then
                MsgBox("Campo Codice obbligatorio.", vbExclamation, "Controllo")
                ControllaDati = False
                txtDato2.Focus()
                Exit Function
            End If
        End If


        If Tabella = "ANA_CLI_FOR" Then
            If Trim(txtDato2.Text) = "" Then
                MsgBox("Campo Codice IVA obbligatorio.", vbExclamation, "Controllo")
                ControllaDati = False
                txtDato2.Focus()
            Else

            End If
        Else

        End If

    End Function

    ''' <summary>
    ''' For two-part keys both boxes must be filled before the lookup; when a stored row matches,
    ''' its description is copied into txtDato1, otherwise txtDato1 keeps what it had. Every change,
    ''' including one made by code, ends with Save enabled.
    ''' </summary>
    Private Sub txtDato_EditValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtDato0.EditValueChanged, txtDato2.EditValueChanged
        On Error GoTo Errore

        Dim rsADO As New Recordset

        If Tabella = "ANA_CLI_FOR" Then
            If txtDato0.Text <> "" And txtDato2.Text <> "" Then
                rsADO.Open("SELECT * FROM [ANA_CLI_FOR] WHERE CODICESTATO='" & TestoSql(txtDato0.Text) & "' AND CODICEIVA='" & TestoSql(txtDato2.Text) & "'", Base, 0, 1)
                If rsADO.EOF = False Then
                    If IsDBNull(rsADO.Fields("DENOMINAZIONE").Value) = False Then
                        txtDato1.Text = rsADO.Fields("DENOMINAZIONE").Value
                    Else
                        txtDato1.Text = ""
                    End If
                End If
                rsADO.Close()
            End If
        Else
            ' No lookup for this table, since it is keyed by lblID; the change only enables Save.
            If Tabella = "NOMENCLATURA_COMBINATA" Then
            Else
                If Tabella = "NATURA_TRANS_B" Then
                    If txtDato0.Text <> "" And txtDato2.Text <> "" Then
                        rsADO.Open("SELECT * FROM [NATURA_TRANS_B] WHERE CODICE_A='" & TestoSql(txtDato0.Text) & "' AND CODICE_B='" & TestoSql(txtDato2.Text) & "'", Base, 0, 1)
                        If rsADO.EOF = False Then
                            If IsDBNull(rsADO.Fields("DESCRIZIONE").Value) = False Then
                                txtDato1.Text = rsADO.Fields("DESCRIZIONE").Value
                            Else
                                txtDato1.Text = ""
                            End If
                        End If
                        rsADO.Close()
                    End If
                Else
                    ' Only the code box triggers a lookup here; the check also stops the txtDato2
                    ' change made below from querying again.
                    If CType(sender, DevExpress.XtraEditors.TextEdit).Name = "txtDato0" Then
                        rsADO.Open("SELECT * FROM [" & Tabella & "] WHERE CODICE='" & TestoSql(txtDato0.Text) & "'", Base, 0, 1)
                        If rsADO.EOF = False Then
                            If IsDBNull(rsADO.Fields("DESCRIZIONE").Value) = False Then
                                txtDato1.Text = rsADO.Fields("DESCRIZIONE").Value
                            Else
                                txtDato1.Text = ""
                            End If
                            If NCampi = 3 Then
                                If IsDBNull(rsADO.Fields("CODICEA").Value) = False Then
                                    txtDato2.Text = rsADO.Fields("CODICEA").Value
                                Else
                                    txtDato2.Text = ""
                                End If
                            End If
                        End If
                        rsADO.Close()
                    End If

                End If
            End If
        End If

        ' This is why callers that clear the boxes call AbilitaControlli(False) afterwards.
        AbilitaControlli(True)
        Exit Sub
Errore:
        If GestioneERRORE(Err.Number, Err.Description, Me.Text & " txtDato_EditValueChanged", False) <> "N" Then
            Resume Next
        End If
    End Sub

    ''' <summary>
    ''' Clears all three boxes, including txtDato2 while it is hidden.
    ''' </summary>
    Private Sub SvuotaCampi()
        txtDato0.Text = ""
        txtDato1.Text = ""
        txtDato2.Text = ""
    End Sub


End Class
