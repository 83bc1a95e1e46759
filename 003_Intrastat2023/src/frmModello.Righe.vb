' Manages the detail rows of the five section grids (Bis, Ter, Quater, Quinquies, Sexsies) and
' their DataSet tables. A double-click hands the grid's first selected row and its column count to
' RiempiDati, opens the matching modal entry form, and then writes the Dato values back through
' AggiungiRiga in edit mode. AggiungiRiga either appends a row to the table chosen by grid name
' and TipoModello, numbering it from the table's row count, or overwrites the selected row of the
' view on the current tab page. CalcolaTotali recomputes the totals after every delete, and after
' inserts and edits unless InsRigoDaImportazione is True.
Partial Public Class frmModello
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' One handler serves all five grids. The control's Name, read late-bound from sender, decides
    ''' both which view is read and which entry form is opened, so renaming a grid control drops it
    ''' from every Case below without any error.
    ''' </summary>
    Private Sub GridControlQuadri_DoubleClick(sender As Object, e As EventArgs) Handles GridControlBis.DoubleClick, GridControlTer.DoubleClick, GridControlQuater.DoubleClick, GridControlQuinquies.DoubleClick, GridControlSexsies.DoubleClick

        ' GridViewBis is the fallback view when the sender's name matches none of the cases.
        Dim Gridview As DevExpress.XtraGrid.Views.Grid.GridView = GridViewBis

        Dim NomeControllo As Object
        Dim RigaSel() As Integer

        Dim Riga As DataRowView

        NomeControllo = sender.Name
        Select Case NomeControllo
            Case "GridControlBis"
                Gridview = GridViewBis
            Case "GridControlTer"
                Gridview = GridViewTer
            Case "GridControlQuater"
                Gridview = GridViewQuater
            Case "GridControlQuinquies"
                Gridview = GridViewQuinquies
            Case "GridControlSexsies"
                Gridview = GridViewSexsies
        End Select

        ' GetSelectedRows returns row handles. With nothing selected, the handler leaves before
        ' RiempiDati runs or any form opens.
        RigaSel = Gridview.GetSelectedRows()
        If RigaSel.Length = 0 Then Exit Sub
        ' Only the first selected handle is used, even under multi-selection. The returned object
        ' is treated as a DataRowView, which works because the grid is bound to DataTable data.
        Riga = Gridview.GetRow(RigaSel(0))

        ' Runs before the entry form is shown. The AggiungiRiga call at the end later reads
        ' Dato(2) to Dato(16), after the form has closed.
        RiempiDati(Riga, Gridview.Columns.Count)

        ' The name test is repeated to pick the form. Each branch uses the INTRA1 form when
        ' TipoModello is "C" and the INTRA2 form otherwise.
        Select Case sender.Name
            Case "GridControlBis"
                'chiamo il modello che usa la forma a campi libera 
                If TipoModello = "C" Then

                    With frmINTRA1Bis
                        ' Rigo is called on the form's default instance with (True, False, False)
                        ' before it is shown, with the same arguments in every branch below.
                        .Rigo(True, False, False)
                        ' ShowDialog is modal, so the AggiungiRiga call at the end of the handler
                        ' runs only once this form has closed.
                        .ShowDialog()
                    End With
                Else
                    With frmINTRA2Bis
                        .Rigo(True, False, False)
                        .ShowDialog()
                    End With
                End If
            Case "GridControlTer"
                'chiamo il modello che usa la forma a campi libera 
                If TipoModello = "C" Then

                    With frmINTRA1Ter
                        .Rigo(True, False, False)
                        .ShowDialog()
                    End With
                Else
                    With frmINTRA2Ter
                        .Rigo(True, False, False)
                        .ShowDialog()
                    End With
                End If

            Case "GridControlQuater"
                'chiamo il modello che usa la forma a campi libera 
                If TipoModello = "C" Then

                    With frmINTRA1Quater
                        .Rigo(True, False, False)
                        .ShowDialog()
                    End With
                Else
                    With frmINTRA2Quater
                        .Rigo(True, False, False)
                        .ShowDialog()
                    End With
                End If

            Case "GridControlQuinquies"
                'chiamo il modello che usa la forma a campi libera 
                If TipoModello = "C" Then

                    With frmINTRA1Quinquies
                        .Rigo(True, False, False)
                        .ShowDialog()
                    End With
                Else
                    With frmINTRA2Quinquies
                        .Rigo(True, False, False)
                        .ShowDialog()
                    End With
                End If

            ' Sexsies has only the "C" branch. With any other TipoModello no form opens, but
            ' AggiungiRiga below still runs.
            Case "GridControlSexsies"
                'chiamo il modello che usa la forma a campi libera 
                If TipoModello = "C" Then

                    With frmINTRA1Sexsies
                        .Rigo(True, False, False)
                        .ShowDialog()
                    End With
                End If
        End Select

        ' True selects the edit branch of AggiungiRiga. That branch picks its view from
        ' tabModello.SelectedPageIndex, not from the name of the grid passed here as sender.
        AggiungiRiga(sender, True, Dato(2), Dato(3), Dato(4), Dato(5), Dato(6), Dato(7), Dato(8), Dato(9), Dato(10), Dato(11), Dato(12), Dato(13), Dato(14), Dato(15), Dato(16))


    End Sub
    ''' <summary>
    ''' Adds or edits one row of a section table. Insert (aModifica False) picks the DataTable from
    ''' Griglia.Name and TipoModello, while edit ignores Griglia and uses the selected tab page.
    ''' Fields are read from Dato starting at index 2. Numeric fields go through CDbl, CLng or CInt,
    ''' which parse with the current culture and throw InvalidCastException on text that is not a
    ''' number.
    ''' </summary>
    Public Sub AggiungiRiga(ByVal Griglia As DevExpress.XtraGrid.GridControl, ByVal aModifica As Boolean, ByVal ParamArray gDato() As String)


        If aModifica = False Then
            'Inserimento 

            If TipoModello = "C" Then
                ' Only the five listed names are handled. Any other grid name adds nothing, but
                ' the totals step at the end still runs.
                Select Case Griglia.Name
                    Case "GridControlBis"
                        Dim r As DataRow = dsBis.Tables("M_INTRA_1_BIS").NewRow
                        dsBis.Tables("M_INTRA_1_BIS").Rows.Add(r)
                        With r
                            ' Setting the fields between BeginEdit and EndEdit holds back the
                            ' row's change and validation events until EndEdit, instead of raising
                            ' them once per field.
                            .BeginEdit()
                            ' The row was already added above, so Count includes it: with 3
                            ' existing rows Count is 4, the progressive of the new row.
                            .Item("C01PROGRESSIVO") = dsBis.Tables("M_INTRA_1_BIS").Rows.Count
                            .Item("C02STATO") = Dato(2)
                            .Item("C03CODICEIVA") = Dato(3)
                            ' CDbl follows the current culture's separators. For example, under an
                            ' Italian culture "1.234,5" becomes 1234.5.
                            .Item("C04AMMONTAREEURO") = CDbl(Dato(4))
                            .Item("C05NATURATRANSA") = Dato(5)
                            .Item("C06NATURATRANSB") = Dato(6)
                            .Item("C07NOMENCLATURA") = Dato(7)
                            ' CLng and CInt round a fractional value half to even, so a parsed 2.5
                            ' stores 2 and 3.5 stores 4.
                            .Item("C08MASSANETTA") = CLng(Dato(8))
                            .Item("C09UNITASUPPLEMENTARI") = CLng(Dato(9))
                            .Item("C10VALSTATEURO") = CDbl(Dato(10))
                            .Item("C11CONCONS") = Dato(11)
                            .Item("C12MODOTRASP") = CInt(Dato(12))
                            .Item("C13PAESEDEST") = Dato(13)
                            .Item("C14PROVORIG") = Dato(14)
                            .Item("C15PAESEORIG") = Dato(15)
                            ' The model C Bis layout has 15 numbered columns plus
                            ' TipoCompilazione, taking Dato(2) to Dato(16), the same range the
                            ' double-click handler passes.
                            .Item("TipoCompilazione") = Dato(16)
                            .EndEdit()
                        End With

                    Case "GridControlTer"

                        Dim rTer As DataRow = dsTer.Tables("M_INTRA_1_TER").NewRow
                        dsTer.Tables("M_INTRA_1_TER").Rows.Add(rTer)
                        With rTer
                            .BeginEdit()
                            ' Same numbering rule as in Bis: after the Add, Rows.Count already
                            ' includes the new row.
                            .Item("C01PROGRESSIVO") = dsTer.Tables("M_INTRA_1_TER").Rows.Count
                            ' Ter reads only Dato(2) to Dato(12). Higher entries of Dato are left
                            ' unused for this section.
                            .Item("C02MESE") = CInt(Dato(2))
                            .Item("C03TRIMESTRE") = CInt(Dato(3))
                            .Item("C04ANNO") = CInt(Dato(4))
                            .Item("C05STATO") = Dato(5)
                            .Item("C06CODICEIVA") = Dato(6)
                            .Item("C07SEGNO") = Dato(7)
                            .Item("C08AMMONTAREEURO") = CDbl(Dato(8))
                            .Item("C09NATURATRANSA") = Dato(9)
                            .Item("C10NATURATRANSB") = Dato(10)
                            .Item("C11NOMENCLATURA") = Dato(11)
                            .Item("C12VALSTATEURO") = CDbl(Dato(12))
                            .EndEdit()
                        End With

                    Case "GridControlQuater"

                        Dim rQuater As DataRow = dsQuater.Tables("M_INTRA_1_QUATER").NewRow
                        dsQuater.Tables("M_INTRA_1_QUATER").Rows.Add(rQuater)
                        With rQuater
                            .BeginEdit()
                            .Item("C01PROGRESSIVO") = dsQuater.Tables("M_INTRA_1_QUATER").Rows.Count
                            .Item("C02STATO") = Dato(2)
                            .Item("C03CODICEIVA") = Dato(3)
                            .Item("C04AMMONTAREEURO") = CDbl(Dato(4))
                            .Item("C05NUMEROFT") = Dato(5)
                            ' Invoice number and date are assigned from Dato as they are, with no
                            ' explicit conversion here, unlike the amount on the line above.
                            .Item("C06DATAFT") = Dato(6)
                            .Item("C07CODICESERVIZIO") = Dato(7)
                            .Item("C08MODEROGAZIONE") = Dato(8)
                            .Item("C09MODINCASSO") = Dato(9)
                            .Item("C10PAESEPAG") = Dato(10)
                            .EndEdit()
                        End With

                    Case "GridControlQuinquies"

                        Dim rQuiquies As DataRow = dsQuiquies.Tables("M_INTRA_1_QUINQUIES").NewRow
                        dsQuiquies.Tables("M_INTRA_1_QUINQUIES").Rows.Add(rQuiquies)
                        With rQuiquies
                            .BeginEdit()
                            ' Quinquies uses the widest model C range, Dato(2) to Dato(14).
                            .Item("C01PROGRESSIVO") = dsQuiquies.Tables("M_INTRA_1_QUINQUIES").Rows.Count
                            .Item("C02SEZDOGANALE") = Dato(2)
                            .Item("C03ANNO") = CInt(Dato(3))
                            .Item("C04PROTOCOLLO") = CLng(Dato(4))
                            .Item("C05PROGSEZ3") = CLng(Dato(5))
                            .Item("C06STATO") = Dato(6)
                            .Item("C07CODICEIVA") = Dato(7)
                            .Item("C08AMMONTAREEURO") = CDbl(Dato(8))
                            .Item("C09NUMEROFT") = Dato(9)
                            .Item("C10DATAFT") = Dato(10)
                            .Item("C11CODICESERVIZIO") = Dato(11)
                            .Item("C12MODEROGAZIONE") = Dato(12)
                            .Item("C13MODINCASSO") = Dato(13)
                            .Item("C14PAESEPAG") = Dato(14)
                            .EndEdit()
                        End With

                    Case "GridControlSexsies"

                        Dim rSexsies As DataRow = dsSexsies.Tables("M_INTRA_1_SEXSIES").NewRow
                        dsSexsies.Tables("M_INTRA_1_SEXSIES").Rows.Add(rSexsies)
                    With rSexsies
                        .BeginEdit()
                        ' Sexsies has six columns, filled from the progressive and Dato(2) to
                        ' Dato(6).
                        .Item("C01PROGRESSIVO") = dsSexsies.Tables("M_INTRA_1_SEXSIES").Rows.Count
                        .Item("C02STATO") = Dato(2)
                        .Item("C03CODICEIVA") = Dato(3)
                        .Item("C04TIPOOPERAZIONE") = Dato(4)
                        .Item("C05STATO") = Dato(5)
                        .Item("C06CODICEIVA") = Dato(6)
                        .EndEdit()
                    End With


                End Select
            Else
                ' For a model other than "C", the INTRA_2 tables are used. In Bis, Quater and
                ' Quinquies an extra currency amount column moves the later fields one Dato index
                ' up compared with model C. There is no Sexsies case here, so that grid adds no
                ' row.
                Select Case Griglia.Name
                    Case "GridControlBis"
                        Dim r As DataRow = dsBis.Tables("M_INTRA_2_BIS").NewRow
                        dsBis.Tables("M_INTRA_2_BIS").Rows.Add(r)
                        With r
                            .BeginEdit()
                            .Item("C01PROGRESSIVO") = dsBis.Tables("M_INTRA_2_BIS").Rows.Count
                            .Item("C02STATO") = Dato(2)
                            .Item("C03CODICEIVA") = Dato(3)
                            .Item("C04AMMONTAREEURO") = CDbl(Dato(4))
                            .Item("C05AMMONTAREVALUTA") = CDbl(Dato(5))
                            .Item("C06NATURATRANSA") = Dato(6)
                            .Item("C07NATURATRANSB") = Dato(7)
                            .Item("C08NOMENCLATURA") = Dato(8)
                            .Item("C09MASSANETTA") = CLng(Dato(9))
                            .Item("C10UNITASUPPLEMENTARI") = CLng(Dato(10))
                            .Item("C11VALSTATEURO") = CDbl(Dato(11))
                            .Item("C12CONCONS") = Dato(12)
                            .Item("C13MODOTRASP") = CInt(Dato(13))
                            .Item("C14PAESEPROV") = Dato(14)
                            .Item("C15PROVORIG") = Dato(15)
                            .Item("C16PROVDEST") = Dato(16)
                            ' In this layout TipoCompilazione comes from Dato(17), while model C
                            ' Bis takes it from Dato(16).
                            .Item("TipoCompilazione") = Dato(17)
                            .EndEdit()
                        End With

                    Case "GridControlTer"

                        Dim rTer As DataRow = dsTer.Tables("M_INTRA_2_TER").NewRow
                        dsTer.Tables("M_INTRA_2_TER").Rows.Add(rTer)
                        With rTer
                            .BeginEdit()
                            .Item("C01PROGRESSIVO") = dsTer.Tables("M_INTRA_2_TER").Rows.Count
                            .Item("C02MESE") = CInt(Dato(2))
                            .Item("C03TRIMESTRE") = CInt(Dato(3))
                            .Item("C04ANNO") = CInt(Dato(4))
                            .Item("C05STATO") = Dato(5)
                            .Item("C06CODICEIVA") = Dato(6)
                            .Item("C07SEGNO") = Dato(7)
                            .Item("C08AMMONTAREEURO") = CDbl(Dato(8))
                            .Item("C09AMMONTAREVALUTA") = CDbl(Dato(9))
                            ' Ter has a single transaction-nature column here, so it still ends at
                            ' Dato(12) even with the extra currency amount at Dato(9).
                            .Item("C10NATURATRANS") = Dato(10)
                            .Item("C11NOMENCLATURA") = Dato(11)
                            .Item("C12VALSTATEURO") = CDbl(Dato(12))
                            .EndEdit()
                        End With
                    Case "GridControlQuater"

                        Dim rQuater As DataRow = dsQuater.Tables("M_INTRA_2_QUATER").NewRow
                        dsQuater.Tables("M_INTRA_2_QUATER").Rows.Add(rQuater)
                        With rQuater
                            .BeginEdit()
                            .Item("C01PROGRESSIVO") = dsQuater.Tables("M_INTRA_2_QUATER").Rows.Count
                            .Item("C02STATO") = Dato(2)
                            .Item("C03CODICEIVA") = Dato(3)
                            .Item("C04AMMONTAREEURO") = CDbl(Dato(4))
                            .Item("C05AMMONTAREVALUTA") = Dato(5)
                            .Item("C06NUMEROFT") = Dato(6)
                            .Item("C07DATAFT") = Dato(7)
                            .Item("C08CODICESERVIZIO") = Dato(8)
                            .Item("C09MODEROGAZIONE") = Dato(9)
                            .Item("C10MODINCASSO") = Dato(10)
                            .Item("C11PAESEPAG") = Dato(11)
                            .EndEdit()
                        End With

                    Case "GridControlQuinquies"

                        Dim rQuiquies As DataRow = dsQuiquies.Tables("M_INTRA_2_QUINQUIES").NewRow
                        dsQuiquies.Tables("M_INTRA_2_QUINQUIES").Rows.Add(rQuiquies)
                        With rQuiquies
                            .BeginEdit()
                            .Item("C01PROGRESSIVO") = dsQuiquies.Tables("M_INTRA_2_QUINQUIES").Rows.Count
                            .Item("C02SEZDOGANALE") = Dato(2)
                            .Item("C03ANNO") = CInt(Dato(3))
                            .Item("C04PROTOCOLLO") = CLng(Dato(4))
                            .Item("C05PROGSEZ3") = CLng(Dato(5))
                            .Item("C06STATO") = Dato(6)
                            .Item("C07CODICEIVA") = Dato(7)
                            .Item("C08AMMONTAREEURO") = CDbl(Dato(8))
                            .Item("C09AMMONTAREVALUTA") = CDbl(Dato(9))
                            .Item("C10NUMEROFT") = Dato(10)
                            .Item("C11DATAFT") = Dato(11)
                            .Item("C12CODICESERVIZIO") = Dato(12)
                            .Item("C13MODEROGAZIONE") = Dato(13)
                            .Item("C14MODINCASSO") = Dato(14)
                            .Item("C15PAESEPAG") = Dato(15)
                            .EndEdit()
                        End With


                End Select
            End If
        Else
            'modifica

            Dim voce As Integer
            ' In edit mode, tab pages 1 to 5 map to Bis through Sexsies. Page 0 or any other index
            ' keeps GridViewBis.
            Dim GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
            GridView1 = GridViewBis
            Select Case tabModello.SelectedPageIndex
                Case 1
                    GridView1 = GridViewBis
                Case 2
                    GridView1 = GridViewTer
                Case 3
                    GridView1 = GridViewQuater
                Case 4
                    GridView1 = GridViewQuinquies
                Case 5
                    GridView1 = GridViewSexsies
            End Select

            Dim RigaSel() As Integer
            RigaSel = GridView1.GetSelectedRows()
            ' With no selected row, nothing is edited and the totals step at the end is skipped as
            ' well.
            If RigaSel.Length = 0 Then Exit Sub
            Dim Riga As System.Data.DataRowView

            ' The first selected row is edited in place through its DataRowView, so the bound
            ' DataTable and the grid both see the change.
            Riga = GridView1.GetRow(RigaSel(0))
            With Riga

                .BeginEdit()
                ' Copies Dato by position into the row column four places further on. For example,
                ' with 20 grid columns voce runs from 2 to 15, writing row columns 6 to 19 from
                ' Dato(2) to Dato(15). The highest column written is Columns.Count - 1, so the row
                ' needs at least as many columns as the grid. With fewer than 7 grid columns the
                ' loop does not run.
                For voce = 2 To GridView1.Columns.Count - 5
                    Riga.Item(voce + 4) = Dato(voce)

                Next
            End With

            ' EndEdit commits all the values copied in the loop together and raises the row's
            ' change events once.
            Riga.EndEdit()
        End If

        ' Totals are recalculated after an insert or edit only when InsRigoDaImportazione is
        ' False. When it is True, rows change without CalcolaTotali being called here.
        If InsRigoDaImportazione = False Then
            CalcolaTotali()
        End If
    End Sub
    ''' <summary>
    ''' Deletes one row of the given grid and then calls CalcolaTotali, without the
    ''' InsRigoDaImportazione check that AggiungiRiga applies.
    ''' </summary>
    Private Sub EliminaRiga(ByVal Riga As System.Data.DataRowView, ByVal Griglia As DevExpress.XtraGrid.GridControl)

        Select Case Griglia.Name
            Case "GridControlBis"
            Case "GridControlQuater"
            Case "GridControlQuinquies"
            Case "GridControlTer"
                If Riga.Item(11) = "-" Then
                End If
        End Select

        ' DataRowView.Delete marks the underlying row Deleted. If the row was added since the last
        ' AcceptChanges, it removes the row outright. A view with the default row-state filter no
        ' longer shows it in either case.
        Riga.Delete()
        CalcolaTotali()
    End Sub

End Class
