' Runs the Intrastat model form's load logic and the handlers behind its ribbon buttons and row
' context menu. On load it fills the company and delegate labels from Anagrafiche. For a model
' that has no ID yet, it proposes the next period, taking it from the latest saved
' M_INTRA_FRONTESPIZIO row or, when none exists, from the current date. The print buttons always
' call Salva first, because clsCreaModelliDev reads the model from the database by the ID in
' lblID. Delete removes the child detail tables before the frontespizio row. The row buttons and
' the context menu items share the same TastoDx routines.
Imports System.IO
Imports ADODB
Imports DllModelli2023Dev

Partial Public Class frmModello
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private Sub frmModello_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Any runtime error jumps to InizioErr. Unless GestioneERRORE answers "N", Resume Next
        ' continues with the statement after the failing one, so a missing field or a bad value
        ' skips one step and load still finishes.
        On Error GoTo InizioErr

        tabModello.TabIndex = 0
        Dim rs As New Recordset
        ' With an empty CodAnaAzienda the company lookup is skipped and the labels keep their
        ' designer values.
        If CodAnaAzienda <> "" Then
            ' Single quotes are doubled so the code can be embedded in the SQL string literal.
            rs.Open("SELECT RagioneSociale, Nome, PartitaIVASigla, PartitaIVA, Persona, DelegatoRagioneSociale, DelegatoPartitaIVASigla, DelegatoPartitaIVA, CodiceUA FROM Anagrafiche WHERE CodiceAna='" & Replace(CodAnaAzienda, "'", "''") & "'", Base, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockReadOnly)
            If Not rs.EOF Then
                If Not IsDBNull(rs.Fields("PartitaIVA").Value) Then
                    lblPartitaIVA.Text = rs.Fields("PartitaIVA").Value
                End If
                If Not IsDBNull(rs.Fields("Persona").Value) Then
                    ' When Persona is true, RagioneSociale and Nome are joined with a space.
                    ' Otherwise only RagioneSociale is used.
                    If rs.Fields("Persona").Value Then
                        If Not IsDBNull(rs.Fields("RagioneSociale").Value) Then
                            lblRagioneSociale.Text = rs.Fields("RagioneSociale").Value
                        End If
                        If Not IsDBNull(rs.Fields("Nome").Value) Then
                            lblRagioneSociale.Text = lblRagioneSociale.Text & " " & rs.Fields("Nome").Value
                        End If
                    Else
                        If Not IsDBNull(rs.Fields("RagioneSociale").Value) Then
                            lblRagioneSociale.Text = rs.Fields("RagioneSociale").Value
                        End If
                    End If
                End If
                stbPanelLeftAna.Caption = lblRagioneSociale.Text
                If Not IsDBNull(rs.Fields("DelegatoRagioneSociale").Value) Then
                    lblRagioneSocialeDelegato.Text = rs.Fields("DelegatoRagioneSociale").Value
                End If
                If Not IsDBNull(rs.Fields("DelegatoPartitaIVA").Value) Then
                    lblPartitaIVADelegato.Text = rs.Fields("DelegatoPartitaIVA").Value
                End If
                If Not IsDBNull(rs.Fields("CodiceUA").Value) Then
                    CodiceUAModello = rs.Fields("CodiceUA").Value
                End If
            End If
            ' The recordset is closed here because the same object is reopened below, and an ADO
            ' Recordset cannot be opened while it is still open.
            rs.Close()
        End If

        ' An empty lblID means the form holds a new, unsaved model, so a starting period has to be
        ' proposed. With an ID already present, the fields are left as they are.
        If lblID.Text = "" Then
            ' Rows are ordered by ANNO DESC and PERIODO DESC, so the first row read is the most
            ' recent model of this company and type.
            rs.Open("SELECT * FROM [M_INTRA_FRONTESPIZIO] WHERE CodiceAna='" & Replace(CodAnaAzienda, "'", "''") & "' AND TIPO='" & Replace(TipoModello, "'", "''") & "' ORDER BY TIPO, ANNO DESC, PERIODO DESC, PERIODICITA", Base, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockReadOnly)
            If Not rs.EOF Then
                If Not IsDBNull(rs.Fields("PERIODICITA").Value) Then
                    If rs.Fields("PERIODICITA").Value = "M" Then
                        optPeriodo1.Checked = True
                        optPeriodo2.Checked = False
                        ' Monthly case: the next month is proposed. For example, PERIODO 5 gives
                        ' udMese "06", and Case 6 falls in 4–6, giving udTrimestre "3". PERIODO 12
                        ' or more is not advanced and gives month 12, quarter 4.
                        If rs.Fields("PERIODO").Value < 12 Then
                            udMese.Text = Format(CInt(rs.Fields("PERIODO").Value) + 1, "00")
                            Select Case CInt(rs.Fields("PERIODO").Value) + 1
                                Case 1, 2, 3
                                    udTrimestre.Text = "2"
                                Case 4, 5, 6
                                    udTrimestre.Text = "3"
                                Case 7, 8, 9
                                    udTrimestre.Text = "4"
                                Case 10, 11, 12
                                    udTrimestre.Text = "1"
                            End Select
                        Else
                            udMese.Text = "12"
                            udTrimestre.Text = "4"
                        End If
                    Else
                        optPeriodo2.Checked = True
                        optPeriodo1.Checked = False
                        ' Non-monthly case: PERIODO 0–3 is advanced by one quarter. PERIODO 4 or
                        ' more falls to the Else branch, which sets month 12 and quarter 4.
                        If CInt(rs.Fields("PERIODO").Value) < 4 Then
                            ' CONTENUTOELENCHI "8" switches to the monthly option and picks the
                            ' middle month of the next quarter. For example, PERIODO 2 gives
                            ' udTrimestre 3 and udMese "08".
                            If rs.Fields("CONTENUTOELENCHI").Value = "8" Then
                                udTrimestre.Text = CInt(rs.Fields("PERIODO").Value) + 1
                                optPeriodo1.Checked = True
                                optPeriodo2.Checked = False
                                Select Case CInt(rs.Fields("PERIODO").Value) + 1
                                    Case 1
                                        udMese.Text = "02"
                                    Case 2
                                        udMese.Text = "05"
                                    Case 3
                                        udMese.Text = "08"
                                    Case 4
                                        udMese.Text = "11"
                                End Select
                            Else
                                ' CONTENUTOELENCHI "9" also switches to the monthly option but
                                ' picks the quarter's last month, so PERIODO 2 gives "09".
                                If rs.Fields("CONTENUTOELENCHI").Value = "9" Then
                                    udTrimestre.Text = CInt(rs.Fields("PERIODO").Value) + 1
                                    optPeriodo1.Checked = True
                                    optPeriodo2.Checked = False
                                    Select Case CInt(rs.Fields("PERIODO").Value) + 1
                                        Case 1
                                            udMese.Text = "03"
                                        Case 2
                                            udMese.Text = "06"
                                        Case 3
                                            udMese.Text = "09"
                                        Case 4
                                            udMese.Text = "12"
                                    End Select
                                Else
                                    ' Any other content keeps the quarterly option checked and
                                    ' still sets udMese to the quarter's last month, so both
                                    ' controls hold a consistent value.
                                    udTrimestre.Text = CInt(rs.Fields("PERIODO").Value) + 1
                                    Select Case CInt(rs.Fields("PERIODO").Value) + 1
                                        Case 1
                                            udMese.Text = "03"
                                        Case 2
                                            udMese.Text = "06"
                                        Case 3
                                            udMese.Text = "09"
                                        Case 4
                                            udMese.Text = "12"
                                    End Select
                                End If
                            End If
                        Else
                            udMese.Text = "12"
                            udTrimestre.Text = "4"
                        End If

                    End If
                End If
            Else
                ' With no saved model, the previous month is proposed. For example, in May udMese
                ' becomes "04". In January the previous month is December, except in the year
                ' coded here, where January itself is kept.
                If Month(Now()) = 1 Then
                    If Year(Now()) = 2023 Then
                        udMese.Text = Format(Month(Now()), "00")
                    Else
                        udMese.Text = Format(Month(DateAdd(DateInterval.Month, -1, Now())), "00")
                    End If
                Else
                    udMese.Text = Format(Month(DateAdd(DateInterval.Month, -1, Now())), "00")
                End If

                ' The proposed quarter is the one before the current month's quarter. For example,
                ' May gives "1" and February gives "4".
                Select Case Month(Now())
                    Case 1, 2, 3
                        udTrimestre.Text = "4"
                    Case 4, 5, 6
                        udTrimestre.Text = "1"
                    Case 7, 8, 9
                        udTrimestre.Text = "2"
                    Case 10, 11, 12
                        udTrimestre.Text = "3"
                End Select
                stbPanelLeftAna.Caption = "Nuovo Modello"
                lblNRiferimento.Text = ""
            End If
            rs.Close()
        Else
            stbPanelLeftAna.Caption = "Modifica Modello"
        End If
        stbPanelRight.Caption = FormatDateTime(Now(), DateFormat.LongDate)
        ' The item list is cleared first so that running load again does not append a duplicate
        ' set of choices.
        If cmbTipoCompilazione.Properties.Items.Count <> 0 Then
            cmbTipoCompilazione.Properties.Items.Clear()
        End If
        If TipoModello = "C" Then
            cmbTipoCompilazione.Properties.Items.AddRange(New Object() {"Nessun controllo", "Trimestrale", "Mensile per opzione", "Mensile minore 20 milioni di euro", "Mensile maggiore 20 milioni di euro", "Mensile solo dati statistici minore 20 milioni di euro", "Mensile solo dati statistici maggiore 20 milioni di euro"})
        Else
            cmbTipoCompilazione.Properties.Items.AddRange(New Object() {"Nessun controllo", "Trimestrale", "Mensile per opzione", "Mensile minore 20 milioni di euro", "Mensile maggiore 20 milioni di euro", "Mensile solo dati statistici minore 20 milioni di euro", "Mensile solo dati statistici maggiore 20 milioni di euro"})
        End If
        Exit Sub
