' Lists the companies stored in the Anagrafiche table and acts as the entry point to the other
' Intrastat forms. CaricaListaAziende reads the table through an ADODB recordset on the shared
' Base connection and copies each record into the DataSetAziende table shown in the grid. The
' grid's selected row supplies the company code. The code is either written to the shared
' CodAnaAzienda before this form closes, or passed to a summary form that stays owned by this one.
' Every error handler uses the same rule: GestioneERRORE returning "N" ends the application, and
' any other answer resumes after the failing statement.
Imports ADODB

Public Class frmInputAzienda


    Private Sub frmInputAzienda_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        On Error GoTo Errore

        ' The update check runs before the company list is loaded.
        Call ControlloAggiornamentoSito(True)

        Call CaricaListaAziende()
        Exit Sub
Errore:
        If GestioneERRORE(Err.Number, Err.Description, Me.Text & " - frmInputAzienda_Load", False) <> "N" Then
            Resume Next
        End If
        End
    End Sub

    ''' <summary>
    ''' Rebuilds the grid data from scratch, so it is called again after a deletion and after an
    ''' import to show the current table.
    ''' </summary>
    Private Sub CaricaListaAziende()
        On Error GoTo Errore
        Dim Appoggio As Recordset = New RecordsetClass
        Dim RsAnaAzie As Recordset = New RecordsetClass

        Cursor.Current = Cursors.WaitCursor
        Me.Enabled = False

        ' Clearing first keeps repeated calls from duplicating rows.
        DataSetAziende.Tables("Anagrafiche").Clear()

        Dim Riga As DataRow
        'Carico l'elenco delle Aziende presenti in Anagrafica Ditte
        Appoggio.Open("SELECT CodiceANA, RagioneSociale, Nome, PartitaIVA FROM Anagrafiche Order by RagioneSociale",
            Base, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)

        ' The selection-based buttons are enabled only when at least one company exists, since
        ' with no rows there is nothing to select.
        If Appoggio.EOF = False Then
            cmdGestioneIntrastat.Enabled = True
            Me.cmdEliminaAzienda.Enabled = True
            Me.cmdTelematico.Enabled = True
        Else
            cmdGestioneIntrastat.Enabled = False
            Me.cmdEliminaAzienda.Enabled = False
            Me.cmdTelematico.Enabled = False
        End If
        Do While Not Appoggio.EOF
            Riga = DataSetAziende.Tables("Anagrafiche").NewRow()
            ' The row is added to the table before its fields are filled, and BeginEdit/EndEdit
            ' group the assignments into one edit.
            DataSetAziende.Tables("Anagrafiche").Rows.Add(Riga)

            Riga.BeginEdit()
            Riga("PartitaIVA") = Appoggio.Fields("PartitaIVA").Value
            'Denominazione
            If Not IsDBNull(Appoggio.Fields("RagioneSociale").Value) Then
                Riga("Denominazione") = Appoggio.Fields("RagioneSociale").Value
            Else
                Riga("Denominazione") = ""
            End If

            If Not IsDBNull(Appoggio.Fields("Nome").Value) Then
                ' Trim removes the joining space when one part is missing: RagioneSociale "ABC"
                ' and Nome "XYZ" give "ABC XYZ", while a null RagioneSociale with Nome "XYZ" gives
                ' " XYZ" trimmed to "XYZ".
                Riga("Denominazione") = Trim(Riga("Denominazione") & " " & Appoggio.Fields("Nome").Value)
            End If
            If Not IsDBNull(Appoggio.Fields("CodiceANA").Value) Then
                Riga("CodiceAz") = Appoggio.Fields("CodiceANA").Value
            Else
                Riga("CodiceAz") = ""
            End If


            Riga.EndEdit()
            Appoggio.MoveNext()
        Loop
        Appoggio.Close()

        Cursor.Current = Cursors.Default
        Me.Enabled = True
        Exit Sub
