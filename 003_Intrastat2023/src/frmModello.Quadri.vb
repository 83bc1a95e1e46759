' Maintains the tabs ("quadri") of the model form: it clears the current tab's rows, recounts and
' totals them, and enables commands according to the selected tab. tabModello.SelectedPageIndex
' drives every method. Index 0 has no table. Indexes 1 to 4 pick a table whose name depends on
' TipoModello: "C" selects the INTRA-1 variant and any other value selects INTRA-2. Index 5 always
' uses the INTRA-1 Sexsies table. EliminaQuadro calls CalcolaTotali after clearing, so the labels
' and tab caption show the empty table. RiempiDati fills the shared basModulo.Dato array from a
' grid row, after SvuotaDati has blanked it.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports System.Windows.Forms
Imports DevExpress.Skins
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.LookAndFeel
Imports DevExpress.Utils
Imports DevExpress.Utils.Menu

Partial Public Class frmModello
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Empties the table behind the selected tab. Clear removes the rows from the DataTable instead
    ''' of marking them Deleted, so CalcolaTotali then finds no rows to count or sum.
    ''' </summary>
    Private Sub EliminaQuadro()
        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False

        Dim NomeTabella As String

        ' Page 0 and any unknown index reach Case Else, which clears nothing; totals are still
        ' recalculated.
        Select Case tabModello.SelectedPageIndex
            Case 1
                If TipoModello = "C" Then
                    NomeTabella = "M_INTRA_1_BIS"
                Else
                    NomeTabella = "M_INTRA_2_BIS"
                End If
                dsBis.Tables(NomeTabella).Clear()
            Case 2
                If TipoModello = "C" Then
                    NomeTabella = "M_INTRA_1_TER"
                Else
                    NomeTabella = "M_INTRA_2_TER"
                End If
                dsTer.Tables(NomeTabella).Clear()
            Case 3
                If TipoModello = "C" Then
                    NomeTabella = "M_INTRA_1_QUATER"
                Else
                    NomeTabella = "M_INTRA_2_QUATER"
                End If
                dsQuater.Tables(NomeTabella).Clear()
            Case 4
                If TipoModello = "C" Then
                    NomeTabella = "M_INTRA_1_QUINQUIES"
                Else
                    NomeTabella = "M_INTRA_2_QUINQUIES"
                End If
                dsQuiquies.Tables(NomeTabella).Clear()
            Case 5
                ' Sexsies has a single table name, whatever the value of TipoModello.
                NomeTabella = "M_INTRA_1_SEXSIES"
                dsSexsies.Tables(NomeTabella).Clear()
            Case Else
                'do nothing
        End Select

        ' CalcolaTotali reads the same SelectedPageIndex, so it refreshes exactly the tab just
        ' cleared.
        CalcolaTotali()

        Me.Cursor = Cursors.Default
        Me.Enabled = True
    End Sub

    Private Sub SvuotaDati()
        Dim Iterator As Integer

        ' LBound and UBound make the loop cover the whole array, whatever bounds basModulo
        ' declares for it.
        For Iterator = LBound(basModulo.Dato) To UBound(basModulo.Dato)
            basModulo.Dato(Iterator) = ""
        Next

    End Sub

    ''' <summary>
    ''' Copies column Iterator+4 of the row into Dato(Iterator), for Iterator from 2 to NCampi-5.
    ''' With NCampi = 20, Dato(2)..Dato(15) receive columns 6..19, and Dato(0) and Dato(1) stay
    ''' blank.
    ''' </summary>
    Private Sub RiempiDati(Riga As DataRowView, NCampi As Integer)
        Dim Iterator As Integer

        ' Blanking first ensures that slots skipped because of DBNull hold "" and not a value left
        ' over from the previous row.
        Call SvuotaDati()

        ' The empty Catch stops the copy at the first failure, such as a column index beyond the
        ' row, and the remaining slots stay blank.
        Try
            For Iterator = 2 To (NCampi - 5)
                If Not IsDBNull(Riga(Iterator + 4)) Then
                    basModulo.Dato(Iterator) = Riga(Iterator + 4)
                End If
            Next
        Catch Ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Refreshes only the selected tab: it sets the row-count label, the amount label and the tab
    ''' caption. Page 0 updates nothing.
    ''' </summary>
    Public Sub CalcolaTotali()
        Dim NomeTabella As String
        ' The total is accumulated in a Long; CLng rounds any fractional amount before it is
        ' added.
        Dim Ammontare As Long = 0
        Select Case tabModello.SelectedPageIndex
            Case 1
                If TipoModello = "C" Then
                    NomeTabella = "M_INTRA_1_BIS"
                Else
                    NomeTabella = "M_INTRA_2_BIS"
                End If

                ' The count comes from the grid view, while the amount below comes from the table
                ' rows.
                lblBisNR.Text = GridViewBis.RowCount

                For Each dr As DataRow In dsBis.Tables(NomeTabella).Rows
                    ' Deleted rows are skipped because reading a field of a row in the Deleted
                    ' state raises an exception in ADO.NET.
                    If dr.RowState = DataRowState.Deleted Then Continue For
                    Ammontare += CLng(dr("C04AMMONTAREEURO"))
                Next

                lblBisAmmontare.Text = ArrotondaImporto(Ammontare)

                If TipoModello = "C" Then
                    If GridViewBis.RowCount <> 0 Then
                        ' The count appears in the caption only when it is non-zero, for example
                        ' "Mod. INTRA-1 Bis (3)"; with no rows the bare title is restored.
                        Me.TabNavigationPage1.Caption = "Mod. INTRA-1 Bis (" & Me.GridViewBis.RowCount & ")"
                    Else
                        Me.TabNavigationPage1.Caption = "Mod. INTRA-1 Bis"
                    End If
                Else
                    If GridViewBis.RowCount <> 0 Then
                        Me.TabNavigationPage1.Caption = "Mod. INTRA-2 Bis (" & Me.GridViewBis.RowCount & ")"
                    Else
                        Me.TabNavigationPage1.Caption = "Mod. INTRA-2 Bis"
                    End If
                End If

            Case 2
                If TipoModello = "C" Then
                    NomeTabella = "M_INTRA_1_TER"
                Else
                    NomeTabella = "M_INTRA_2_TER"
                End If

                lblTerNR.Text = GridViewTer.RowCount

                For Each dr As DataRow In dsTer.Tables(NomeTabella).Rows
                    If dr.RowState = DataRowState.Deleted Then Continue For
                    ' Rows whose sign is "-" are subtracted. Rows of 100 "+" and 30 "-" give a
                    ' total of 70.
                    If dr("C07SEGNO") = "-" Then
                        Ammontare -= CLng(dr("C08AMMONTAREEURO"))
                    Else
                        Ammontare += CLng(dr("C08AMMONTAREEURO"))
                    End If
                Next

                lblTerAmmontare.Text = ArrotondaImporto(Ammontare)

                If TipoModello = "C" Then
                    If GridViewTer.RowCount <> 0 Then
                        Me.TabNavigationPage2.Caption = "Mod. INTRA-1 Ter (" & Me.GridViewTer.RowCount & ")"
                    Else
                        Me.TabNavigationPage2.Caption = "Mod. INTRA-1 Ter"
                    End If
                Else
                    If GridViewTer.RowCount <> 0 Then
                        Me.TabNavigationPage2.Caption = "Mod. INTRA-2 Ter (" & Me.GridViewTer.RowCount & ")"
                    Else
                        Me.TabNavigationPage2.Caption = "Mod. INTRA-2 Ter"
                    End If
                End If

            Case 3
                If TipoModello = "C" Then
                    NomeTabella = "M_INTRA_1_QUATER"
                Else
                    NomeTabella = "M_INTRA_2_QUATER"
                End If

                lblQuaterNR.Text = GridViewQuater.RowCount

                ' Quater sums the same column, C04AMMONTAREEURO, as Bis, without any sign
                ' handling.
                For Each dr As DataRow In dsQuater.Tables(NomeTabella).Rows
                    If dr.RowState = DataRowState.Deleted Then Continue For
                    Ammontare += CLng(dr("C04AMMONTAREEURO"))
                Next

                lblQuaterAmmontare.Text = ArrotondaImporto(Ammontare)

                If TipoModello = "C" Then
                    If GridViewQuater.RowCount <> 0 Then
                        Me.TabNavigationPage3.Caption = "Mod. INTRA-1 Quater (" & Me.GridViewQuater.RowCount & ")"
                    Else
                        Me.TabNavigationPage3.Caption = "Mod. INTRA-1 Quater"
                    End If
                Else
                    If GridViewQuater.RowCount <> 0 Then
                        Me.TabNavigationPage3.Caption = "Mod. INTRA-2 Quater (" & Me.GridViewQuater.RowCount & ")"
                    Else
                        Me.TabNavigationPage3.Caption = "Mod. INTRA-2 Quater"
                    End If
                End If
            Case 4
                If TipoModello = "C" Then
                    NomeTabella = "M_INTRA_1_QUINQUIES"
                Else
                    NomeTabella = "M_INTRA_2_QUINQUIES"
                End If

                lblQuinquiesNR.Text = GridViewQuinquies.RowCount

                ' Quinquies sums C08AMMONTAREEURO, always adding, unlike Ter.
                For Each dr As DataRow In dsQuiquies.Tables(NomeTabella).Rows
                    If dr.RowState = DataRowState.Deleted Then Continue For
                    Ammontare += CLng(dr("C08AMMONTAREEURO"))
                Next

                lblQuinquiesAmmontare.Text = ArrotondaImporto(Ammontare)

                If TipoModello = "C" Then
                    If GridViewQuinquies.RowCount <> 0 Then
                        Me.TabNavigationPage4.Caption = "Mod. INTRA-1 Quinquies (" & Me.GridViewQuinquies.RowCount & ")"
                    Else
                        Me.TabNavigationPage4.Caption = "Mod. INTRA-1 Quinquies"
                    End If
                Else
                    If GridViewQuinquies.RowCount <> 0 Then
                        Me.TabNavigationPage4.Caption = "Mod. INTRA-2 Quinquies (" & Me.GridViewQuinquies.RowCount & ")"
                    Else
                        Me.TabNavigationPage4.Caption = "Mod. INTRA-2 Quinquies"
                    End If
                End If

            ' Sexsies shows only a row count and a caption, with no amount total.
            Case 5
                NomeTabella = "M_INTRA_1_SEXSIES"

                lblSexsiesNR.Text = GridViewSexsies.RowCount

                If GridViewSexsies.RowCount <> 0 Then
                    Me.TabNavigationPage5.Caption = "Mod. INTRA-1 Sexsies (" & Me.GridViewSexsies.RowCount & ")"
                Else
                    Me.TabNavigationPage5.Caption = "Mod. INTRA-1 Sexsies"
                End If

        End Select

    End Sub

    ''' <summary>
    ''' Sets one flag on each ribbon button and its matching context-menu item, so the two stay in
    ''' step.
    ''' </summary>
    Private Sub AbilitaControlli(Righe_1V_2F As Boolean)
        Me.BarButtonItemRigoIns.Enabled = Righe_1V_2F
        Me.ToolStripMenuItemNuovoRigo.Enabled = Righe_1V_2F
        Me.BarButtonItemRigoEdit.Enabled = Righe_1V_2F
        Me.ToolStripMenuItemModificaRigo.Enabled = Righe_1V_2F
        Me.BarButtonItemRigoDel.Enabled = Righe_1V_2F
        Me.ToolStripMenuItemEliminaRigo.Enabled = Righe_1V_2F
        Me.BarButtonItemControlloCodiciIVA.Enabled = Righe_1V_2F
        Me.BarButtonItemDelQuadro.Enabled = Righe_1V_2F
        Me.BarButtonItemImportCSV.Enabled = Righe_1V_2F
        Me.BarButtonItemStampaLista.Enabled = Righe_1V_2F

    End Sub

    Private Sub tabModello_SelectedPageChanged(sender As Object, e As DevExpress.XtraBars.Navigation.SelectedPageChangedEventArgs) Handles tabModello.SelectedPageChanged
        'se è la prima pagina del modello disabilita i controlli, altrimenti li abilita
        If tabModello.SelectedPageIndex = 0 Then
            Call AbilitaControlli(False)
        Else
            Call AbilitaControlli(True)
        End If
        'controllo i button per inserimento rigo da
        Select Case tabModello.SelectedPageIndex
            ' Bis and Ter allow only the NuovoRigoFattura item. Quater and Quinquies allow both
            ' items, and Sexsies, page 0 and any other index allow neither.
            Case 1, 2
                Me.ToolStripMenuItemNuovoRigoCliFor.Enabled = False
                Me.ToolStripMenuItemNuovoRigoFattura.Enabled = True
            Case 3, 4
                Me.ToolStripMenuItemNuovoRigoCliFor.Enabled = True
                Me.ToolStripMenuItemNuovoRigoFattura.Enabled = True
            Case Else
                Me.ToolStripMenuItemNuovoRigoCliFor.Enabled = False
                Me.ToolStripMenuItemNuovoRigoFattura.Enabled = False
        End Select

    End Sub


End Class