InizioErr:
        If GestioneERRORE(Err.Number, Err.Description, Me.Text & " " & "frmModello_Load", False) <> "N" Then Resume Next
    End Sub

    Private Sub BarButtonItemCambiaModello_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemCambiaModello.ItemClick
        ' Sets ControllaUscita to True before closing. The delete handler sets the same flag to
        ' False before it closes the form.
        ControllaUscita = True
        Me.Close()
    End Sub

    Private Sub BarButtonItemInviaFiile_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemInviaFiile.ItemClick
        ' Sets InviaFile and then closes the form.
        InviaFile = True
        Me.Close()
    End Sub

    Private Sub BarButtonItemSalva_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemSalva.ItemClick
        Salva()
    End Sub

    Private Sub BarButtonItemStampa_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemStampa.ItemClick
        ' Salva runs before anything else so the library prints what is on screen, since it loads
        ' the model from the database by lblID. In the demo version the data is still saved, but
        ' no PDF is produced.
        Salva()
        If VersioneDemo() = True Then Exit Sub
        Dim Percorso As String
        ' The form is disabled while the PDFs are generated, which blocks further clicks. It is
        ' re-enabled at the end on every path, including a cancelled folder choice.
        Enabled = False
        Cursor.Current = Cursors.WaitCursor
        Dim objModelli As New DllModelli2023Dev.clsCreaModelliDev
        FolderBrowserDialogCartellaDestinazione.ShowDialog()
        Dim BufferPath As String = FolderBrowserDialogCartellaDestinazione.SelectedPath
        ' An empty selected path means no destination folder was chosen, so no PDF is produced.
        If BufferPath <> "" Then
            Cursor.Current = Cursors.WaitCursor
            BarStaticItemSalva.Caption = "Creazione PDF in corso ..."
            ' The path passed to IiniziaStampa is the Modelli subfolder beside the database file
            ' named by CartellaDtb.
            Percorso = Path.GetDirectoryName(CartellaDtb) & "\Modelli"
            objModelli = New clsCreaModelliDev
            Cursor.Current = Cursors.WaitCursor
            ' IniziaStampa returns False when it cannot proceed, and the user is then shown
            ' "Modelli non trovati". StampaDefinitivamente is called only after a successful
            ' start.
            If objModelli.IniziaStampa(Percorso, lblID.Text, StringaConnessioneDB, False, BufferPath) = True Then
                Refresh()
                Cursor.Current = Cursors.WaitCursor
                objModelli.StampaDefinitivamente(False)
                Refresh()
            Else
                MsgBox("Modelli non trovati", vbCritical, "Controllo:")
            End If
            objModelli = Nothing
            BarStaticItemSalva.Caption = ""
        End If
        Cursor.Current = Cursors.Default
        Enabled = True
    End Sub

    Private Sub BarButtonItemStampaFrontespizio_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemStampaFrontespizio.ItemClick
        ' Same flow as the full print button. The only difference is that True is passed as the
        ' fourth argument to IniziaStampa instead of False, and the status caption is not updated.
        Salva()
        If VersioneDemo() = True Then Exit Sub
        Dim Percorso As String
        Enabled = False
        Cursor.Current = Cursors.WaitCursor
        Dim objModelli As New DllModelli2023Dev.clsCreaModelliDev
        FolderBrowserDialogCartellaDestinazione.ShowDialog()
        Dim BufferPath As String = FolderBrowserDialogCartellaDestinazione.SelectedPath
        If BufferPath <> "" Then
            Cursor.Current = Cursors.WaitCursor
            Percorso = Path.GetDirectoryName(CartellaDtb) & "\Modelli"
            objModelli = New clsCreaModelliDev
            Cursor.Current = Cursors.WaitCursor
            If objModelli.IniziaStampa(Percorso, lblID.Text, StringaConnessioneDB, True, BufferPath) = True Then
                Refresh()
                Cursor.Current = Cursors.WaitCursor
                objModelli.StampaDefinitivamente(False)
                Refresh()
            Else
                MsgBox("Modelli non trovati", vbCritical, "Controllo:")
            End If
            objModelli = Nothing
        End If
        Cursor.Current = Cursors.Default
        Enabled = True
    End Sub

    Private Sub BarButtonItemElimina_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemElimina.ItemClick
        ' A saved model, one with an ID, is removed from the database. An unsaved one only needs
        ' the form closed.
        If lblID.Text <> "" Then
            If MsgBox("Confermi eliminazione modello corrente?", vbQuestion + vbYesNo + vbDefaultButton2, Me.Text) = vbYes Then
                Dim RsDoc As New ADODB.Recordset
                RsDoc.Open("SELECT * FROM [M_INTRA_FRONTESPIZIO] WHERE ID=" & CLng(lblID.Text), Base, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockReadOnly)
                If Not RsDoc.EOF Then
                    ' A non-null DataFile triggers a second confirmation with a warning that the
                    ' model is already sent. Answering No closes the recordset and aborts before
                    ' anything is deleted.
                    If Not IsDBNull(RsDoc.Fields("DataFile").Value) Then
                        If MsgBox("Attenzione! Il modello risulta già inviato, confermi eliminazione modello corrente?", vbQuestion + vbYesNo + vbDefaultButton2, Me.Text) = vbNo Then
                            RsDoc.Close()
                            Exit Sub
                        End If
                    End If
                End If
                RsDoc.Close()
                ' All detail tables are keyed by the same ID as the frontespizio. They are cleared
                ' first, and the header row is deleted last. CLng makes sure only a number is
                ' concatenated into the SQL.
                Base.Execute("DELETE * FROM M_INTRA_1_SEXSIES WHERE ID=" & CLng(lblID.Text))
                Base.Execute("DELETE * FROM M_INTRA_1_QUINQUIES WHERE ID=" & CLng(lblID.Text))
                Base.Execute("DELETE * FROM M_INTRA_1_QUATER WHERE ID=" & CLng(lblID.Text))
                Base.Execute("DELETE * FROM M_INTRA_1_TER WHERE ID=" & CLng(lblID.Text))
                Base.Execute("DELETE * FROM M_INTRA_1_BIS WHERE ID=" & CLng(lblID.Text))

                Base.Execute("DELETE * FROM M_INTRA_2_QUINQUIES WHERE ID=" & CLng(lblID.Text))
                Base.Execute("DELETE * FROM M_INTRA_2_QUATER WHERE ID=" & CLng(lblID.Text))
                Base.Execute("DELETE * FROM M_INTRA_2_TER WHERE ID=" & CLng(lblID.Text))
                Base.Execute("DELETE * FROM M_INTRA_2_BIS WHERE ID=" & CLng(lblID.Text))

                Base.Execute("DELETE * FROM M_INTRA_FRONTESPIZIO WHERE ID=" & CLng(lblID.Text))
                ' ControllaUscita is set to False and the management form is shown before this one
                ' is closed and disposed.
                ControllaUscita = False
                frmGestioneModello.Show()
                Me.Close()
                Me.Dispose()
            End If
        Else
            If MsgBox("Confermi eliminazione modello corrente?", vbQuestion + vbYesNo + vbDefaultButton2, Me.Text) = vbYes Then
                frmGestioneModello.Show()
                ControllaUscita = False
                Me.Close()
                Me.Dispose()
            End If
        End If
    End Sub

    Private Sub BarButtonItemRigoIns_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemRigoIns.ItemClick
        ' The ribbon row buttons and the context menu items call the same three routines, so row
        ' behaviour is defined in one place.
        TastoDxInserisci_Rigo()
    End Sub

    Private Sub BarButtonItemRigoEdit_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemRigoEdit.ItemClick
        ' TastoDx_ModificaRigo takes three Boolean flags, and each caller sets exactly one of
        ' them. Edit passes (True, False, False).
        TastoDx_ModificaRigo(True, False, False)
    End Sub

    Private Sub BarButtonItemRifgoDel_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemRigoDel.ItemClick
        TastoDx_EliminaRigo()
    End Sub

    Private Sub ToolStripMenuItemNuovoRigo_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemNuovoRigo.Click
        TastoDxInserisci_Rigo()
    End Sub

    Private Sub ToolStripMenuItemModificaRigo_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemModificaRigo.Click
        TastoDx_ModificaRigo(True, False, False)
    End Sub

    Private Sub ToolStripMenuItemEliminaRigo_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemEliminaRigo.Click
        TastoDx_EliminaRigo()
    End Sub

    Private Sub ToolStripMenuItemNuovoRigoCliFor_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemNuovoRigoCliFor.Click
        ' Passes (False, True, False), the second of the three flags.
        TastoDx_ModificaRigo(False, True, False)
    End Sub

    Private Sub ToolStripMenuItemNuovoRigoFattura_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemNuovoRigoFattura.Click
        ' Passes (False, False, True), the third of the three flags.
        TastoDx_ModificaRigo(False, False, True)
    End Sub

End Class
