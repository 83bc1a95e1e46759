' Loads a saved Intrastat model into the form for editing, using the ID given by the caller. It
' first reads the header row from M_INTRA_FRONTESPIZIO and sets the period options, the
' special-case checkboxes, the row counts, the totals and the reference number. It then reads each
' detail section table for the same ID: the INTRA-1 tables when the caller passes "C", the INTRA-2
' tables otherwise. For each section it shows the row count in a label and tab caption, sums the
' amount column and binds the rows to a grid through RiempiDataSet. All queries run on the shared
' connection basModulo.Base, and CreaColonne runs only after every grid has been bound.
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors
Imports ADODB
Imports DevExpress.XtraBars
Partial Public Class frmModello
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' rmID filters every table read here. Tipo_c1_a2 equal to "C" loads five INTRA-1 sections,
    ''' including Sexsies, while any other value loads only four INTRA-2 sections.
    ''' </summary>
    Sub RichiamaModelloEsistente(ByVal rmID As Long, ByVal Tipo_c1_a2 As String)
      '*** Apre la form in modalità di Modifica del Modello Esistente
        On Error GoTo ChkErr

        ' This WHERE clause is appended to every query and starts with a space, so it can follow a
        ' table name directly. For example, rmID 42 gives "SELECT * FROM M_INTRA_1_BIS WHERE
        ' ID=42".
        Dim strSQL As String = " WHERE ID=" & rmID & ""
        Dim rs As New ADODB.Recordset
        ' rs1 is reused for every SUM query, so each Open must be matched by a Close before the
        ' next Open on the same object.
        Dim rs1 As New ADODB.Recordset
        Dim arrDatiInseriti(0 To 16) As String

        ' The wait cursor stays on while all the queries run and is set back to the default near
        ' the end of the method.
        Cursor.Current = Cursors.WaitCursor
        Me.Visible = True

        'Modello Intestato
        rs.Open("SELECT * FROM M_INTRA_FRONTESPIZIO " & strSQL & "", basModulo.Base, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockReadOnly)

        ' If no header row exists for the ID, the header controls keep whatever they showed
        ' before, but the section grids below are still loaded.
        If Not rs.EOF Then
            lblID.Text = rs.Fields("ID").Value

            ' A PERIODICITA of "M" fills udMese from PERIODO, and any other value fills
            ' udTrimestre. ANNO gets "20" in front, so a stored 23 is shown as 2023.
            If rs.Fields("PERIODICITA").Value = "M" Then
                Me.optPeriodo1.Checked = True
                Me.optPeriodo2.Checked = False
                udMese.Text = rs.Fields("PERIODO").Value
                lblAnno1.Text = "20" & rs.Fields("ANNO").Value
                optTrim1.Checked = False
                optTrim2.Checked = False
                ' In the "M" case optTrim3 is always selected, whatever CONTENUTOELENCHI holds.
                optTrim3.Checked = True
            Else
                Me.optPeriodo2.Checked = True
                Me.optPeriodo1.Checked = False
                ' Only the last character of PERIODO is kept, so a stored "03" becomes "3".
                udTrimestre.Text = Microsoft.VisualBasic.Right(rs.Fields("PERIODO").Value, 1)
                lblAnno2.Text = "20" & rs.Fields("ANNO").Value

                ' When CONTENUTOELENCHI is null, none of the three optTrim buttons is touched.
                ' Otherwise "8" selects optTrim1, "9" selects optTrim2, and any other value
                ' selects optTrim3.
                If Not IsDBNull(rs.Fields("CONTENUTOELENCHI").Value) Then
                    If rs.Fields("CONTENUTOELENCHI").Value = "8" Then
                        optTrim1.Checked = True
                        optTrim2.Checked = False
                        optTrim3.Checked = False
                    ElseIf rs.Fields("CONTENUTOELENCHI").Value = "9" Then
                        optTrim1.Checked = False
                        optTrim2.Checked = True
                        optTrim3.Checked = False
                    Else
                        optTrim1.Checked = False
                        optTrim2.Checked = False
                        optTrim3.Checked = True
                    End If
                End If

            End If

            ' Both boxes are cleared first, so a null CASIPARTICOLARI or a value other than 7, 8
            ' or 9 leaves neither box checked.
            chkBarrareSeNoPrecMod.Checked = False '1 - Operatore, che non ha effettuato né presentato modelli, ma che effettua cessioni o presentazioni, compila e trasmette il modello “Intra -1 2023 Meramente statistico di Cessioni”
            chkCessazione.Checked = False '9 - Compilazione con Cessazione dell’Attività 

            ' The three codes map onto two checkboxes: 7 checks only the first box, 8 checks only
            ' the second, and 9 checks both.
            If Not IsDBNull(rs.Fields("CASIPARTICOLARI").Value) Then
                If rs.Fields("CASIPARTICOLARI").Value = "7" Then '1 - Operatore, che non ha effettuato né presentato modelli, ma che effettua cessioni o presentazioni, compila e trasmette il modello “Intra -1 2023 Meramente statistico di Cessioni”
                    chkBarrareSeNoPrecMod.Checked = True
                    chkCessazione.Checked = False
                Else
                    If rs.Fields("CASIPARTICOLARI").Value = "8" Then '9 - Compilazione con Cessazione dell’Attività 
                        chkBarrareSeNoPrecMod.Checked = False
                        chkCessazione.Checked = True
                    Else
                        If rs.Fields("CASIPARTICOLARI").Value = "9" Then '17 - Operatore cessato da precedente trimestre senza comunicazione
                            chkBarrareSeNoPrecMod.Checked = True
                            chkCessazione.Checked = True
                        End If
                    End If
                End If
            End If


            ' Each count or amount is copied only when it is not null. A null leaves the label's
            ' previous text in place.
            If Not IsDBNull(rs.Fields("NRIGHE1").Value) Then lblRighe1.Text = rs.Fields("NRIGHE1").Value
            If Not IsDBNull(rs.Fields("AMMONTARERIGHE1").Value) Then lblTot1.Text = rs.Fields("AMMONTARERIGHE1").Value

            If Not IsDBNull(rs.Fields("NRIGHE2").Value) Then lblRighe2.Text = rs.Fields("NRIGHE2").Value
            If Not IsDBNull(rs.Fields("AMMONTARERIGHE2").Value) Then lblTot2.Text = rs.Fields("AMMONTARERIGHE2").Value

            If Not IsDBNull(rs.Fields("NRIGHE3").Value) Then lblRighe3.Text = rs.Fields("NRIGHE3").Value
            If Not IsDBNull(rs.Fields("AMMONTARERIGHE3").Value) Then lblTot3.Text = rs.Fields("AMMONTARERIGHE3").Value

            If Not IsDBNull(rs.Fields("NRIGHE4").Value) Then lblRighe4.Text = rs.Fields("NRIGHE4").Value
            If Not IsDBNull(rs.Fields("AMMONTARERIGHE4").Value) Then lblTot4.Text = rs.Fields("AMMONTARERIGHE4").Value

            ' The fifth group has a row count but no amount label.
            If Not IsDBNull(rs.Fields("NRIGHE5").Value) Then lblRighe5.Text = rs.Fields("NRIGHE5").Value


            ' A reference of zero is shown as an empty label, while a null leaves the label
            ' unchanged.
            If Not IsDBNull(rs.Fields("NRiferimento").Value) Then
                If rs.Fields("NRiferimento").Value <> 0 Then
                    lblNRiferimento.Text = rs.Fields("NRiferimento").Value
                Else
                    lblNRiferimento.Text = ""
                End If
            End If

            ' The stored value is written straight into the combo's text, so it does not have to
            ' match one of the list items.
            If Not IsDBNull(rs.Fields("TipoCompilazione").Value) Then cmbTipoCompilazione.Text = rs.Fields("TipoCompilazione").Value

        End If
        ' The header recordset is closed before the section recordsets are opened.
        rs.Close()

        If Tipo_c1_a2 = "C" Then '*** Elenco delle Cessioni

            'BIS
            Dim rs2aa As New ADODB.Recordset
            rs2aa.Open("SELECT * FROM M_INTRA_1_BIS" & strSQL & "", basModulo.Base, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockReadOnly)
            If Not rs2aa.EOF Then
                ' With a keyset cursor, moving to the last row makes RecordCount reliable. Moving
                ' back to the first row leaves the cursor at the start for RiempiDataSet.
                rs2aa.MoveLast()
                rs2aa.MoveFirst()
                ' The count label and tab caption change only when the table has rows. An empty
                ' section keeps the text it had before.
                lblBisNR.Text = rs2aa.RecordCount
                Me.TabNavigationPage1.Caption = "Mod. INTRA-1 Bis (" & rs2aa.RecordCount & ")"

                ' The summed C04AMMONTAREEURO is passed through ArrotondaImporto. A null sum
                ' leaves lblBisAmmontare unchanged.
                rs1.Open("SELECT SUM(C04AMMONTAREEURO) FROM M_INTRA_1_BIS" & strSQL & "", basModulo.Base, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockReadOnly)
                If Not IsDBNull(rs1.Fields(0).Value) Then
                    Me.lblBisAmmontare.Text = basModulo.ArrotondaImporto(rs1.Fields(0).Value)
                End If
                rs1.Close()

            End If
            Dim dtaBis2aa As New System.Data.OleDb.OleDbDataAdapter

            ' RiempiDataSet runs even when the recordset is empty, so the grid is always bound.
            ' The table name passed here must match the DataMember set two lines below, or the
            ' grid shows no rows.
            RiempiDataSet(Me.dsBis, rs2aa, "M_INTRA_1_BIS")
            GridControlBis.DataSource = dsBis
            GridControlBis.DataMember = "M_INTRA_1_BIS"
            ' Columns are sized to their content only after the data is bound, so that the widths
            ' reflect the loaded rows.
            GridViewBis.BestFitColumns()

            'TER
            Dim rs2a As New ADODB.Recordset
            rs2a.Open("SELECT * FROM M_INTRA_1_TER" & strSQL & "", basModulo.Base, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockReadOnly)
            If Not rs2a.EOF Then
                rs2a.MoveLast()
                rs2a.MoveFirst()
                lblTerNR.Text = rs2a.RecordCount
                Me.TabNavigationPage2.Caption = "Mod. INTRA-1 Ter (" & rs2a.RecordCount & ")"

                '*** Addebito

                rs1.Open("SELECT SUM(C08AMMONTAREEURO) FROM M_INTRA_1_TER" & strSQL & " AND C07SEGNO<>'-'", basModulo.Base, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockReadOnly)
                If Not IsDBNull(rs1.Fields(0).Value) Then
                    Me.lblTerAmmontare.Text = basModulo.ArrotondaImporto(rs1.Fields(0).Value)
                Else
                    lblTerAmmontare.Text = "0"
                End If
                rs1.Close()

                '*** Accredito

                rs1.Open("SELECT SUM(C08AMMONTAREEURO) FROM M_INTRA_1_TER" & strSQL & " AND C07SEGNO='-'", basModulo.Base, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockReadOnly)
                If Not IsDBNull(rs1.Fields(0).Value) Then
                    ' This step reads back the label text written just above and subtracts the '-'
                    ' rows from it. For example, 1000 from other signs minus 250 from '-' rows
                    ' gives 750. The two queries must stay in this order.
                    Me.lblTerAmmontare.Text = basModulo.ArrotondaImporto(CDbl(lblTerAmmontare.Text) - rs1.Fields(0).Value)
                End If
                rs1.Close()

            End If
            Dim dtaTer2a As New System.Data.OleDb.OleDbDataAdapter
            RiempiDataSet(Me.dsTer, rs2a, "M_INTRA_1_TER")
            GridControlTer.DataSource = dsTer
            GridControlTer.DataMember = "M_INTRA_1_TER"
            GridViewTer.BestFitColumns()

            'QUATER
            Dim rs2b As New ADODB.Recordset
            ' Quater follows the same pattern as Bis: a row count, then a plain C04AMMONTAREEURO
            ' sum.
            rs2b.Open("SELECT * FROM M_INTRA_1_QUATER" & strSQL & "", basModulo.Base, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockReadOnly)
            If Not rs2b.EOF Then
                rs2b.MoveLast()
                rs2b.MoveFirst()
                lblQuaterNR.Text = rs2b.RecordCount
                Me.TabNavigationPage3.Caption = "Mod. INTRA-1 Quater (" & rs2b.RecordCount & ")"

                rs1.Open("SELECT SUM(C04AMMONTAREEURO) FROM M_INTRA_1_QUATER" & strSQL & "", basModulo.Base, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockReadOnly)
                If Not IsDBNull(rs1.Fields(0).Value) Then
                    Me.lblQuaterAmmontare.Text = basModulo.ArrotondaImporto(rs1.Fields(0).Value)
                End If
                rs1.Close()

            End If
            Dim dtaQuater2b As New System.Data.OleDb.OleDbDataAdapter
            RiempiDataSet(Me.dsQuater, rs2b, "M_INTRA_1_QUATER")
            GridControlQuater.DataSource = dsQuater
            GridControlQuater.DataMember = "M_INTRA_1_QUATER"
            GridViewQuater.BestFitColumns()

            'QUINQUIES
            Dim rs2c As New ADODB.Recordset
            rs2c.Open("SELECT * FROM M_INTRA_1_QUINQUIES" & strSQL & "", basModulo.Base, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockReadOnly)
            If Not rs2c.EOF Then
                rs2c.MoveLast()
                rs2c.MoveFirst()
                lblQuinquiesNR.Text = rs2c.RecordCount
                Me.TabNavigationPage4.Caption = "Mod. INTRA-1 Quinquies (" & rs2c.RecordCount & ")"


                ' Quinquies sums C08AMMONTAREEURO over all rows with no sign filter, unlike Ter.
                rs1.Open("SELECT SUM(C08AMMONTAREEURO) FROM M_INTRA_1_QUINQUIES" & strSQL & "", basModulo.Base, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockReadOnly)
                If Not IsDBNull(rs1.Fields(0).Value) Then
                    Me.lblQuinquiesAmmontare.Text = basModulo.ArrotondaImporto(rs1.Fields(0).Value)
                End If
                rs1.Close()


            End If
            Dim dtaQuiquies2c As New System.Data.OleDb.OleDbDataAdapter
            RiempiDataSet(Me.dsQuiquies, rs2c, "M_INTRA_1_QUINQUIES")
            GridControlQuinquies.DataSource = dsQuiquies
            GridControlQuinquies.DataMember = "M_INTRA_1_QUINQUIES"
            GridViewQuinquies.BestFitColumns()

            'SEXIES
            Dim rs2d As New ADODB.Recordset
            ' Sexsies only gets a row count and a grid, with no amount total.
            rs2d.Open("SELECT * FROM M_INTRA_1_SEXSIES" & strSQL & "", basModulo.Base, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockReadOnly)
            If Not rs2d.EOF Then
                rs2d.MoveLast()
                rs2d.MoveFirst()
                lblSexsiesNR.Text = rs2d.RecordCount
                Me.TabNavigationPage5.Caption = "Mod. INTRA-1 Sexsies (" & rs2d.RecordCount & ")"
            End If
            Dim dtaSexsies2d As New System.Data.OleDb.OleDbDataAdapter
            RiempiDataSet(Me.dsSexsies, rs2d, "M_INTRA_1_SEXSIES")
            GridControlSexsies.DataSource = dsSexsies
            GridControlSexsies.DataMember = "M_INTRA_1_SEXSIES"
            GridViewSexsies.BestFitColumns()

        Else '*** Elenco degli Acquisti

            '*** BIS
            Dim rs3aa As New ADODB.Recordset
            rs3aa.Open("SELECT * FROM M_INTRA_2_BIS" & strSQL & "", basModulo.Base, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockReadOnly)
            If Not rs3aa.EOF Then
                rs3aa.MoveLast()
                rs3aa.MoveFirst()

                lblBisNR.Text = rs3aa.RecordCount

                Me.TabNavigationPage1.Caption = "Mod. INTRA-2 Bis (" & rs3aa.RecordCount & ")"

                rs1.Open("SELECT SUM(C04AMMONTAREEURO) FROM M_INTRA_2_BIS" & strSQL & "", basModulo.Base, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockReadOnly)
                If Not IsDBNull(rs1.Fields(0).Value) Then
                    Me.lblBisAmmontare.Text = basModulo.ArrotondaImporto(rs1.Fields(0).Value)
                End If
                rs1.Close()
            End If
            Dim dtaBis3aa As New System.Data.OleDb.OleDbDataAdapter
            ' The dataset must be filled under "M_INTRA_2_BIS" because the grid's DataMember below
            ' uses that name.
            RiempiDataSet(Me.dsBis, rs3aa, "M_INTRA_2_BIS")
            GridControlBis.DataSource = dsBis
            GridControlBis.DataMember = "M_INTRA_2_BIS"
            GridViewBis.BestFitColumns()

            '*** TER
            Dim rs3a As New ADODB.Recordset
            rs3a.Open("SELECT * FROM M_INTRA_2_TER" & strSQL & "", basModulo.Base, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockReadOnly)
            If Not rs3a.EOF Then
                rs3a.MoveLast()
                rs3a.MoveFirst()
                lblTerNR.Text = rs3a.RecordCount

                Me.TabNavigationPage2.Caption = "Mod. INTRA-2 Ter (" & rs3a.RecordCount & ")"

                '*** Addebito
                rs1.Open("SELECT SUM(C08AMMONTAREEURO) FROM M_INTRA_2_TER" & strSQL & " AND C07SEGNO<>'-'", basModulo.Base, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockReadOnly)
                If Not IsDBNull(rs1.Fields(0).Value) Then
                    Me.lblTerAmmontare.Text = basModulo.ArrotondaImporto(rs1.Fields(0).Value)
                Else
                    lblTerAmmontare.Text = "0"
                End If
                rs1.Close()

                '*** Accredito
                rs1.Open("SELECT SUM(C08AMMONTAREEURO) FROM M_INTRA_2_TER" & strSQL & " AND C07SEGNO='-'", basModulo.Base, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockReadOnly)
                If Not IsDBNull(rs1.Fields(0).Value) Then
                    ' This line depends on lblTerAmmontare still holding the value from the
                    ' previous query.
                    Me.lblTerAmmontare.Text = basModulo.ArrotondaImporto(CDbl(lblTerAmmontare.Text) - rs1.Fields(0).Value)
                End If
                rs1.Close()

            End If
            Dim dtaTer3a As New System.Data.OleDb.OleDbDataAdapter
            RiempiDataSet(Me.dsTer, rs3a, "M_INTRA_2_TER")
            GridControlTer.DataSource = dsTer
            GridControlTer.DataMember = "M_INTRA_2_TER"
            GridViewTer.BestFitColumns()

            '*** QUATER
            Dim rs3b As New ADODB.Recordset
            rs3b.Open("SELECT * FROM M_INTRA_2_QUATER" & strSQL & "", basModulo.Base, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockReadOnly)
            If Not rs3b.EOF Then
                rs3b.MoveLast()
                rs3b.MoveFirst()
                lblQuaterNR.Text = rs3b.RecordCount

                Me.TabNavigationPage3.Caption = "Mod. INTRA-2 Quater (" & rs3b.RecordCount & ")"

                rs1.Open("SELECT SUM(C04AMMONTAREEURO) FROM M_INTRA_2_QUATER" & strSQL & "", basModulo.Base, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockReadOnly)
                If Not IsDBNull(rs1.Fields(0).Value) Then
                    Me.lblQuaterAmmontare.Text = basModulo.ArrotondaImporto(rs1.Fields(0).Value)
                End If
                rs1.Close()
            End If
            Dim dtaQuater3b As New System.Data.OleDb.OleDbDataAdapter
            ' Quater for purchases uses a plain C04AMMONTAREEURO sum and no sign split.
            RiempiDataSet(Me.dsQuater, rs3b, "M_INTRA_2_QUATER")
            GridControlQuater.DataSource = dsQuater
            GridControlQuater.DataMember = "M_INTRA_2_QUATER"
            GridViewQuater.BestFitColumns()


            '*** QUINQUIES
            Dim rs3c As New ADODB.Recordset
            rs3c.Open("SELECT * FROM M_INTRA_2_QUINQUIES" & strSQL & "", basModulo.Base, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockReadOnly)
            If Not rs3c.EOF Then
                rs3c.MoveLast()
                rs3c.MoveFirst()
                lblQuinquiesNR.Text = rs3c.RecordCount
                Me.TabNavigationPage4.Caption = "Mod. INTRA-2 Quinquies (" & rs3c.RecordCount & ")"

                ' Quinquies for purchases sums C08AMMONTAREEURO over every row, as in the sales
                ' branch.
                rs1.Open("SELECT SUM(C08AMMONTAREEURO) FROM M_INTRA_2_QUINQUIES" & strSQL & "", basModulo.Base, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockReadOnly)
                If Not IsDBNull(rs1.Fields(0).Value) Then
                    Me.lblQuinquiesAmmontare.Text = basModulo.ArrotondaImporto(rs1.Fields(0).Value)
                End If
                rs1.Close()
            End If
            Dim dtaQuiquies3c As New System.Data.OleDb.OleDbDataAdapter
            RiempiDataSet(Me.dsQuiquies, rs3c, "M_INTRA_2_QUINQUIES")
            GridControlQuinquies.DataSource = dsQuiquies
            GridControlQuinquies.DataMember = "M_INTRA_2_QUINQUIES"
            GridViewQuinquies.BestFitColumns()

        End If

        ' CreaColonne is called once, after every grid in the chosen branch has its data source
        ' and data member set.
        CreaColonne()


        ' The cursor is restored only on the path that reaches this line.
        Cursor.Current = Cursors.Default


        Exit Sub
ChkErr:
        ' GestioneERRORE receives the error number, the description, and the form caption followed
        ' by the method name. A reply of "N" ends the method, and any other reply resumes at the
        ' next statement.
        If GestioneERRORE(Err.Number, Err.Description, Me.Text & " RichiamaModelloEsistente", False) <> "N" Then Resume Next
    End Sub

End Class
