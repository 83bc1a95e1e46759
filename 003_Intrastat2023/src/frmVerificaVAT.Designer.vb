<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVerificaVAT
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmVerificaVAT))
        Me.RibbonStatusBar = New DevExpress.XtraBars.Ribbon.RibbonStatusBar()
        Me.RibbonControlTabelleGeneriche = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.BarButtonItemEsci = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItemRicontrolla = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItemStampa = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPageTabelleGeneriche = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroupSAE = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.GridControlControlloVAT = New DevExpress.XtraGrid.GridControl()
        Me.DataSetControlloVAT = New System.Data.DataSet()
        Me.DataTableControlloVAT = New System.Data.DataTable()
        Me.DataColumn1 = New System.Data.DataColumn()
        Me.DataColumn2 = New System.Data.DataColumn()
        Me.DataColumn3 = New System.Data.DataColumn()
        Me.DataColumn4 = New System.Data.DataColumn()
        Me.DataColumn5 = New System.Data.DataColumn()
        Me.GridViewControlloVAT = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colProgressivoErrato = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colStatoErrato = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colCodiceIVAErrato = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colNomeDem = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colMotivazione = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grpModello = New DevExpress.XtraEditors.GroupControl()
        CType(Me.RibbonControlTabelleGeneriche, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControlControlloVAT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataSetControlloVAT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataTableControlloVAT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewControlloVAT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpModello, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpModello.SuspendLayout()
        Me.SuspendLayout()
        '
        'RibbonStatusBar
        '
        Me.RibbonStatusBar.Location = New System.Drawing.Point(0, 452)
        Me.RibbonStatusBar.Name = "RibbonStatusBar"
        Me.RibbonStatusBar.Ribbon = Me.RibbonControlTabelleGeneriche
        Me.RibbonStatusBar.Size = New System.Drawing.Size(1064, 24)
        '
        'RibbonControlTabelleGeneriche
        '
        Me.RibbonControlTabelleGeneriche.AllowMinimizeRibbon = False
        Me.RibbonControlTabelleGeneriche.ExpandCollapseItem.Id = 0
        Me.RibbonControlTabelleGeneriche.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.RibbonControlTabelleGeneriche.ExpandCollapseItem, Me.RibbonControlTabelleGeneriche.SearchEditItem, Me.BarButtonItemEsci, Me.BarButtonItemRicontrolla, Me.BarButtonItemStampa})
        Me.RibbonControlTabelleGeneriche.Location = New System.Drawing.Point(0, 0)
        Me.RibbonControlTabelleGeneriche.MaxItemId = 5
        Me.RibbonControlTabelleGeneriche.Name = "RibbonControlTabelleGeneriche"
        Me.RibbonControlTabelleGeneriche.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPageTabelleGeneriche})
        Me.RibbonControlTabelleGeneriche.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonControlStyle.Office2019
        Me.RibbonControlTabelleGeneriche.ShowApplicationButton = DevExpress.Utils.DefaultBoolean.[False]
        Me.RibbonControlTabelleGeneriche.ShowExpandCollapseButton = DevExpress.Utils.DefaultBoolean.[False]
        Me.RibbonControlTabelleGeneriche.ShowPageHeadersMode = DevExpress.XtraBars.Ribbon.ShowPageHeadersMode.Show
        Me.RibbonControlTabelleGeneriche.Size = New System.Drawing.Size(1064, 63)
        Me.RibbonControlTabelleGeneriche.StatusBar = Me.RibbonStatusBar
        '
        'BarButtonItemEsci
        '
        Me.BarButtonItemEsci.Caption = "Torna al modello"
        Me.BarButtonItemEsci.Id = 1
        Me.BarButtonItemEsci.ImageOptions.SvgImage = CType(resources.GetObject("BarButtonItemEsci.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.BarButtonItemEsci.Name = "BarButtonItemEsci"
        '
        'BarButtonItemRicontrolla
        '
        Me.BarButtonItemRicontrolla.Caption = "Ricontrolla"
        Me.BarButtonItemRicontrolla.Id = 2
        Me.BarButtonItemRicontrolla.ImageOptions.SvgImage = CType(resources.GetObject("BarButtonItemRicontrolla.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.BarButtonItemRicontrolla.Name = "BarButtonItemRicontrolla"
        '
        'BarButtonItemStampa
        '
        Me.BarButtonItemStampa.Caption = "Stampa elenco"
        Me.BarButtonItemStampa.Id = 3
        Me.BarButtonItemStampa.ImageOptions.SvgImage = CType(resources.GetObject("BarButtonItemStampa.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.BarButtonItemStampa.Name = "BarButtonItemStampa"
        '
        'RibbonPageTabelleGeneriche
        '
        Me.RibbonPageTabelleGeneriche.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroupSAE})
        Me.RibbonPageTabelleGeneriche.Name = "RibbonPageTabelleGeneriche"
        Me.RibbonPageTabelleGeneriche.Text = "Tabelle"
        '
        'RibbonPageGroupSAE
        '
        Me.RibbonPageGroupSAE.ItemLinks.Add(Me.BarButtonItemEsci)
        Me.RibbonPageGroupSAE.ItemLinks.Add(Me.BarButtonItemRicontrolla)
        Me.RibbonPageGroupSAE.ItemLinks.Add(Me.BarButtonItemStampa)
        Me.RibbonPageGroupSAE.Name = "RibbonPageGroupSAE"
        '
        'GridControlControlloVAT
        '
        Me.GridControlControlloVAT.DataMember = "ControlloVAT"
        Me.GridControlControlloVAT.DataSource = Me.DataSetControlloVAT
        Me.GridControlControlloVAT.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControlControlloVAT.Location = New System.Drawing.Point(2, 23)
        Me.GridControlControlloVAT.MainView = Me.GridViewControlloVAT
        Me.GridControlControlloVAT.MenuManager = Me.RibbonControlTabelleGeneriche
        Me.GridControlControlloVAT.Name = "GridControlControlloVAT"
        Me.GridControlControlloVAT.Size = New System.Drawing.Size(1060, 364)
        Me.GridControlControlloVAT.TabIndex = 4
        Me.GridControlControlloVAT.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewControlloVAT})
        '
        'DataSetControlloVAT
        '
        Me.DataSetControlloVAT.DataSetName = "NewDataSet"
        Me.DataSetControlloVAT.Tables.AddRange(New System.Data.DataTable() {Me.DataTableControlloVAT})
        '
        'DataTableControlloVAT
        '
        Me.DataTableControlloVAT.Columns.AddRange(New System.Data.DataColumn() {Me.DataColumn1, Me.DataColumn2, Me.DataColumn3, Me.DataColumn4, Me.DataColumn5})
        Me.DataTableControlloVAT.TableName = "ControlloVAT"
        '
        'DataColumn1
        '
        Me.DataColumn1.Caption = "Progressivo Errato"
        Me.DataColumn1.ColumnName = "ProgressivoErrato"
        '
        'DataColumn2
        '
        Me.DataColumn2.Caption = "Stato Errato"
        Me.DataColumn2.ColumnName = "StatoErrato"
        '
        'DataColumn3
        '
        Me.DataColumn3.Caption = "Codice IVA Errato"
        Me.DataColumn3.ColumnName = "CodiceIVAErrato"
        '
        'DataColumn4
        '
        Me.DataColumn4.Caption = "Denominazione"
        Me.DataColumn4.ColumnName = "NomeDem"
        '
        'DataColumn5
        '
        Me.DataColumn5.ColumnName = "Motivazione"
        '
        'GridViewControlloVAT
        '
        Me.GridViewControlloVAT.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colProgressivoErrato, Me.colStatoErrato, Me.colCodiceIVAErrato, Me.colNomeDem, Me.colMotivazione})
        Me.GridViewControlloVAT.GridControl = Me.GridControlControlloVAT
        Me.GridViewControlloVAT.Name = "GridViewControlloVAT"
        '
        'colProgressivoErrato
        '
        Me.colProgressivoErrato.FieldName = "ProgressivoErrato"
        Me.colProgressivoErrato.Name = "colProgressivoErrato"
        Me.colProgressivoErrato.Visible = True
        Me.colProgressivoErrato.VisibleIndex = 0
        Me.colProgressivoErrato.Width = 121
        '
        'colStatoErrato
        '
        Me.colStatoErrato.FieldName = "StatoErrato"
        Me.colStatoErrato.Name = "colStatoErrato"
        Me.colStatoErrato.Visible = True
        Me.colStatoErrato.VisibleIndex = 1
        Me.colStatoErrato.Width = 87
        '
        'colCodiceIVAErrato
        '
        Me.colCodiceIVAErrato.FieldName = "CodiceIVAErrato"
        Me.colCodiceIVAErrato.Name = "colCodiceIVAErrato"
        Me.colCodiceIVAErrato.Visible = True
        Me.colCodiceIVAErrato.VisibleIndex = 2
        Me.colCodiceIVAErrato.Width = 146
        '
        'colNomeDem
        '
        Me.colNomeDem.Caption = "Denominazione"
        Me.colNomeDem.FieldName = "NomeDem"
        Me.colNomeDem.Name = "colNomeDem"
        Me.colNomeDem.Visible = True
        Me.colNomeDem.VisibleIndex = 3
        Me.colNomeDem.Width = 268
        '
        'colMotivazione
        '
        Me.colMotivazione.FieldName = "Motivazione"
        Me.colMotivazione.Name = "colMotivazione"
        Me.colMotivazione.Visible = True
        Me.colMotivazione.VisibleIndex = 4
        Me.colMotivazione.Width = 304
        '
        'grpModello
        '
        Me.grpModello.Controls.Add(Me.GridControlControlloVAT)
        Me.grpModello.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpModello.Location = New System.Drawing.Point(0, 63)
        Me.grpModello.Name = "grpModello"
        Me.grpModello.Size = New System.Drawing.Size(1064, 389)
        Me.grpModello.TabIndex = 7
        Me.grpModello.Text = "Modello"
        '
        'frmVerificaVAT
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1064, 476)
        Me.Controls.Add(Me.grpModello)
        Me.Controls.Add(Me.RibbonStatusBar)
        Me.Controls.Add(Me.RibbonControlTabelleGeneriche)
        Me.IconOptions.Image = My.Resources.Resources.ZallaFenIntrastat
        Me.Name = "frmVerificaVAT"
        Me.Ribbon = Me.RibbonControlTabelleGeneriche
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.StatusBar = Me.RibbonStatusBar
        Me.Text = "frmVerificaVAT"
        CType(Me.RibbonControlTabelleGeneriche, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControlControlloVAT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataSetControlloVAT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataTableControlloVAT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewControlloVAT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpModello, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpModello.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents RibbonControlTabelleGeneriche As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents BarButtonItemEsci As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItemRicontrolla As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItemStampa As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageTabelleGeneriche As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroupSAE As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents GridControlControlloVAT As DevExpress.XtraGrid.GridControl
    Friend WithEvents DataSetControlloVAT As DataSet
    Friend WithEvents DataTableControlloVAT As DataTable
    Friend WithEvents DataColumn1 As DataColumn
    Friend WithEvents DataColumn2 As DataColumn
    Friend WithEvents DataColumn3 As DataColumn
    Friend WithEvents DataColumn4 As DataColumn
    Friend WithEvents DataColumn5 As DataColumn
    Friend WithEvents GridViewControlloVAT As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colProgressivoErrato As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colStatoErrato As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colCodiceIVAErrato As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colNomeDem As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colMotivazione As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grpModello As DevExpress.XtraEditors.GroupControl
End Class
