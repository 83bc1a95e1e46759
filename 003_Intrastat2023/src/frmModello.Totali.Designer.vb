Partial Class frmModello
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Friend WithEvents GroupControl12 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lblQuinquiesAmmontare As Label
    Friend WithEvents Label30 As Label
    Friend WithEvents lblQuinquiesNR As Label
    Friend WithEvents Label33 As Label
    Friend WithEvents grpSexsie As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GroupControl13 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lblSexsiesNR As Label
    Friend WithEvents Label28 As Label
    Friend WithEvents GridControlBis As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewBis As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridControlTer As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewTer As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridControlQuater As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewQuater As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridControlQuinquies As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewQuinquies As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridControlSexsies As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewSexsies As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents stbPanelLeftAna As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents stbPanelRight As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents ContextMenuStripGriglia As ContextMenuStrip
    Friend WithEvents ToolStripMenuItemNuovoRigo As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemModificaRigo As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemEliminaRigo As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItemNuovoRigoFattura As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemNuovoRigoCliFor As ToolStripMenuItem
    Friend WithEvents BarButtonItemDelQuadro As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItemImportCSV As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents TimerErroreiClassi As Timer
    Friend WithEvents lblControlloPIVA1 As Label
    Friend WithEvents lblControlloPIVA2 As Label
    Friend WithEvents lblControlloPIVA3 As Label
    Friend WithEvents lblControlloPIVA4 As Label
    Friend WithEvents BarEditItempgbTempo As DevExpress.XtraBars.BarEditItem
    Friend WithEvents pgbTempo As DevExpress.XtraEditors.Repository.RepositoryItemProgressBar
    Friend WithEvents cmbTipoCompilazione As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents lblControlloPIVA5 As Label
    Friend WithEvents BarButtonItemStampaFrontespizio As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents FolderBrowserDialogCartellaDestinazione As FolderBrowserDialog
    Friend WithEvents BarStaticItemSalva As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents BarButtonItemStampaLista As DevExpress.XtraBars.BarButtonItem
End Class
