' Keeps the form's summary panel in step with each INTRA section (Bis, Ter, Quater, Quinquies,
' Sexsies) and refreshes per-section row counts, amounts and tab captions. Label TextChanged
' handlers copy each section's count and amount label into the matching totals label, so code only
' has to set the section labels. A timer polls a registry flag and ends the process when it reads
' "SI". The totals routine works only on the section of the currently selected tab page.
' TipoModello "C" selects INTRA-1 table and caption names, and any other value selects INTRA-2.
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraEditors.TextEdit
Imports clsControlloVAT2023.ControlloPartitaIVA
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraPrinting.BarCode
Imports DevExpress.XtraVerticalGrid
Imports DevExpress.XtraVerticalGrid.Rows
Imports RegistrazioneIntrastat2023.Registrazione
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Grid
Imports Intrastat2023.FileLib
Partial Public Class frmModello
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Amount labels map in order: Bis to lblTot1, Ter to lblTot2, Quater to lblTot3 and Quinquies
    ''' to lblTot4. Sexsies has no amount label to mirror.
    ''' </summary>
    Private Sub lblBisAmmontare_TextChanged(sender As Object, e As EventArgs) Handles lblBisAmmontare.TextChanged
        lblTot1.Text = lblBisAmmontare.Text
    End Sub

    Private Sub lblTerAmmontare_TextChanged(sender As Object, e As EventArgs) Handles lblTerAmmontare.TextChanged
        lblTot2.Text = lblTerAmmontare.Text
    End Sub

    Private Sub lblQuaterAmmontare_TextChanged(sender As Object, e As EventArgs) Handles lblQuaterAmmontare.TextChanged
        lblTot3.Text = lblQuaterAmmontare.Text
    End Sub

    Private Sub llblQuinquiesAmmontare_TextChanged(sender As Object, e As EventArgs) Handles lblQuinquiesAmmontare.TextChanged
        lblTot4.Text = lblQuinquiesAmmontare.Text
    End Sub

    ''' <summary>
    ''' Row-count labels map in the same order to lblRighe1 through lblRighe5, and here Sexsies is
    ''' included.
    ''' </summary>
    Private Sub lblBisNR_TextChanged(sender As Object, e As EventArgs) Handles lblBisNR.TextChanged
        lblRighe1.Text = lblBisNR.Text
    End Sub

    Private Sub lblTerNR_TextChanged(sender As Object, e As EventArgs) Handles lblTerNR.TextChanged
        lblRighe2.Text = lblTerNR.Text
    End Sub

    Private Sub lblQuaterNR_TextChanged(sender As Object, e As EventArgs) Handles lblQuaterNR.TextChanged
        lblRighe3.Text = lblQuaterNR.Text
    End Sub

    Private Sub lblQuinquiesNR_TextChanged(sender As Object, e As EventArgs) Handles lblQuinquiesNR.TextChanged
        lblRighe4.Text = lblQuinquiesNR.Text
    End Sub

    Private Sub lblSexsiesNR_TextChanged(sender As Object, e As EventArgs) Handles lblSexsiesNR.TextChanged
        lblRighe5.Text = lblSexsiesNR.Text
    End Sub

    ''' <summary>
    ''' GetSetting and SaveSetting use the Visual Basic per-user registry store under application
    ''' "Intrastat2023", section "Run". The empty default means a missing key never equals "SI".
    ''' </summary>
    Private Sub TimerErroreiClassi_Tick(sender As Object, e As EventArgs) Handles TimerErroreiClassi.Tick
        If GetSetting("Intrastat2023", "Run", "ChiudiXErrore", "") = "SI" Then
            ' The flag is cleared before End so that the next launch does not close on its first
            ' tick. End stops the process at once, and form closing events are not raised.
            SaveSetting("Intrastat2023", "Run", "ChiudiXErrore", "")
            End
        End If
    End Sub


#Region "Funzioni Per Conteggio Numero di righe e Ammontare"

    ''' <summary>
    ''' ImportoVecchio and ImportoNuovo are a row's previous and new amount, and the section amount
    ''' moves by their difference. For example, a label of 1000 with old 200 and new 350 becomes
    ''' 1000 + 350 - 200 = 1150 before ArrotondaImporto. When DaCancellazioneQuadro is True, the
    ''' amount is reset to "0", but the row count is still read from the grid.
    ''' </summary>
    Public Sub CalcolaTotaliOLD(ImportoVecchio As Long, ImportoNuovo As Long, Optional ByVal DaCancellazioneQuadro As Boolean = False)

        Dim NomeCampoImporto As Double = 0
        Dim Tabella As String
        Dim Importo As Long

        ' No case handles page index 0, so selecting that page leaves every label and caption
        ' unchanged. Pages 1 to 5 map to Bis through Sexsies.
        Select Case tabModello.SelectedPageIndex
            Case 1 'Bis
                If TipoModello = "C" Then
                    Tabella = "M_INTRA_1_BIS"
                Else
                    Tabella = "M_INTRA_2_BIS"
                End If

                ' The count comes from the grid view's RowCount, which is the number of rows the
                ' view currently shows, not the number of rows in the dataset table.
                lblBisNR.Text = GridViewBis.RowCount

                ' The loop adds up C04AMMONTAREEURO over every row of the Bis table chosen above,
                ' whichever rows the grid displays.
                For Each CurrentRow As DataRow In dsBis.Tables(Tabella).Rows
                    Importo = Importo + CInt(CurrentRow!C04AMMONTAREEURO)
                Next

                If DaCancellazioneQuadro Then
                    lblBisAmmontare.Text = "0"
                Else
                    lblBisAmmontare.Text = ArrotondaImporto(CLng(lblBisAmmontare.Text) + ImportoNuovo - ImportoVecchio)
                    ' In the Bis case the label ends up holding the rounded sum from the loop, so
                    ' the amount is recalculated from the table data.
                    lblBisAmmontare.Text = ArrotondaImporto(Importo)
                End If

                ' The count appears in parentheses only when it is non-zero. For example, three
                ' rows give "Mod. INTRA-1 Bis (3)", and zero rows give the bare title.
                If TipoModello = "C" Then
                    If GridViewBis.RowCount <> 0 Then
                        TabNavigationPage1.Caption = "Mod. INTRA-1 Bis (" & GridViewBis.RowCount & ")"
                    Else
                        TabNavigationPage1.Caption = "Mod. INTRA-1 Bis"
                    End If
                Else
                    If GridViewBis.RowCount <> 0 Then
                        TabNavigationPage1.Caption = "Mod. INTRA-2 Bis (" & GridViewBis.RowCount & ")"
                    Else
                        TabNavigationPage1.Caption = "Mod. INTRA-2 Bis"
                    End If
                End If

            Case 2 'Ter
                If TipoModello = "C" Then
                    Tabella = "M_INTRA_1_TER"
                Else
                    Tabella = "M_INTRA_2_TER"
                End If

                lblTerNR.Text = GridViewTer.RowCount

                If DaCancellazioneQuadro Then
                    lblTerAmmontare.Text = "0"
                Else
                    ' Ter, Quater and Quinquies adjust the amount from the label's current text
                    ' instead of summing the table. CLng therefore needs that text to be numeric,
                    ' and an earlier "0" reset works as the starting point.
                    lblTerAmmontare.Text = ArrotondaImporto(CLng(lblTerAmmontare.Text) + ImportoNuovo - ImportoVecchio)
                End If

                If TipoModello = "C" Then
                    If GridViewTer.RowCount <> 0 Then
                        TabNavigationPage2.Caption = "Mod. INTRA-1 Ter (" & GridViewTer.RowCount & ")"
                    Else
                        TabNavigationPage2.Caption = "Mod. INTRA-1 Ter"
                    End If
                Else
                    If GridViewTer.RowCount <> 0 Then
                        TabNavigationPage2.Caption = "Mod. INTRA-2 Ter (" & GridViewTer.RowCount & ")"
                    Else
                        TabNavigationPage2.Caption = "Mod. INTRA-2 Ter"
                    End If
                End If

            Case 3 'Quater
                If TipoModello = "C" Then
                    Tabella = "M_INTRA_1_QUATER"
                Else
                    Tabella = "M_INTRA_2_QUATER"
                End If

                lblQuaterNR.Text = GridViewQuater.RowCount

                If DaCancellazioneQuadro Then
                    lblQuaterAmmontare.Text = "0"
                Else
                    lblQuaterAmmontare.Text = ArrotondaImporto(CLng(lblQuaterAmmontare.Text) + ImportoNuovo - ImportoVecchio)
                End If

                If TipoModello = "C" Then
                    If GridViewQuater.RowCount <> 0 Then
                        TabNavigationPage3.Caption = "Mod. INTRA-1 Quater (" & GridViewQuater.RowCount & ")"
                    Else
                        TabNavigationPage3.Caption = "Mod. INTRA-1 Quater"
                    End If
                Else
                    If GridViewQuater.RowCount <> 0 Then
                        TabNavigationPage3.Caption = "Mod. INTRA-2 Quater (" & GridViewQuater.RowCount & ")"
                    Else
                        TabNavigationPage3.Caption = "Mod. INTRA-2 Quater"
                    End If
                End If

            Case 4 'Quinquies
                If TipoModello = "C" Then
                    Tabella = "M_INTRA_1_QUINQUIES"
                Else
                    Tabella = "M_INTRA_2_QUINQUIES"
                End If

                lblQuinquiesNR.Text = GridViewQuinquies.RowCount

                If DaCancellazioneQuadro Then
                    lblQuinquiesAmmontare.Text = "0"
                Else
                    lblQuinquiesAmmontare.Text = ArrotondaImporto(CLng(lblQuinquiesAmmontare.Text) + ImportoNuovo - ImportoVecchio)
                End If

                If TipoModello = "C" Then
                    If GridViewQuinquies.RowCount <> 0 Then
                        TabNavigationPage4.Caption = "Mod. INTRA-1 Quinquies (" & GridViewQuinquies.RowCount & ")"
                    Else
                        TabNavigationPage4.Caption = "Mod. INTRA-1 Quinquies"
                    End If
                Else
                    If GridViewQuinquies.RowCount <> 0 Then
                        TabNavigationPage4.Caption = "Mod. INTRA-2 Quinquies (" & GridViewQuinquies.RowCount & ")"
                    Else
                        TabNavigationPage4.Caption = "Mod. INTRA-2 Quinquies"
                    End If
                End If

            ' Sexsies uses the INTRA-1 table and caption whatever TipoModello holds. Only its row
            ' count and caption are refreshed here, with no amount.
            Case 5 'Sexsies
                Tabella = "M_INTRA_1_SEXSIES"

                lblSexsiesNR.Text = GridViewSexsies.RowCount

                If GridViewSexsies.RowCount <> 0 Then
                    TabNavigationPage5.Caption = "Mod. INTRA-1 Sexsies (" & GridViewSexsies.RowCount & ")"
                Else
                    TabNavigationPage5.Caption = "Mod. INTRA-1 Sexsies"
                End If
        End Select

    End Sub
#End Region
End Class
