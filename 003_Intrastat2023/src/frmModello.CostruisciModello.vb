' Relabels the form's window title, tab pages and section groups for one of two return models,
' chosen by the code passed to CostruisciModello and kept in TipoModello. Code "C" gives INTRA-1
' captions and enables the fifth page and its call-of-stock groups; any other value gives INTRA-2
' captions and disables or hides them.
Partial Public Class frmModello
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Any value other than "C", including "A", an empty string or Nothing, takes the INTRA-2
    ''' branch.
    ''' </summary>
    Public Sub CostruisciModello(ByVal Tipo_c1_a2 As String)
        TipoModello = Tipo_c1_a2
        If TipoModello = "C" Then
            Me.Text = "Modello INTRA-1 Anno 2023"
            tabModello.TabIndex = 0
            TabNavigationPage0.Caption = "Mod. INTRA-1"
            TabNavigationPage1.Caption = "Mod. INTRA-1 Bis"
            grpBis.Text = "Sezione 1. Cessioni di beni registrate nel periodo"
            TabNavigationPage2.Caption = "Mod. INTRA-1 Ter"
            grpTer.Text = "Sezione 2. Rettifiche alle cessioni di beni relative a periodi precedenti"
            TabNavigationPage3.Caption = "Mod. INTRA-1 Quater"
            grpQuater.Text = "Sezione 3. Servizi resi registrati nel periodo"
            TabNavigationPage4.Caption = "Mod. INTRA-1 Quinquies"
            grpQuiquies.Text = "Sezione 4. Rettifiche ai servizi resi indicati in sezioni 3 di periodi precedenti"
            TabNavigationPage5.Enabled = True
            TabNavigationPage5.Caption = "Mod. INTRA-1 Sexsies"
            grpSexsie.Text = "Sezione 5. Call of stock"
            grpSexsie.Visible = True
            grpSexsie.Enabled = True
            grpStockSez5.Visible = True
            grpStockSez5.Enabled = True
        Else
            Me.Text = "Modello INTRA-2 Anno 2023"
            TabNavigationPage0.Caption = "Mod. INTRA-2"
            TabNavigationPage1.Caption = "Mod. INTRA-2 Bis"
            grpBis.Text = "Sezione 1. Acquisti di beni registrate nel periodo"
            TabNavigationPage2.Caption = "Mod. INTRA-2 Ter"
            grpTer.Text = "Sezione 2. Rettifiche agli acquisti di beni relative a periodi precedenti"
            TabNavigationPage3.Caption = "Mod. INTRA-2 Quater"
            grpQuater.Text = "Sezione 3. Servizi ricevuti registrati nel periodo"
            TabNavigationPage4.Caption = "Mod. INTRA-2 Quinquies"
            grpQuiquies.Text = "Sezione 4. Rettifiche ai servizi ricevuti indicati in sezioni 3 di periodi precedenti"
            ' Only the page's enabled state changes here; its caption is not reset, so after a
            ' switch from "C" it still reads "Mod. INTRA-1 Sexsies".
            TabNavigationPage5.Enabled = False
            grpSexsie.Text = ""
            grpSexsie.Visible = False
            grpSexsie.Enabled = False
            grpStockSez5.Visible = False
            grpStockSez5.Enabled = False
        End If
        ' Runs after either branch, so the group header always matches the title just set.
        grpModello.Text = Me.Text
    End Sub

End Class