Errore:
        If GestioneERRORE(Err.Number, Err.Description, Me.Text & " - CaricaListaAziende", False) <> "N" Then
            Resume Next
        End If
        End
    End Sub

    Private Sub GridControlAziende_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles GridControlAziende.DoubleClick
        Dim rowselect() As Integer

        Dim rowView As DataRowView

        rowselect = GridViewAziende.GetSelectedRows
        ' Only the first selected row is used, and nothing happens when no row is selected.
        If rowselect.Length = 0 Then Exit Sub

        rowView = CType(GridViewAziende.GetRow(rowselect(0)), DataRowView)

        ' The shared company code is set before the management form opens, and this form is then
        ' closed and disposed.
        CodAnaAzienda = rowView("CodiceAz")

        frmGestioneModello.Show()
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub cmdCreaNuova_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCreaNuova.Click
        'Creo nuova azienda

        CodAnaAzienda = ""

        frmGestioneModello.Show()
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub cmdAnnulla_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdAnnulla.Click
        ' Closes the shared database connection and terminates the whole application.
        Base.Close()
        End

    End Sub

    Private Sub cmdEliminaAzienda_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdEliminaAzienda.Click
        On Error GoTo Errore


        Dim rowselect() As Integer
        Dim rowView As DataRowView

        rowselect = GridViewAziende.GetSelectedRows
        If rowselect.Length = 0 Then
            Exit Sub
        End If

        rowView = CType(GridViewAziende.GetRow(rowselect(0)), DataRowView)


        Dim CodAna As String = ""
        Dim RagSoc As String = ""
        CodAna = rowView("CodiceAz")
        RagSoc = rowView("Denominazione")
        If MsgBox("Attenzione! Eliminando l'azienda " & RagSoc & " verranno eliminati anche tutti i suoi modelli. Confermi?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Eliminazione archivio azienda") = MsgBoxResult.No Then
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        ' Model tables are cleared first, then the front page, and the company record in
        ' Anagrafiche last, so the company row is removed only after its models.
        EliminaRigheAzienda("M_INTRA_1_SEXSIES", CodAna)
        EliminaRigheAzienda("M_INTRA_1_QUINQUIES", CodAna)
        EliminaRigheAzienda("M_INTRA_1_QUATER", CodAna)
        EliminaRigheAzienda("M_INTRA_1_TER", CodAna)
        EliminaRigheAzienda("M_INTRA_1_BIS", CodAna)

        EliminaRigheAzienda("M_INTRA_2_QUINQUIES", CodAna)
        EliminaRigheAzienda("M_INTRA_2_QUATER", CodAna)
        EliminaRigheAzienda("M_INTRA_2_TER", CodAna)
        EliminaRigheAzienda("M_INTRA_2_BIS", CodAna)

        EliminaRigheAzienda("M_INTRA_FRONTESPIZIO", CodAna)
        EliminaRigheAzienda("Anagrafiche", CodAna)

        ' Reloading refreshes the grid and re-evaluates which buttons are enabled, which can
        ' disable them if the last company was deleted.
        Call CaricaListaAziende()
        Me.Cursor = Cursors.Default
        Exit Sub
Errore:
        If GestioneERRORE(Err.Number, Err.Description, Me.Text & " - cmdEliminaAzienda_Click", False) <> "N" Then
            Resume Next
        End If
        End
    End Sub

    ''' <summary>
    ''' Deletes every row of the given table whose CodiceAna equals the code. The table name is
    ''' concatenated into the SQL, while the code is bound to the "?" placeholder as a wide-string
    ''' input parameter of up to 255 characters.
    ''' </summary>
    Private Sub EliminaRigheAzienda(ByVal Tabella As String, ByVal CodAna As String)
        Dim Comando As New ADODB.Command
        Comando.ActiveConnection = Base
        Comando.CommandText = "DELETE * FROM " & Tabella & " WHERE CodiceAna=?"
        Comando.Parameters.Append(Comando.CreateParameter("CodiceAna", DataTypeEnum.adVarWChar, ParameterDirectionEnum.adParamInput, 255, CodAna))
        Comando.Execute()
    End Sub

    Private Sub cmdTelematico_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdTelematico.Click
        frmInvioTelematico.Show()
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub txtImportCEE_Click(sender As Object, e As EventArgs) Handles txtImportCEE.Click
        ' The import dialog is modal, so the list is reloaded only after it closes, picking up any
        ' companies it added.
        frmImportaFile.ShowDialog()
        Call CaricaListaAziende()
    End Sub

    Private Sub cmdHelp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdHelp.Click
        ' Opens the online manual through ApriLink.
        ApriLink(" https://www.zallafen.it/prodotti/intrastat/manuale.aspx")

    End Sub

    Private Sub cmdRiepilogoTrimetri_Click(sender As Object, e As EventArgs) Handles cmdRiepilogoTrimetri.Click
        Dim rowselect() As Integer

        Dim rowView As DataRowView

        rowselect = GridViewAziende.GetSelectedRows
        If rowselect.Length = 0 Then Exit Sub

        rowView = CType(GridViewAziende.GetRow(rowselect(0)), DataRowView)

        Dim Appo As New frmRiepilogoTrimestri
        ' The summary forms receive the code through their own property and are shown owned by
        ' this form, which stays open, unlike the management path.
        Appo.CodAnaAziendaDaCercare = rowView("CodiceAz")
        Appo.Show(Me)
    End Sub

    Private Sub cmdRiepilogoAnno_Click(sender As Object, e As EventArgs) Handles cmdRiepilogoAnno.Click
        Dim rowselect() As Integer

        Dim rowView As DataRowView

        rowselect = GridViewAziende.GetSelectedRows
        If rowselect.Length = 0 Then Exit Sub

        rowView = CType(GridViewAziende.GetRow(rowselect(0)), DataRowView)

        Dim Appo As New frmRiepilogoAnno
        Appo.CodAnaAziendaDaCercare = rowView("CodiceAz")
        Appo.Show(Me)
    End Sub

    Private Sub cmdGestioneIntrastat_Click(sender As Object, e As EventArgs) Handles cmdGestioneIntrastat.Click
        Dim rowselect() As Integer

        Dim rowView As DataRowView

        rowselect = GridViewAziende.GetSelectedRows
        If rowselect.Length = 0 Then Exit Sub

        rowView = CType(GridViewAziende.GetRow(rowselect(0)), DataRowView)

        ' Same path as a double-click on the grid: store the selected code, open the management
        ' form, and close this one.
        CodAnaAzienda = rowView("CodiceAz")

        frmGestioneModello.Show()
        Me.Close()
        Me.Dispose()
    End Sub

End Class
