Partial Class frmModello
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmModello))
    Me.RibbonControl = New DevExpress.XtraBars.Ribbon.RibbonControl()
    Me.BarButtonItemCambiaModello = New DevExpress.XtraBars.BarButtonItem()
    Me.BarButtonItemSalva = New DevExpress.XtraBars.BarButtonItem()
    Me.BarButtonItemInviaFiile = New DevExpress.XtraBars.BarButtonItem()
    Me.BarButtonItemStampa = New DevExpress.XtraBars.BarButtonItem()
    Me.BarButtonItemElimina = New DevExpress.XtraBars.BarButtonItem()
    Me.BarButtonItemVeriPeriodicità = New DevExpress.XtraBars.BarButtonItem()
    Me.BarButtonItemRigoIns = New DevExpress.XtraBars.BarButtonItem()
    Me.BarButtonItemRigoEdit = New DevExpress.XtraBars.BarButtonItem()
    Me.BarButtonItemRigoDel = New DevExpress.XtraBars.BarButtonItem()
    Me.BarButtonItemControlloCodiciIVA = New DevExpress.XtraBars.BarButtonItem()
    Me.BarButtonItemTabellaStato = New DevExpress.XtraBars.BarButtonItem()
    Me.BarButtonItemTabellaNaturaA = New DevExpress.XtraBars.BarButtonItem()
    Me.BarButtonItemTabellaNaturaB = New DevExpress.XtraBars.BarButtonItem()
    Me.BarButtonItemTabellaCondConsegna = New DevExpress.XtraBars.BarButtonItem()
    Me.BarButtonItemTabellaModoStrasp = New DevExpress.XtraBars.BarButtonItem()
    Me.BarButtonItemTabellaCodiceServizio = New DevExpress.XtraBars.BarButtonItem()
    Me.BarButtonItemTabellaSezioneDoganale = New DevExpress.XtraBars.BarButtonItem()
    Me.BarButtonItemTabellaProvincie = New DevExpress.XtraBars.BarButtonItem()
    Me.BarButtonItemTabellaAnagrafiche = New DevExpress.XtraBars.BarButtonItem()
    Me.BarButtonItemTabellaPaesiInt = New DevExpress.XtraBars.BarButtonItem()
    Me.BarButtonItemTabellaNomenclature = New DevExpress.XtraBars.BarButtonItem()
    Me.BarButtonItemInfo = New DevExpress.XtraBars.BarButtonItem()
    Me.BarButtonIteAgg = New DevExpress.XtraBars.BarButtonItem()
    Me.stbPanelLeftAna = New DevExpress.XtraBars.BarStaticItem()
    Me.stbPanelRight = New DevExpress.XtraBars.BarStaticItem()
    Me.BarButtonItemDelQuadro = New DevExpress.XtraBars.BarButtonItem()
    Me.BarButtonItemImportCSV = New DevExpress.XtraBars.BarButtonItem()
    Me.BarEditItempgbTempo = New DevExpress.XtraBars.BarEditItem()
    Me.pgbTempo = New DevExpress.XtraEditors.Repository.RepositoryItemProgressBar()
    Me.BarButtonItemStampaFrontespizio = New DevExpress.XtraBars.BarButtonItem()
    Me.BarStaticItemSalva = New DevExpress.XtraBars.BarStaticItem()
    Me.RibbonPageModello = New DevExpress.XtraBars.Ribbon.RibbonPage()
    Me.RibbonPageGroupModello = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
    Me.RibbonPageGroupQuadro = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
    Me.RibbonPageGroupControlli = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
    Me.RibbonPageTabelle = New DevExpress.XtraBars.Ribbon.RibbonPage()
    Me.RibbonPageGroupTabelle = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
    Me.RibbonPage4 = New DevExpress.XtraBars.Ribbon.RibbonPage()
    Me.RibbonPageGroup4 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
    Me.RibbonStatusBar = New DevExpress.XtraBars.Ribbon.RibbonStatusBar()
    Me.grpModello = New DevExpress.XtraEditors.GroupControl()
    Me.tabModello = New DevExpress.XtraBars.Navigation.TabPane()
    Me.ContextMenuStripGriglia = New System.Windows.Forms.ContextMenuStrip(Me.components)
    Me.ToolStripMenuItemNuovoRigo = New System.Windows.Forms.ToolStripMenuItem()
    Me.ToolStripMenuItemModificaRigo = New System.Windows.Forms.ToolStripMenuItem()
    Me.ToolStripMenuItemEliminaRigo = New System.Windows.Forms.ToolStripMenuItem()
    Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
    Me.ToolStripMenuItemNuovoRigoFattura = New System.Windows.Forms.ToolStripMenuItem()
    Me.ToolStripMenuItemNuovoRigoCliFor = New System.Windows.Forms.ToolStripMenuItem()
    Me.TabNavigationPage0 = New DevExpress.XtraBars.Navigation.TabNavigationPage()
    Me.GroupControl4 = New DevExpress.XtraEditors.GroupControl()
    Me.grpStockSez5 = New DevExpress.XtraEditors.GroupControl()
    Me.lblRighe5 = New System.Windows.Forms.Label()
    Me.Label20 = New System.Windows.Forms.Label()
    Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl()
    Me.lblTot4 = New System.Windows.Forms.Label()
    Me.Label29 = New System.Windows.Forms.Label()
    Me.lblRighe4 = New System.Windows.Forms.Label()
    Me.Label31 = New System.Windows.Forms.Label()
    Me.GroupControl7 = New DevExpress.XtraEditors.GroupControl()
    Me.lblTot3 = New System.Windows.Forms.Label()
    Me.Label25 = New System.Windows.Forms.Label()
    Me.lblRighe3 = New System.Windows.Forms.Label()
    Me.Label27 = New System.Windows.Forms.Label()
    Me.GroupControl6 = New DevExpress.XtraEditors.GroupControl()
    Me.lblTot2 = New System.Windows.Forms.Label()
    Me.Label21 = New System.Windows.Forms.Label()
    Me.lblRighe2 = New System.Windows.Forms.Label()
    Me.Label23 = New System.Windows.Forms.Label()
    Me.GroupControl5 = New DevExpress.XtraEditors.GroupControl()
    Me.lblTot1 = New System.Windows.Forms.Label()
    Me.Label19 = New System.Windows.Forms.Label()
    Me.lblRighe1 = New System.Windows.Forms.Label()
    Me.Label17 = New System.Windows.Forms.Label()
    Me.GroupControl3 = New DevExpress.XtraEditors.GroupControl()
    Me.Label12 = New System.Windows.Forms.Label()
    Me.lblRagioneSocialeDelegato = New System.Windows.Forms.Label()
    Me.Label14 = New System.Windows.Forms.Label()
    Me.lblPartitaIVADelegato = New System.Windows.Forms.Label()
    Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
    Me.cmbTipoCompilazione = New DevExpress.XtraEditors.ComboBoxEdit()
    Me.chkCessazione = New DevExpress.XtraEditors.CheckEdit()
    Me.chkBarrareSeNoPrecMod = New DevExpress.XtraEditors.CheckEdit()
    Me.Label10 = New System.Windows.Forms.Label()
    Me.Label3 = New System.Windows.Forms.Label()
    Me.lblRagioneSociale = New System.Windows.Forms.Label()
    Me.Label9 = New System.Windows.Forms.Label()
    Me.lblPartitaIVA = New System.Windows.Forms.Label()
    Me.UiGroupBox12 = New DevExpress.XtraEditors.GroupControl()
    Me.lblNRiferimento = New System.Windows.Forms.Label()
    Me.lblID = New System.Windows.Forms.Label()
    Me.UiGroupBox4 = New DevExpress.XtraEditors.GroupControl()
    Me.UiGroupBox2 = New DevExpress.XtraEditors.GroupControl()
    Me.udMese = New System.Windows.Forms.DomainUpDown()
    Me.lblAnno1 = New System.Windows.Forms.Label()
    Me.Label2 = New System.Windows.Forms.Label()
    Me.Label1 = New System.Windows.Forms.Label()
    Me.UiGroupBox3 = New DevExpress.XtraEditors.GroupControl()
    Me.optTrim3 = New System.Windows.Forms.RadioButton()
    Me.optTrim2 = New System.Windows.Forms.RadioButton()
    Me.optTrim1 = New System.Windows.Forms.RadioButton()
    Me.Label7 = New System.Windows.Forms.Label()
    Me.lblAnno2 = New System.Windows.Forms.Label()
    Me.Label5 = New System.Windows.Forms.Label()
    Me.Label6 = New System.Windows.Forms.Label()
    Me.udTrimestre = New System.Windows.Forms.DomainUpDown()
    Me.optPeriodo2 = New System.Windows.Forms.RadioButton()
    Me.optPeriodo1 = New System.Windows.Forms.RadioButton()
    Me.TabNavigationPage1 = New DevExpress.XtraBars.Navigation.TabNavigationPage()
    Me.grpBis = New DevExpress.XtraEditors.GroupControl()
    Me.GridControlBis = New DevExpress.XtraGrid.GridControl()
    Me.GridViewBis = New DevExpress.XtraGrid.Views.Grid.GridView()
    Me.GroupControl9 = New DevExpress.XtraEditors.GroupControl()
    Me.lblControlloPIVA1 = New System.Windows.Forms.Label()
    Me.lblBisAmmontare = New System.Windows.Forms.Label()
    Me.Label4 = New System.Windows.Forms.Label()
    Me.lblBisNR = New System.Windows.Forms.Label()
    Me.Label11 = New System.Windows.Forms.Label()
    Me.TabNavigationPage2 = New DevExpress.XtraBars.Navigation.TabNavigationPage()
    Me.grpTer = New DevExpress.XtraEditors.GroupControl()
    Me.GridControlTer = New DevExpress.XtraGrid.GridControl()
    Me.GridViewTer = New DevExpress.XtraGrid.Views.Grid.GridView()
    Me.GroupControl10 = New DevExpress.XtraEditors.GroupControl()
    Me.lblControlloPIVA2 = New System.Windows.Forms.Label()
    Me.lblTerAmmontare = New System.Windows.Forms.Label()
    Me.Label15 = New System.Windows.Forms.Label()
    Me.lblTerNR = New System.Windows.Forms.Label()
    Me.Label18 = New System.Windows.Forms.Label()
    Me.TabNavigationPage3 = New DevExpress.XtraBars.Navigation.TabNavigationPage()
    Me.grpQuater = New DevExpress.XtraEditors.GroupControl()
    Me.GridControlQuater = New DevExpress.XtraGrid.GridControl()
    Me.GridViewQuater = New DevExpress.XtraGrid.Views.Grid.GridView()
    Me.GroupControl11 = New DevExpress.XtraEditors.GroupControl()
    Me.lblControlloPIVA3 = New System.Windows.Forms.Label()
    Me.lblQuaterAmmontare = New System.Windows.Forms.Label()
    Me.Label22 = New System.Windows.Forms.Label()
    Me.lblQuaterNR = New System.Windows.Forms.Label()
    Me.Label26 = New System.Windows.Forms.Label()
    Me.TabNavigationPage4 = New DevExpress.XtraBars.Navigation.TabNavigationPage()
    Me.grpQuiquies = New DevExpress.XtraEditors.GroupControl()
    Me.GridControlQuinquies = New DevExpress.XtraGrid.GridControl()
    Me.GridViewQuinquies = New DevExpress.XtraGrid.Views.Grid.GridView()
    Me.GroupControl12 = New DevExpress.XtraEditors.GroupControl()
    Me.lblControlloPIVA4 = New System.Windows.Forms.Label()
    Me.lblQuinquiesAmmontare = New System.Windows.Forms.Label()
    Me.Label30 = New System.Windows.Forms.Label()
    Me.lblQuinquiesNR = New System.Windows.Forms.Label()
    Me.Label33 = New System.Windows.Forms.Label()
    Me.TabNavigationPage5 = New DevExpress.XtraBars.Navigation.TabNavigationPage()
    Me.grpSexsie = New DevExpress.XtraEditors.GroupControl()
    Me.GridControlSexsies = New DevExpress.XtraGrid.GridControl()
    Me.GridViewSexsies = New DevExpress.XtraGrid.Views.Grid.GridView()
    Me.GroupControl13 = New DevExpress.XtraEditors.GroupControl()
    Me.lblControlloPIVA5 = New System.Windows.Forms.Label()
    Me.lblSexsiesNR = New System.Windows.Forms.Label()
    Me.Label28 = New System.Windows.Forms.Label()
    Me.TimerErroreiClassi = New System.Windows.Forms.Timer(Me.components)
    Me.FolderBrowserDialogCartellaDestinazione = New System.Windows.Forms.FolderBrowserDialog()
    Me.BarButtonItemStampaLista = New DevExpress.XtraBars.BarButtonItem()
    CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.pgbTempo, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.grpModello, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.grpModello.SuspendLayout()
    CType(Me.tabModello, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.tabModello.SuspendLayout()
    Me.ContextMenuStripGriglia.SuspendLayout()
    Me.TabNavigationPage0.SuspendLayout()
    CType(Me.GroupControl4, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.GroupControl4.SuspendLayout()
    CType(Me.grpStockSez5, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.grpStockSez5.SuspendLayout()
    CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.GroupControl2.SuspendLayout()
    CType(Me.GroupControl7, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.GroupControl7.SuspendLayout()
    CType(Me.GroupControl6, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.GroupControl6.SuspendLayout()
    CType(Me.GroupControl5, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.GroupControl5.SuspendLayout()
    CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.GroupControl3.SuspendLayout()
    CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.GroupControl1.SuspendLayout()
    CType(Me.cmbTipoCompilazione.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.chkCessazione.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.chkBarrareSeNoPrecMod.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.UiGroupBox12, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.UiGroupBox12.SuspendLayout()
    CType(Me.UiGroupBox4, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.UiGroupBox4.SuspendLayout()
    CType(Me.UiGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.UiGroupBox2.SuspendLayout()
    CType(Me.UiGroupBox3, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.UiGroupBox3.SuspendLayout()
    Me.TabNavigationPage1.SuspendLayout()
    CType(Me.grpBis, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.grpBis.SuspendLayout()
    CType(Me.GridControlBis, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.GridViewBis, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.GroupControl9, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.GroupControl9.SuspendLayout()
    Me.TabNavigationPage2.SuspendLayout()
    CType(Me.grpTer, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.grpTer.SuspendLayout()
    CType(Me.GridControlTer, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.GridViewTer, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.GroupControl10, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.GroupControl10.SuspendLayout()
    Me.TabNavigationPage3.SuspendLayout()
    CType(Me.grpQuater, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.grpQuater.SuspendLayout()
    CType(Me.GridControlQuater, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.GridViewQuater, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.GroupControl11, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.GroupControl11.SuspendLayout()
    Me.TabNavigationPage4.SuspendLayout()
    CType(Me.grpQuiquies, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.grpQuiquies.SuspendLayout()
    CType(Me.GridControlQuinquies, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.GridViewQuinquies, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.GroupControl12, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.GroupControl12.SuspendLayout()
    Me.TabNavigationPage5.SuspendLayout()
    CType(Me.grpSexsie, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.grpSexsie.SuspendLayout()
    CType(Me.GridControlSexsies, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.GridViewSexsies, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.GroupControl13, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.GroupControl13.SuspendLayout()
    Me.SuspendLayout()
    '
    'RibbonControl
    '
    Me.RibbonControl.ExpandCollapseItem.Id = 0
    Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.RibbonControl.ExpandCollapseItem, Me.RibbonControl.SearchEditItem, Me.BarButtonItemCambiaModello, Me.BarButtonItemSalva, Me.BarButtonItemInviaFiile, Me.BarButtonItemStampa, Me.BarButtonItemElimina, Me.BarButtonItemVeriPeriodicità, Me.BarButtonItemRigoIns, Me.BarButtonItemRigoEdit, Me.BarButtonItemRigoDel, Me.BarButtonItemControlloCodiciIVA, Me.BarButtonItemTabellaStato, Me.BarButtonItemTabellaNaturaA, Me.BarButtonItemTabellaNaturaB, Me.BarButtonItemTabellaCondConsegna, Me.BarButtonItemTabellaModoStrasp, Me.BarButtonItemTabellaCodiceServizio, Me.BarButtonItemTabellaSezioneDoganale, Me.BarButtonItemTabellaProvincie, Me.BarButtonItemTabellaAnagrafiche, Me.BarButtonItemTabellaPaesiInt, Me.BarButtonItemTabellaNomenclature, Me.BarButtonItemInfo, Me.BarButtonIteAgg, Me.stbPanelLeftAna, Me.stbPanelRight, Me.BarButtonItemDelQuadro, Me.BarButtonItemImportCSV, Me.BarEditItempgbTempo, Me.BarButtonItemStampaFrontespizio, Me.BarStaticItemSalva, Me.BarButtonItemStampaLista})
    Me.RibbonControl.Location = New System.Drawing.Point(0, 0)
    Me.RibbonControl.MaxItemId = 32
    Me.RibbonControl.Name = "RibbonControl"
    Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPageModello, Me.RibbonPageTabelle, Me.RibbonPage4})
    Me.RibbonControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.pgbTempo})
    Me.RibbonControl.ShowApplicationButton = DevExpress.Utils.DefaultBoolean.[False]
    Me.RibbonControl.ShowDisplayOptionsMenuButton = DevExpress.Utils.DefaultBoolean.[False]
    Me.RibbonControl.ShowToolbarCustomizeItem = False
    Me.RibbonControl.Size = New System.Drawing.Size(1098, 158)
    Me.RibbonControl.StatusBar = Me.RibbonStatusBar
    Me.RibbonControl.Toolbar.ShowCustomizeItem = False
    '
    'BarButtonItemCambiaModello
    '
    Me.BarButtonItemCambiaModello.Caption = "Torna alla scelta modello"
    Me.BarButtonItemCambiaModello.Id = 1
    Me.BarButtonItemCambiaModello.ImageOptions.SvgImage = CType(resources.GetObject("BarButtonItemCambiaModello.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
    Me.BarButtonItemCambiaModello.Name = "BarButtonItemCambiaModello"
    '
    'BarButtonItemSalva
    '
    Me.BarButtonItemSalva.Caption = "Salva"
    Me.BarButtonItemSalva.Id = 2
    Me.BarButtonItemSalva.ImageOptions.SvgImage = CType(resources.GetObject("BarButtonItemSalva.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
    Me.BarButtonItemSalva.Name = "BarButtonItemSalva"
    '
    'BarButtonItemInviaFiile
    '
    Me.BarButtonItemInviaFiile.Caption = "Crea file"
    Me.BarButtonItemInviaFiile.Id = 3
    Me.BarButtonItemInviaFiile.ImageOptions.Image = My.Resources.Resources.ZallaFenIntrastat
    Me.BarButtonItemInviaFiile.Name = "BarButtonItemInviaFiile"
    Me.BarButtonItemInviaFiile.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
    '
    'BarButtonItemStampa
    '
    Me.BarButtonItemStampa.Caption = "Stampa modello"
    Me.BarButtonItemStampa.Id = 4
    Me.BarButtonItemStampa.ImageOptions.SvgImage = CType(resources.GetObject("BarButtonItemStampa.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
    Me.BarButtonItemStampa.Name = "BarButtonItemStampa"
    '
    'BarButtonItemElimina
    '
    Me.BarButtonItemElimina.Caption = "Elimina modello"
    Me.BarButtonItemElimina.Id = 5
    Me.BarButtonItemElimina.ImageOptions.SvgImage = CType(resources.GetObject("BarButtonItemElimina.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
    Me.BarButtonItemElimina.Name = "BarButtonItemElimina"
    '
    'BarButtonItemVeriPeriodicità
    '
    Me.BarButtonItemVeriPeriodicità.Caption = "Verifica periodicità"
    Me.BarButtonItemVeriPeriodicità.Id = 6
    Me.BarButtonItemVeriPeriodicità.ImageOptions.SvgImage = CType(resources.GetObject("BarButtonItemVeriPeriodicità.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
    Me.BarButtonItemVeriPeriodicità.Name = "BarButtonItemVeriPeriodicità"
    '
    'BarButtonItemRigoIns
    '
    Me.BarButtonItemRigoIns.Caption = "Inserisci rigo"
    Me.BarButtonItemRigoIns.Enabled = False
    Me.BarButtonItemRigoIns.Id = 7
    Me.BarButtonItemRigoIns.ImageOptions.SvgImage = CType(resources.GetObject("BarButtonItemRigoIns.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
    Me.BarButtonItemRigoIns.Name = "BarButtonItemRigoIns"
    '
    'BarButtonItemRigoEdit
    '
    Me.BarButtonItemRigoEdit.Caption = "Modifica rigo"
    Me.BarButtonItemRigoEdit.Enabled = False
    Me.BarButtonItemRigoEdit.Id = 8
    Me.BarButtonItemRigoEdit.ImageOptions.SvgImage = CType(resources.GetObject("BarButtonItemRigoEdit.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
    Me.BarButtonItemRigoEdit.Name = "BarButtonItemRigoEdit"
    '
    'BarButtonItemRigoDel
    '
    Me.BarButtonItemRigoDel.Caption = "Elimina Rigo"
    Me.BarButtonItemRigoDel.Enabled = False
    Me.BarButtonItemRigoDel.Id = 9
    Me.BarButtonItemRigoDel.ImageOptions.SvgImage = CType(resources.GetObject("BarButtonItemRigoDel.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
    Me.BarButtonItemRigoDel.Name = "BarButtonItemRigoDel"
    '
    'BarButtonItemControlloCodiciIVA
    '
    Me.BarButtonItemControlloCodiciIVA.Caption = "Controllo codici IVA"
    Me.BarButtonItemControlloCodiciIVA.Id = 10
    Me.BarButtonItemControlloCodiciIVA.ImageOptions.SvgImage = CType(resources.GetObject("BarButtonItemControlloCodiciIVA.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
    Me.BarButtonItemControlloCodiciIVA.Name = "BarButtonItemControlloCodiciIVA"
    '
    'BarButtonItemTabellaStato
    '
    Me.BarButtonItemTabellaStato.Caption = "Stato"
    Me.BarButtonItemTabellaStato.Id = 11
    Me.BarButtonItemTabellaStato.ImageOptions.SvgImage = CType(resources.GetObject("BarButtonItemTabellaStato.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
    Me.BarButtonItemTabellaStato.Name = "BarButtonItemTabellaStato"
    Me.BarButtonItemTabellaStato.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithText
    '
    'BarButtonItemTabellaNaturaA
    '
    Me.BarButtonItemTabellaNaturaA.Caption = "Nature delle transizioni (A)"
    Me.BarButtonItemTabellaNaturaA.Id = 12
    Me.BarButtonItemTabellaNaturaA.ImageOptions.SvgImage = CType(resources.GetObject("BarButtonItemTabellaNaturaA.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
    Me.BarButtonItemTabellaNaturaA.Name = "BarButtonItemTabellaNaturaA"
    Me.BarButtonItemTabellaNaturaA.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithText
    '
    'BarButtonItemTabellaNaturaB
    '
    Me.BarButtonItemTabellaNaturaB.Caption = "Nature delle transizioni (B)"
    Me.BarButtonItemTabellaNaturaB.Id = 13
    Me.BarButtonItemTabellaNaturaB.ImageOptions.SvgImage = CType(resources.GetObject("BarButtonItemTabellaNaturaB.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
    Me.BarButtonItemTabellaNaturaB.Name = "BarButtonItemTabellaNaturaB"
    Me.BarButtonItemTabellaNaturaB.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithText
    '
    'BarButtonItemTabellaCondConsegna
    '
    Me.BarButtonItemTabellaCondConsegna.Caption = "Condizioni di consegna"
    Me.BarButtonItemTabellaCondConsegna.Id = 14
    Me.BarButtonItemTabellaCondConsegna.ImageOptions.SvgImage = CType(resources.GetObject("BarButtonItemTabellaCondConsegna.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
    Me.BarButtonItemTabellaCondConsegna.Name = "BarButtonItemTabellaCondConsegna"
    Me.BarButtonItemTabellaCondConsegna.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithText
    '
    'BarButtonItemTabellaModoStrasp
    '
    Me.BarButtonItemTabellaModoStrasp.Caption = "Modo di strasporto"
    Me.BarButtonItemTabellaModoStrasp.Id = 15
    Me.BarButtonItemTabellaModoStrasp.ImageOptions.SvgImage = CType(resources.GetObject("BarButtonItemTabellaModoStrasp.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
    Me.BarButtonItemTabellaModoStrasp.Name = "BarButtonItemTabellaModoStrasp"
    Me.BarButtonItemTabellaModoStrasp.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithText
    '
    'BarButtonItemTabellaCodiceServizio
    '
    Me.BarButtonItemTabellaCodiceServizio.Caption = "Codice Servizio"
    Me.BarButtonItemTabellaCodiceServizio.Id = 16
    Me.BarButtonItemTabellaCodiceServizio.ImageOptions.SvgImage = CType(resources.GetObject("BarButtonItemTabellaCodiceServizio.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
    Me.BarButtonItemTabellaCodiceServizio.Name = "BarButtonItemTabellaCodiceServizio"
    Me.BarButtonItemTabellaCodiceServizio.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithText
    '
    'BarButtonItemTabellaSezioneDoganale
    '
    Me.BarButtonItemTabellaSezioneDoganale.Caption = "Sezione doganale"
    Me.BarButtonItemTabellaSezioneDoganale.Id = 17
    Me.BarButtonItemTabellaSezioneDoganale.ImageOptions.SvgImage = CType(resources.GetObject("BarButtonItemTabellaSezioneDoganale.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
    Me.BarButtonItemTabellaSezioneDoganale.Name = "BarButtonItemTabellaSezioneDoganale"
    Me.BarButtonItemTabellaSezioneDoganale.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithText
    '
    'BarButtonItemTabellaProvincie
    '
    Me.BarButtonItemTabellaProvincie.Caption = "Province italiane"
    Me.BarButtonItemTabellaProvincie.Id = 18
    Me.BarButtonItemTabellaProvincie.ImageOptions.SvgImage = CType(resources.GetObject("BarButtonItemTabellaProvincie.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
    Me.BarButtonItemTabellaProvincie.Name = "BarButtonItemTabellaProvincie"
    Me.BarButtonItemTabellaProvincie.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithText
    '
    'BarButtonItemTabellaAnagrafiche
    '
    Me.BarButtonItemTabellaAnagrafiche.Caption = "Anagrafiche"
    Me.BarButtonItemTabellaAnagrafiche.Id = 19
    Me.BarButtonItemTabellaAnagrafiche.ImageOptions.SvgImage = CType(resources.GetObject("BarButtonItemTabellaAnagrafiche.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
    Me.BarButtonItemTabellaAnagrafiche.Name = "BarButtonItemTabellaAnagrafiche"
    Me.BarButtonItemTabellaAnagrafiche.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithText
    '
    'BarButtonItemTabellaPaesiInt
    '
    Me.BarButtonItemTabellaPaesiInt.Caption = "Paesi internazionali"
    Me.BarButtonItemTabellaPaesiInt.Id = 20
    Me.BarButtonItemTabellaPaesiInt.ImageOptions.SvgImage = CType(resources.GetObject("BarButtonItemTabellaPaesiInt.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
    Me.BarButtonItemTabellaPaesiInt.Name = "BarButtonItemTabellaPaesiInt"
    Me.BarButtonItemTabellaPaesiInt.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithText
    '
    'BarButtonItemTabellaNomenclature
    '
    Me.BarButtonItemTabellaNomenclature.Caption = "Nomenclature combinate"
    Me.BarButtonItemTabellaNomenclature.Id = 21
    Me.BarButtonItemTabellaNomenclature.ImageOptions.SvgImage = CType(resources.GetObject("BarButtonItemTabellaNomenclature.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
    Me.BarButtonItemTabellaNomenclature.Name = "BarButtonItemTabellaNomenclature"
    Me.BarButtonItemTabellaNomenclature.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithText
    '
    'BarButtonItemInfo
    '
    Me.BarButtonItemInfo.Caption = "Informazioni su ..."
    Me.BarButtonItemInfo.Id = 22
    Me.BarButtonItemInfo.ImageOptions.SvgImage = CType(resources.GetObject("BarButtonItemInfo.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
    Me.BarButtonItemInfo.Name = "BarButtonItemInfo"
    '
    'BarButtonIteAgg
    '
    Me.BarButtonIteAgg.Caption = "Controllo aggiornamenti"
    Me.BarButtonIteAgg.Id = 23
    Me.BarButtonIteAgg.ImageOptions.SvgImage = CType(resources.GetObject("BarButtonIteAgg.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
    Me.BarButtonIteAgg.Name = "BarButtonIteAgg"
    '
    'stbPanelLeftAna
    '
    Me.stbPanelLeftAna.Caption = "Azienda"
    Me.stbPanelLeftAna.Id = 24
    Me.stbPanelLeftAna.Name = "stbPanelLeftAna"
    '
    'stbPanelRight
    '
    Me.stbPanelRight.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
    Me.stbPanelRight.Caption = "Data"
    Me.stbPanelRight.Id = 25
    Me.stbPanelRight.Name = "stbPanelRight"
    '
    'BarButtonItemDelQuadro
    '
    Me.BarButtonItemDelQuadro.Caption = "Elimina quadro"
    Me.BarButtonItemDelQuadro.Enabled = False
    Me.BarButtonItemDelQuadro.Id = 26
    Me.BarButtonItemDelQuadro.ImageOptions.SvgImage = CType(resources.GetObject("BarButtonItemDelQuadro.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
    Me.BarButtonItemDelQuadro.Name = "BarButtonItemDelQuadro"
    '
    'BarButtonItemImportCSV
    '
    Me.BarButtonItemImportCSV.Caption = "Importa Elenchi da File CSV"
    Me.BarButtonItemImportCSV.Enabled = False
    Me.BarButtonItemImportCSV.Id = 27
    Me.BarButtonItemImportCSV.ImageOptions.SvgImage = CType(resources.GetObject("BarButtonItemImportCSV.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
    Me.BarButtonItemImportCSV.Name = "BarButtonItemImportCSV"
    '
    'BarEditItempgbTempo
    '
    Me.BarEditItempgbTempo.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
    Me.BarEditItempgbTempo.Edit = Me.pgbTempo
    Me.BarEditItempgbTempo.EditWidth = 200
    Me.BarEditItempgbTempo.Id = 28
    Me.BarEditItempgbTempo.Name = "BarEditItempgbTempo"
    '
    'pgbTempo
    '
    Me.pgbTempo.Name = "pgbTempo"
    '
    'BarButtonItemStampaFrontespizio
    '
    Me.BarButtonItemStampaFrontespizio.Caption = "Stampa solo frontespizio"
    Me.BarButtonItemStampaFrontespizio.Id = 29
    Me.BarButtonItemStampaFrontespizio.ImageOptions.SvgImage = CType(resources.GetObject("BarButtonItemStampaFrontespizio.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
    Me.BarButtonItemStampaFrontespizio.Name = "BarButtonItemStampaFrontespizio"
    '
    'BarStaticItemSalva
    '
    Me.BarStaticItemSalva.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
    Me.BarStaticItemSalva.Id = 30
    Me.BarStaticItemSalva.Name = "BarStaticItemSalva"
    '
    'RibbonPageModello
    '
    Me.RibbonPageModello.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroupModello, Me.RibbonPageGroupQuadro, Me.RibbonPageGroupControlli})
    Me.RibbonPageModello.Name = "RibbonPageModello"
    Me.RibbonPageModello.Text = "Modello"
    '
    'RibbonPageGroupModello
    '
    Me.RibbonPageGroupModello.ItemLinks.Add(Me.BarButtonItemCambiaModello)
    Me.RibbonPageGroupModello.ItemLinks.Add(Me.BarButtonItemSalva)
    Me.RibbonPageGroupModello.ItemLinks.Add(Me.BarButtonItemInviaFiile)
    Me.RibbonPageGroupModello.ItemLinks.Add(Me.BarButtonItemStampa)
    Me.RibbonPageGroupModello.ItemLinks.Add(Me.BarButtonItemStampaFrontespizio)
    Me.RibbonPageGroupModello.ItemLinks.Add(Me.BarButtonItemElimina)
    Me.RibbonPageGroupModello.Name = "RibbonPageGroupModello"
    Me.RibbonPageGroupModello.Text = "Modello"
    '
    'RibbonPageGroupQuadro
    '
    Me.RibbonPageGroupQuadro.ItemLinks.Add(Me.BarButtonItemRigoIns)
    Me.RibbonPageGroupQuadro.ItemLinks.Add(Me.BarButtonItemRigoEdit)
    Me.RibbonPageGroupQuadro.ItemLinks.Add(Me.BarButtonItemRigoDel)
    Me.RibbonPageGroupQuadro.ItemLinks.Add(Me.BarButtonItemDelQuadro)
    Me.RibbonPageGroupQuadro.ItemLinks.Add(Me.BarButtonItemImportCSV)
    Me.RibbonPageGroupQuadro.ItemLinks.Add(Me.BarButtonItemStampaLista)
    Me.RibbonPageGroupQuadro.Name = "RibbonPageGroupQuadro"
    Me.RibbonPageGroupQuadro.Text = "Quadro"
    '
    'RibbonPageGroupControlli
    '
    Me.RibbonPageGroupControlli.ItemLinks.Add(Me.BarButtonItemVeriPeriodicità)
    Me.RibbonPageGroupControlli.ItemLinks.Add(Me.BarButtonItemControlloCodiciIVA)
    Me.RibbonPageGroupControlli.Name = "RibbonPageGroupControlli"
    Me.RibbonPageGroupControlli.Text = "Controlli"
    '
    'RibbonPageTabelle
    '
    Me.RibbonPageTabelle.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroupTabelle})
    Me.RibbonPageTabelle.Name = "RibbonPageTabelle"
    Me.RibbonPageTabelle.Text = "Tabelle"
    '
    'RibbonPageGroupTabelle
    '
    Me.RibbonPageGroupTabelle.ItemLinks.Add(Me.BarButtonItemTabellaStato)
    Me.RibbonPageGroupTabelle.ItemLinks.Add(Me.BarButtonItemTabellaNaturaA)
    Me.RibbonPageGroupTabelle.ItemLinks.Add(Me.BarButtonItemTabellaNaturaB)
    Me.RibbonPageGroupTabelle.ItemLinks.Add(Me.BarButtonItemTabellaCondConsegna)
    Me.RibbonPageGroupTabelle.ItemLinks.Add(Me.BarButtonItemTabellaModoStrasp)
    Me.RibbonPageGroupTabelle.ItemLinks.Add(Me.BarButtonItemTabellaCodiceServizio)
    Me.RibbonPageGroupTabelle.ItemLinks.Add(Me.BarButtonItemTabellaSezioneDoganale)
    Me.RibbonPageGroupTabelle.ItemLinks.Add(Me.BarButtonItemTabellaProvincie)
    Me.RibbonPageGroupTabelle.ItemLinks.Add(Me.BarButtonItemTabellaAnagrafiche)
    Me.RibbonPageGroupTabelle.ItemLinks.Add(Me.BarButtonItemTabellaPaesiInt)
    Me.RibbonPageGroupTabelle.ItemLinks.Add(Me.BarButtonItemTabellaNomenclature)
    Me.RibbonPageGroupTabelle.Name = "RibbonPageGroupTabelle"
    Me.RibbonPageGroupTabelle.Text = "Tabelle"
    '
    'RibbonPage4
    '
    Me.RibbonPage4.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup4})
    Me.RibbonPage4.Name = "RibbonPage4"
    Me.RibbonPage4.Text = "?"
    '
    'RibbonPageGroup4
    '
    Me.RibbonPageGroup4.ItemLinks.Add(Me.BarButtonItemInfo)
    Me.RibbonPageGroup4.ItemLinks.Add(Me.BarButtonIteAgg)
    Me.RibbonPageGroup4.Name = "RibbonPageGroup4"
    Me.RibbonPageGroup4.Text = "?"
    '
    'RibbonStatusBar
    '
    Me.RibbonStatusBar.ItemLinks.Add(Me.stbPanelLeftAna)
    Me.RibbonStatusBar.ItemLinks.Add(Me.BarStaticItemSalva)
    Me.RibbonStatusBar.ItemLinks.Add(Me.BarEditItempgbTempo)
    Me.RibbonStatusBar.ItemLinks.Add(Me.stbPanelRight)
    Me.RibbonStatusBar.Location = New System.Drawing.Point(0, 751)
    Me.RibbonStatusBar.Name = "RibbonStatusBar"
    Me.RibbonStatusBar.Ribbon = Me.RibbonControl
    Me.RibbonStatusBar.Size = New System.Drawing.Size(1098, 24)
    '
    'grpModello
    '
    Me.grpModello.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.grpModello.Controls.Add(Me.tabModello)
    Me.grpModello.Location = New System.Drawing.Point(12, 164)
    Me.grpModello.Name = "grpModello"
    Me.grpModello.Size = New System.Drawing.Size(1074, 581)
    Me.grpModello.TabIndex = 2
    Me.grpModello.Text = "Modello"
    '
    'tabModello
    '
    Me.tabModello.ContextMenuStrip = Me.ContextMenuStripGriglia
    Me.tabModello.Controls.Add(Me.TabNavigationPage0)
    Me.tabModello.Controls.Add(Me.TabNavigationPage1)
    Me.tabModello.Controls.Add(Me.TabNavigationPage2)
    Me.tabModello.Controls.Add(Me.TabNavigationPage3)
    Me.tabModello.Controls.Add(Me.TabNavigationPage4)
    Me.tabModello.Controls.Add(Me.TabNavigationPage5)
    Me.tabModello.Dock = System.Windows.Forms.DockStyle.Fill
    Me.tabModello.Location = New System.Drawing.Point(2, 23)
    Me.tabModello.Name = "tabModello"
    Me.tabModello.Pages.AddRange(New DevExpress.XtraBars.Navigation.NavigationPageBase() {Me.TabNavigationPage0, Me.TabNavigationPage1, Me.TabNavigationPage2, Me.TabNavigationPage3, Me.TabNavigationPage4, Me.TabNavigationPage5})
    Me.tabModello.RegularSize = New System.Drawing.Size(1070, 556)
    Me.tabModello.SelectedPage = Me.TabNavigationPage0
    Me.tabModello.Size = New System.Drawing.Size(1070, 556)
    Me.tabModello.TabIndex = 0
    '
    'ContextMenuStripGriglia
    '
    Me.ContextMenuStripGriglia.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItemNuovoRigo, Me.ToolStripMenuItemModificaRigo, Me.ToolStripMenuItemEliminaRigo, Me.ToolStripSeparator1, Me.ToolStripMenuItemNuovoRigoFattura, Me.ToolStripMenuItemNuovoRigoCliFor})
    Me.ContextMenuStripGriglia.Name = "ContextMenuStripGriglia"
    Me.ContextMenuStripGriglia.Size = New System.Drawing.Size(216, 120)
    '
    'ToolStripMenuItemNuovoRigo
    '
    Me.ToolStripMenuItemNuovoRigo.Name = "ToolStripMenuItemNuovoRigo"
    Me.ToolStripMenuItemNuovoRigo.ShortcutKeys = System.Windows.Forms.Keys.Insert
    Me.ToolStripMenuItemNuovoRigo.Size = New System.Drawing.Size(215, 22)
    Me.ToolStripMenuItemNuovoRigo.Text = "&Nuovo rigo"
    '
    'ToolStripMenuItemModificaRigo
    '
    Me.ToolStripMenuItemModificaRigo.Name = "ToolStripMenuItemModificaRigo"
    Me.ToolStripMenuItemModificaRigo.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Insert), System.Windows.Forms.Keys)
    Me.ToolStripMenuItemModificaRigo.Size = New System.Drawing.Size(215, 22)
    Me.ToolStripMenuItemModificaRigo.Text = "&Modifica rigo"
    '
    'ToolStripMenuItemEliminaRigo
    '
    Me.ToolStripMenuItemEliminaRigo.Name = "ToolStripMenuItemEliminaRigo"
    Me.ToolStripMenuItemEliminaRigo.ShortcutKeys = System.Windows.Forms.Keys.Delete
    Me.ToolStripMenuItemEliminaRigo.Size = New System.Drawing.Size(215, 22)
    Me.ToolStripMenuItemEliminaRigo.Text = "&Elimina rigo"
    '
    'ToolStripSeparator1
    '
    Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
    Me.ToolStripSeparator1.Size = New System.Drawing.Size(212, 6)
    '
    'ToolStripMenuItemNuovoRigoFattura
    '
    Me.ToolStripMenuItemNuovoRigoFattura.Name = "ToolStripMenuItemNuovoRigoFattura"
    Me.ToolStripMenuItemNuovoRigoFattura.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
    Me.ToolStripMenuItemNuovoRigoFattura.Size = New System.Drawing.Size(215, 22)
    Me.ToolStripMenuItemNuovoRigoFattura.Text = "Nuovo rigo &fattura"
    '
    'ToolStripMenuItemNuovoRigoCliFor
    '
    Me.ToolStripMenuItemNuovoRigoCliFor.Name = "ToolStripMenuItemNuovoRigoCliFor"
    Me.ToolStripMenuItemNuovoRigoCliFor.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
    Me.ToolStripMenuItemNuovoRigoCliFor.Size = New System.Drawing.Size(215, 22)
    Me.ToolStripMenuItemNuovoRigoCliFor.Text = "Nuovo rigo &Cli/For"
    '
    'TabNavigationPage0
    '
    Me.TabNavigationPage0.Caption = "Frontespizio"
    Me.TabNavigationPage0.Controls.Add(Me.GroupControl4)
    Me.TabNavigationPage0.Controls.Add(Me.GroupControl3)
    Me.TabNavigationPage0.Controls.Add(Me.GroupControl1)
    Me.TabNavigationPage0.Controls.Add(Me.UiGroupBox12)
    Me.TabNavigationPage0.Controls.Add(Me.UiGroupBox4)
    Me.TabNavigationPage0.Name = "TabNavigationPage0"
    Me.TabNavigationPage0.Size = New System.Drawing.Size(1070, 523)
    '
    'GroupControl4
    '
    Me.GroupControl4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.GroupControl4.Controls.Add(Me.grpStockSez5)
    Me.GroupControl4.Controls.Add(Me.GroupControl2)
    Me.GroupControl4.Controls.Add(Me.GroupControl7)
    Me.GroupControl4.Controls.Add(Me.GroupControl6)
    Me.GroupControl4.Controls.Add(Me.GroupControl5)
    Me.GroupControl4.Location = New System.Drawing.Point(3, 345)
    Me.GroupControl4.Name = "GroupControl4"
    Me.GroupControl4.Size = New System.Drawing.Size(1064, 175)
    Me.GroupControl4.TabIndex = 5
    Me.GroupControl4.Text = "DATI RIASSUNTIVI DELL'ELENCO"
    '
    'grpStockSez5
    '
    Me.grpStockSez5.Controls.Add(Me.lblRighe5)
    Me.grpStockSez5.Controls.Add(Me.Label20)
    Me.grpStockSez5.GroupStyle = DevExpress.Utils.GroupStyle.Title
    Me.grpStockSez5.Location = New System.Drawing.Point(8, 123)
    Me.grpStockSez5.Name = "grpStockSez5"
    Me.grpStockSez5.Size = New System.Drawing.Size(437, 45)
    Me.grpStockSez5.TabIndex = 6
    Me.grpStockSez5.Text = "Stock - Sezione 5"
    '
    'lblRighe5
    '
    Me.lblRighe5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.lblRighe5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.lblRighe5.Location = New System.Drawing.Point(117, 20)
    Me.lblRighe5.Name = "lblRighe5"
    Me.lblRighe5.Size = New System.Drawing.Size(62, 20)
    Me.lblRighe5.TabIndex = 11
    Me.lblRighe5.Text = "0"
    Me.lblRighe5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Label20
    '
    Me.Label20.AutoSize = True
    Me.Label20.Location = New System.Drawing.Point(6, 24)
    Me.Label20.Name = "Label20"
    Me.Label20.Size = New System.Drawing.Size(109, 13)
    Me.Label20.TabIndex = 10
    Me.Label20.Text = "Totale righe dettaglio"
    '
    'GroupControl2
    '
    Me.GroupControl2.Controls.Add(Me.lblTot4)
    Me.GroupControl2.Controls.Add(Me.Label29)
    Me.GroupControl2.Controls.Add(Me.lblRighe4)
    Me.GroupControl2.Controls.Add(Me.Label31)
    Me.GroupControl2.GroupStyle = DevExpress.Utils.GroupStyle.Title
    Me.GroupControl2.Location = New System.Drawing.Point(451, 72)
    Me.GroupControl2.Name = "GroupControl2"
    Me.GroupControl2.Size = New System.Drawing.Size(437, 45)
    Me.GroupControl2.TabIndex = 5
    Me.GroupControl2.Text = "Servizi - Sezione 4"
    '
    'lblTot4
    '
    Me.lblTot4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.lblTot4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.lblTot4.Location = New System.Drawing.Point(345, 20)
    Me.lblTot4.Name = "lblTot4"
    Me.lblTot4.Size = New System.Drawing.Size(87, 20)
    Me.lblTot4.TabIndex = 15
    Me.lblTot4.Text = "0"
    Me.lblTot4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Label29
    '
    Me.Label29.AutoSize = True
    Me.Label29.Location = New System.Drawing.Point(183, 24)
    Me.Label29.Name = "Label29"
    Me.Label29.Size = New System.Drawing.Size(158, 13)
    Me.Label29.TabIndex = 14
    Me.Label29.Text = "Ammontare complessivo in euro"
    '
    'lblRighe4
    '
    Me.lblRighe4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.lblRighe4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.lblRighe4.Location = New System.Drawing.Point(117, 20)
    Me.lblRighe4.Name = "lblRighe4"
    Me.lblRighe4.Size = New System.Drawing.Size(60, 20)
    Me.lblRighe4.TabIndex = 13
    Me.lblRighe4.Text = "0"
    Me.lblRighe4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Label31
    '
    Me.Label31.AutoSize = True
    Me.Label31.Location = New System.Drawing.Point(2, 24)
    Me.Label31.Name = "Label31"
    Me.Label31.Size = New System.Drawing.Size(109, 13)
    Me.Label31.TabIndex = 12
    Me.Label31.Text = "Totale righe dettaglio"
    '
    'GroupControl7
    '
    Me.GroupControl7.Controls.Add(Me.lblTot3)
    Me.GroupControl7.Controls.Add(Me.Label25)
    Me.GroupControl7.Controls.Add(Me.lblRighe3)
    Me.GroupControl7.Controls.Add(Me.Label27)
    Me.GroupControl7.GroupStyle = DevExpress.Utils.GroupStyle.Title
    Me.GroupControl7.Location = New System.Drawing.Point(8, 72)
    Me.GroupControl7.Name = "GroupControl7"
    Me.GroupControl7.Size = New System.Drawing.Size(437, 45)
    Me.GroupControl7.TabIndex = 4
    Me.GroupControl7.Text = "Servizi - Sezione 3"
    '
    'lblTot3
    '
    Me.lblTot3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.lblTot3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.lblTot3.Location = New System.Drawing.Point(342, 20)
    Me.lblTot3.Name = "lblTot3"
    Me.lblTot3.Size = New System.Drawing.Size(87, 20)
    Me.lblTot3.TabIndex = 15
    Me.lblTot3.Text = "0"
    Me.lblTot3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Label25
    '
    Me.Label25.AutoSize = True
    Me.Label25.Location = New System.Drawing.Point(181, 24)
    Me.Label25.Name = "Label25"
    Me.Label25.Size = New System.Drawing.Size(158, 13)
    Me.Label25.TabIndex = 14
    Me.Label25.Text = "Ammontare complessivo in euro"
    '
    'lblRighe3
    '
    Me.lblRighe3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.lblRighe3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.lblRighe3.Location = New System.Drawing.Point(117, 20)
    Me.lblRighe3.Name = "lblRighe3"
    Me.lblRighe3.Size = New System.Drawing.Size(62, 20)
    Me.lblRighe3.TabIndex = 13
    Me.lblRighe3.Text = "0"
    Me.lblRighe3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Label27
    '
    Me.Label27.AutoSize = True
    Me.Label27.Location = New System.Drawing.Point(6, 24)
    Me.Label27.Name = "Label27"
    Me.Label27.Size = New System.Drawing.Size(109, 13)
    Me.Label27.TabIndex = 12
    Me.Label27.Text = "Totale righe dettaglio"
    '
    'GroupControl6
    '
    Me.GroupControl6.Controls.Add(Me.lblTot2)
    Me.GroupControl6.Controls.Add(Me.Label21)
    Me.GroupControl6.Controls.Add(Me.lblRighe2)
    Me.GroupControl6.Controls.Add(Me.Label23)
    Me.GroupControl6.GroupStyle = DevExpress.Utils.GroupStyle.Title
    Me.GroupControl6.Location = New System.Drawing.Point(451, 26)
    Me.GroupControl6.Name = "GroupControl6"
    Me.GroupControl6.Size = New System.Drawing.Size(437, 45)
    Me.GroupControl6.TabIndex = 3
    Me.GroupControl6.Text = "Beni - Sezione 2"
    '
    'lblTot2
    '
    Me.lblTot2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.lblTot2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.lblTot2.Location = New System.Drawing.Point(345, 19)
    Me.lblTot2.Name = "lblTot2"
    Me.lblTot2.Size = New System.Drawing.Size(87, 20)
    Me.lblTot2.TabIndex = 15
    Me.lblTot2.Text = "0"
    Me.lblTot2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Label21
    '
    Me.Label21.AutoSize = True
    Me.Label21.Location = New System.Drawing.Point(183, 23)
    Me.Label21.Name = "Label21"
    Me.Label21.Size = New System.Drawing.Size(158, 13)
    Me.Label21.TabIndex = 14
    Me.Label21.Text = "Ammontare complessivo in euro"
    '
    'lblRighe2
    '
    Me.lblRighe2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.lblRighe2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.lblRighe2.Location = New System.Drawing.Point(117, 19)
    Me.lblRighe2.Name = "lblRighe2"
    Me.lblRighe2.Size = New System.Drawing.Size(60, 20)
    Me.lblRighe2.TabIndex = 13
    Me.lblRighe2.Text = "0"
    Me.lblRighe2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Label23
    '
    Me.Label23.AutoSize = True
    Me.Label23.Location = New System.Drawing.Point(5, 23)
    Me.Label23.Name = "Label23"
    Me.Label23.Size = New System.Drawing.Size(109, 13)
    Me.Label23.TabIndex = 12
    Me.Label23.Text = "Totale righe dettaglio"
    '
    'GroupControl5
    '
    Me.GroupControl5.Controls.Add(Me.lblTot1)
    Me.GroupControl5.Controls.Add(Me.Label19)
    Me.GroupControl5.Controls.Add(Me.lblRighe1)
    Me.GroupControl5.Controls.Add(Me.Label17)
    Me.GroupControl5.GroupStyle = DevExpress.Utils.GroupStyle.Title
    Me.GroupControl5.Location = New System.Drawing.Point(8, 26)
    Me.GroupControl5.Name = "GroupControl5"
    Me.GroupControl5.Size = New System.Drawing.Size(437, 45)
    Me.GroupControl5.TabIndex = 2
    Me.GroupControl5.Text = "Beni - Sezione 1"
    '
    'lblTot1
    '
    Me.lblTot1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.lblTot1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.lblTot1.Location = New System.Drawing.Point(342, 19)
    Me.lblTot1.Name = "lblTot1"
    Me.lblTot1.Size = New System.Drawing.Size(87, 20)
    Me.lblTot1.TabIndex = 11
    Me.lblTot1.Text = "0"
    Me.lblTot1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Label19
    '
    Me.Label19.AutoSize = True
    Me.Label19.Location = New System.Drawing.Point(183, 23)
    Me.Label19.Name = "Label19"
    Me.Label19.Size = New System.Drawing.Size(158, 13)
    Me.Label19.TabIndex = 10
    Me.Label19.Text = "Ammontare complessivo in euro"
    '
    'lblRighe1
    '
    Me.lblRighe1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.lblRighe1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.lblRighe1.Location = New System.Drawing.Point(117, 19)
    Me.lblRighe1.Name = "lblRighe1"
    Me.lblRighe1.Size = New System.Drawing.Size(60, 20)
    Me.lblRighe1.TabIndex = 9
    Me.lblRighe1.Text = "0"
    Me.lblRighe1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Label17
    '
    Me.Label17.AutoSize = True
    Me.Label17.Location = New System.Drawing.Point(5, 23)
    Me.Label17.Name = "Label17"
    Me.Label17.Size = New System.Drawing.Size(109, 13)
    Me.Label17.TabIndex = 8
    Me.Label17.Text = "Totale righe dettaglio"
    '
    'GroupControl3
    '
    Me.GroupControl3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.GroupControl3.Controls.Add(Me.Label12)
    Me.GroupControl3.Controls.Add(Me.lblRagioneSocialeDelegato)
    Me.GroupControl3.Controls.Add(Me.Label14)
    Me.GroupControl3.Controls.Add(Me.lblPartitaIVADelegato)
    Me.GroupControl3.Location = New System.Drawing.Point(3, 274)
    Me.GroupControl3.Name = "GroupControl3"
    Me.GroupControl3.Size = New System.Drawing.Size(1064, 65)
    Me.GroupControl3.TabIndex = 4
    Me.GroupControl3.Text = "SOGGETTO DELEGATO"
    '
    'Label12
    '
    Me.Label12.AutoSize = True
    Me.Label12.Location = New System.Drawing.Point(199, 36)
    Me.Label12.Name = "Label12"
    Me.Label12.Size = New System.Drawing.Size(257, 13)
    Me.Label12.TabIndex = 15
    Me.Label12.Text = "Cognome e Nome o Denominazione/Ragione sociale:"
    '
    'lblRagioneSocialeDelegato
    '
    Me.lblRagioneSocialeDelegato.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.lblRagioneSocialeDelegato.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.lblRagioneSocialeDelegato.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.lblRagioneSocialeDelegato.Location = New System.Drawing.Point(462, 32)
    Me.lblRagioneSocialeDelegato.Name = "lblRagioneSocialeDelegato"
    Me.lblRagioneSocialeDelegato.Size = New System.Drawing.Size(593, 20)
    Me.lblRagioneSocialeDelegato.TabIndex = 14
    Me.lblRagioneSocialeDelegato.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'Label14
    '
    Me.Label14.AutoSize = True
    Me.Label14.Location = New System.Drawing.Point(5, 36)
    Me.Label14.Name = "Label14"
    Me.Label14.Size = New System.Drawing.Size(60, 13)
    Me.Label14.TabIndex = 13
    Me.Label14.Text = "Partita iva:"
    '
    'lblPartitaIVADelegato
    '
    Me.lblPartitaIVADelegato.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.lblPartitaIVADelegato.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.lblPartitaIVADelegato.Location = New System.Drawing.Point(83, 32)
    Me.lblPartitaIVADelegato.Name = "lblPartitaIVADelegato"
    Me.lblPartitaIVADelegato.Size = New System.Drawing.Size(110, 20)
    Me.lblPartitaIVADelegato.TabIndex = 12
    Me.lblPartitaIVADelegato.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'GroupControl1
    '
    Me.GroupControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.GroupControl1.Controls.Add(Me.cmbTipoCompilazione)
    Me.GroupControl1.Controls.Add(Me.chkCessazione)
    Me.GroupControl1.Controls.Add(Me.chkBarrareSeNoPrecMod)
    Me.GroupControl1.Controls.Add(Me.Label10)
    Me.GroupControl1.Controls.Add(Me.Label3)
    Me.GroupControl1.Controls.Add(Me.lblRagioneSociale)
    Me.GroupControl1.Controls.Add(Me.Label9)
    Me.GroupControl1.Controls.Add(Me.lblPartitaIVA)
    Me.GroupControl1.Location = New System.Drawing.Point(3, 163)
    Me.GroupControl1.Name = "GroupControl1"
    Me.GroupControl1.Size = New System.Drawing.Size(1064, 105)
    Me.GroupControl1.TabIndex = 3
    Me.GroupControl1.Text = "SOGGETTO OBBLIGATO"
    '
    'cmbTipoCompilazione
    '
    Me.cmbTipoCompilazione.Location = New System.Drawing.Point(606, 76)
    Me.cmbTipoCompilazione.Name = "cmbTipoCompilazione"
    Me.cmbTipoCompilazione.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
    Me.cmbTipoCompilazione.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
    Me.cmbTipoCompilazione.Size = New System.Drawing.Size(449, 20)
    Me.cmbTipoCompilazione.TabIndex = 30
    '
    'chkCessazione
    '
    Me.chkCessazione.Location = New System.Drawing.Point(5, 76)
    Me.chkCessazione.MenuManager = Me.RibbonControl
    Me.chkCessazione.Name = "chkCessazione"
    Me.chkCessazione.Properties.Caption = "Barrare la casella in caso di cessazione di attività ovvero di variazione della pa" &
    "rtita IVA"
    Me.chkCessazione.Size = New System.Drawing.Size(606, 20)
    Me.chkCessazione.TabIndex = 29
    '
    'chkBarrareSeNoPrecMod
    '
    Me.chkBarrareSeNoPrecMod.Location = New System.Drawing.Point(5, 50)
    Me.chkBarrareSeNoPrecMod.MenuManager = Me.RibbonControl
    Me.chkBarrareSeNoPrecMod.Name = "chkBarrareSeNoPrecMod"
    Me.chkBarrareSeNoPrecMod.Properties.Caption = "Barrare la casella nel caso non siano stati presentati in precedenza elenchi riepil" &
    "ogativi (Modd. INTRA-1 od INTRA-2)"
    Me.chkBarrareSeNoPrecMod.Size = New System.Drawing.Size(592, 20)
    Me.chkBarrareSeNoPrecMod.TabIndex = 28
    '
    'Label10
    '
    Me.Label10.AutoSize = True
    Me.Label10.Location = New System.Drawing.Point(199, 31)
    Me.Label10.Name = "Label10"
    Me.Label10.Size = New System.Drawing.Size(257, 13)
    Me.Label10.TabIndex = 27
    Me.Label10.Text = "Cognome e Nome o Denominazione/Ragione sociale:"
    '
    'Label3
    '
    Me.Label3.AutoSize = True
    Me.Label3.BackColor = System.Drawing.Color.Transparent
    Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label3.Location = New System.Drawing.Point(603, 60)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(131, 13)
    Me.Label3.TabIndex = 25
    Me.Label3.Text = "Tipo compilazione modello"
    Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'lblRagioneSociale
    '
    Me.lblRagioneSociale.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.lblRagioneSociale.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.lblRagioneSociale.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.lblRagioneSociale.Location = New System.Drawing.Point(462, 27)
    Me.lblRagioneSociale.Name = "lblRagioneSociale"
    Me.lblRagioneSociale.Size = New System.Drawing.Size(593, 20)
    Me.lblRagioneSociale.TabIndex = 24
    Me.lblRagioneSociale.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'Label9
    '
    Me.Label9.AutoSize = True
    Me.Label9.Location = New System.Drawing.Point(5, 31)
    Me.Label9.Name = "Label9"
    Me.Label9.Size = New System.Drawing.Size(60, 13)
    Me.Label9.TabIndex = 23
    Me.Label9.Text = "Partita iva:"
    '
    'lblPartitaIVA
    '
    Me.lblPartitaIVA.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.lblPartitaIVA.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.lblPartitaIVA.Location = New System.Drawing.Point(83, 27)
    Me.lblPartitaIVA.Name = "lblPartitaIVA"
    Me.lblPartitaIVA.Size = New System.Drawing.Size(110, 20)
    Me.lblPartitaIVA.TabIndex = 22
    Me.lblPartitaIVA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'UiGroupBox12
    '
    Me.UiGroupBox12.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.UiGroupBox12.Controls.Add(Me.lblNRiferimento)
    Me.UiGroupBox12.Controls.Add(Me.lblID)
    Me.UiGroupBox12.Location = New System.Drawing.Point(977, 3)
    Me.UiGroupBox12.Name = "UiGroupBox12"
    Me.UiGroupBox12.Size = New System.Drawing.Size(90, 154)
    Me.UiGroupBox12.TabIndex = 2
    Me.UiGroupBox12.Text = "N. riferimento"
    '
    'lblNRiferimento
    '
    Me.lblNRiferimento.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.lblNRiferimento.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.lblNRiferimento.Location = New System.Drawing.Point(26, 93)
    Me.lblNRiferimento.Name = "lblNRiferimento"
    Me.lblNRiferimento.Size = New System.Drawing.Size(43, 20)
    Me.lblNRiferimento.TabIndex = 10
    Me.lblNRiferimento.Text = "0"
    Me.lblNRiferimento.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'lblID
    '
    Me.lblID.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.lblID.Location = New System.Drawing.Point(14, 44)
    Me.lblID.Name = "lblID"
    Me.lblID.Size = New System.Drawing.Size(67, 18)
    Me.lblID.TabIndex = 9
    Me.lblID.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    Me.lblID.Visible = False
    '
    'UiGroupBox4
    '
    Me.UiGroupBox4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.UiGroupBox4.Controls.Add(Me.UiGroupBox2)
    Me.UiGroupBox4.Controls.Add(Me.UiGroupBox3)
    Me.UiGroupBox4.Controls.Add(Me.optPeriodo2)
    Me.UiGroupBox4.Controls.Add(Me.optPeriodo1)
    Me.UiGroupBox4.Location = New System.Drawing.Point(3, 3)
    Me.UiGroupBox4.Name = "UiGroupBox4"
    Me.UiGroupBox4.Size = New System.Drawing.Size(968, 154)
    Me.UiGroupBox4.TabIndex = 0
    Me.UiGroupBox4.Text = "PERIODICITA' ELENCO"
    '
    'UiGroupBox2
    '
    Me.UiGroupBox2.Controls.Add(Me.udMese)
    Me.UiGroupBox2.Controls.Add(Me.lblAnno1)
    Me.UiGroupBox2.Controls.Add(Me.Label2)
    Me.UiGroupBox2.Controls.Add(Me.Label1)
    Me.UiGroupBox2.GroupStyle = DevExpress.Utils.GroupStyle.Title
    Me.UiGroupBox2.Location = New System.Drawing.Point(93, 24)
    Me.UiGroupBox2.Name = "UiGroupBox2"
    Me.UiGroupBox2.Size = New System.Drawing.Size(208, 40)
    Me.UiGroupBox2.TabIndex = 2
    '
    'udMese
    '
    Me.udMese.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.udMese.Items.Add("01")
    Me.udMese.Items.Add("02")
    Me.udMese.Items.Add("03")
    Me.udMese.Items.Add("04")
    Me.udMese.Items.Add("05")
    Me.udMese.Items.Add("06")
    Me.udMese.Items.Add("07")
    Me.udMese.Items.Add("08")
    Me.udMese.Items.Add("09")
    Me.udMese.Items.Add("10")
    Me.udMese.Items.Add("11")
    Me.udMese.Items.Add("12")
    Me.udMese.Location = New System.Drawing.Point(47, 16)
    Me.udMese.Name = "udMese"
    Me.udMese.ReadOnly = True
    Me.udMese.Size = New System.Drawing.Size(43, 21)
    Me.udMese.TabIndex = 7
    Me.udMese.Text = "01"
    Me.udMese.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'lblAnno1
    '
    Me.lblAnno1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.lblAnno1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.lblAnno1.Location = New System.Drawing.Point(159, 14)
    Me.lblAnno1.Name = "lblAnno1"
    Me.lblAnno1.Size = New System.Drawing.Size(43, 20)
    Me.lblAnno1.TabIndex = 6
    Me.lblAnno1.Text = "2023"
    Me.lblAnno1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'Label2
    '
    Me.Label2.AutoSize = True
    Me.Label2.Location = New System.Drawing.Point(118, 18)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(36, 13)
    Me.Label2.TabIndex = 5
    Me.Label2.Text = "Anno:"
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.Location = New System.Drawing.Point(5, 18)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(36, 13)
    Me.Label1.TabIndex = 4
    Me.Label1.Text = "Mese:"
    '
    'UiGroupBox3
    '
    Me.UiGroupBox3.Controls.Add(Me.optTrim3)
    Me.UiGroupBox3.Controls.Add(Me.optTrim2)
    Me.UiGroupBox3.Controls.Add(Me.optTrim1)
    Me.UiGroupBox3.Controls.Add(Me.Label7)
    Me.UiGroupBox3.Controls.Add(Me.lblAnno2)
    Me.UiGroupBox3.Controls.Add(Me.Label5)
    Me.UiGroupBox3.Controls.Add(Me.Label6)
    Me.UiGroupBox3.Controls.Add(Me.udTrimestre)
    Me.UiGroupBox3.GroupStyle = DevExpress.Utils.GroupStyle.Title
    Me.UiGroupBox3.Location = New System.Drawing.Point(93, 65)
    Me.UiGroupBox3.Name = "UiGroupBox3"
    Me.UiGroupBox3.Size = New System.Drawing.Size(449, 80)
    Me.UiGroupBox3.TabIndex = 3
    '
    'optTrim3
    '
    Me.optTrim3.AutoSize = True
    Me.optTrim3.Checked = True
    Me.optTrim3.Location = New System.Drawing.Point(326, 57)
    Me.optTrim3.Name = "optTrim3"
    Me.optTrim3.Size = New System.Drawing.Size(116, 17)
    Me.optTrim3.TabIndex = 14
    Me.optTrim3.TabStop = True
    Me.optTrim3.Text = "Trimestre completo"
    Me.optTrim3.UseVisualStyleBackColor = True
    '
    'optTrim2
    '
    Me.optTrim2.AutoSize = True
    Me.optTrim2.Location = New System.Drawing.Point(170, 57)
    Me.optTrim2.Name = "optTrim2"
    Me.optTrim2.Size = New System.Drawing.Size(150, 17)
    Me.optTrim2.TabIndex = 14
    Me.optTrim2.Text = "1° e 2° mese del trimestre"
    Me.optTrim2.UseVisualStyleBackColor = True
    '
    'optTrim1
    '
    Me.optTrim1.AutoSize = True
    Me.optTrim1.Location = New System.Drawing.Point(14, 57)
    Me.optTrim1.Name = "optTrim1"
    Me.optTrim1.Size = New System.Drawing.Size(150, 17)
    Me.optTrim1.TabIndex = 14
    Me.optTrim1.Text = "Solo 1° mese del trimestre"
    Me.optTrim1.UseVisualStyleBackColor = True
    '
    'Label7
    '
    Me.Label7.AutoSize = True
    Me.Label7.Location = New System.Drawing.Point(11, 41)
    Me.Label7.Name = "Label7"
    Me.Label7.Size = New System.Drawing.Size(354, 13)
    Me.Label7.TabIndex = 13
    Me.Label7.Text = "Le informazioni delle sezioni 1 e/o 3 sono da riferirsi a (Barrare la casella)"
    '
    'lblAnno2
    '
    Me.lblAnno2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.lblAnno2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.lblAnno2.Location = New System.Drawing.Point(160, 14)
    Me.lblAnno2.Name = "lblAnno2"
    Me.lblAnno2.Size = New System.Drawing.Size(43, 20)
    Me.lblAnno2.TabIndex = 12
    Me.lblAnno2.Text = "2023"
    Me.lblAnno2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'Label5
    '
    Me.Label5.AutoSize = True
    Me.Label5.Location = New System.Drawing.Point(118, 18)
    Me.Label5.Name = "Label5"
    Me.Label5.Size = New System.Drawing.Size(36, 13)
    Me.Label5.TabIndex = 11
    Me.Label5.Text = "Anno:"
    '
    'Label6
    '
    Me.Label6.AutoSize = True
    Me.Label6.Location = New System.Drawing.Point(5, 18)
    Me.Label6.Name = "Label6"
    Me.Label6.Size = New System.Drawing.Size(56, 13)
    Me.Label6.TabIndex = 10
    Me.Label6.Text = "Trimestre:"
    '
    'udTrimestre
    '
    Me.udTrimestre.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.udTrimestre.Enabled = False
    Me.udTrimestre.Items.Add("1")
    Me.udTrimestre.Items.Add("2")
    Me.udTrimestre.Items.Add("3")
    Me.udTrimestre.Items.Add("4")
    Me.udTrimestre.Location = New System.Drawing.Point(67, 16)
    Me.udTrimestre.Name = "udTrimestre"
    Me.udTrimestre.ReadOnly = True
    Me.udTrimestre.Size = New System.Drawing.Size(43, 21)
    Me.udTrimestre.TabIndex = 9
    Me.udTrimestre.Text = "1"
    Me.udTrimestre.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'optPeriodo2
    '
    Me.optPeriodo2.AutoSize = True
    Me.optPeriodo2.Location = New System.Drawing.Point(5, 81)
    Me.optPeriodo2.Name = "optPeriodo2"
    Me.optPeriodo2.Size = New System.Drawing.Size(78, 17)
    Me.optPeriodo2.TabIndex = 8
    Me.optPeriodo2.Text = "Trimestrale"
    Me.optPeriodo2.UseVisualStyleBackColor = True
    '
    'optPeriodo1
    '
    Me.optPeriodo1.AutoSize = True
    Me.optPeriodo1.Checked = True
    Me.optPeriodo1.Location = New System.Drawing.Point(5, 44)
    Me.optPeriodo1.Name = "optPeriodo1"
    Me.optPeriodo1.Size = New System.Drawing.Size(60, 17)
    Me.optPeriodo1.TabIndex = 7
    Me.optPeriodo1.TabStop = True
    Me.optPeriodo1.Text = "Mensile"
    Me.optPeriodo1.UseVisualStyleBackColor = True
    '
    'TabNavigationPage1
    '
    Me.TabNavigationPage1.Caption = "Bis"
    Me.TabNavigationPage1.Controls.Add(Me.grpBis)
    Me.TabNavigationPage1.Name = "TabNavigationPage1"
    Me.TabNavigationPage1.Size = New System.Drawing.Size(1070, 523)
    '
    'grpBis
    '
    Me.grpBis.Controls.Add(Me.GridControlBis)
    Me.grpBis.Controls.Add(Me.GroupControl9)
    Me.grpBis.Dock = System.Windows.Forms.DockStyle.Fill
    Me.grpBis.Location = New System.Drawing.Point(0, 0)
    Me.grpBis.Name = "grpBis"
    Me.grpBis.Size = New System.Drawing.Size(1070, 523)
    Me.grpBis.TabIndex = 0
    '
    'GridControlBis
    '
    Me.GridControlBis.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.GridControlBis.ContextMenuStrip = Me.ContextMenuStripGriglia
    Me.GridControlBis.Location = New System.Drawing.Point(5, 26)
    Me.GridControlBis.MainView = Me.GridViewBis
    Me.GridControlBis.MenuManager = Me.RibbonControl
    Me.GridControlBis.Name = "GridControlBis"
    Me.GridControlBis.Size = New System.Drawing.Size(1060, 422)
    Me.GridControlBis.TabIndex = 1
    Me.GridControlBis.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewBis})
    '
    'GridViewBis
    '
    Me.GridViewBis.GridControl = Me.GridControlBis
    Me.GridViewBis.Name = "GridViewBis"
    Me.GridViewBis.OptionsBehavior.Editable = False
    '
    'GroupControl9
    '
    Me.GroupControl9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.GroupControl9.Controls.Add(Me.lblControlloPIVA1)
    Me.GroupControl9.Controls.Add(Me.lblBisAmmontare)
    Me.GroupControl9.Controls.Add(Me.Label4)
    Me.GroupControl9.Controls.Add(Me.lblBisNR)
    Me.GroupControl9.Controls.Add(Me.Label11)
    Me.GroupControl9.Location = New System.Drawing.Point(5, 454)
    Me.GroupControl9.Name = "GroupControl9"
    Me.GroupControl9.Size = New System.Drawing.Size(1060, 64)
    Me.GroupControl9.TabIndex = 0
    Me.GroupControl9.Text = "Beni - Sezione 1"
    '
    'lblControlloPIVA1
    '
    Me.lblControlloPIVA1.AutoSize = True
    Me.lblControlloPIVA1.Location = New System.Drawing.Point(557, 38)
    Me.lblControlloPIVA1.Name = "lblControlloPIVA1"
    Me.lblControlloPIVA1.Size = New System.Drawing.Size(0, 13)
    Me.lblControlloPIVA1.TabIndex = 12
    '
    'lblBisAmmontare
    '
    Me.lblBisAmmontare.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.lblBisAmmontare.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.lblBisAmmontare.Location = New System.Drawing.Point(444, 34)
    Me.lblBisAmmontare.Name = "lblBisAmmontare"
    Me.lblBisAmmontare.Size = New System.Drawing.Size(107, 20)
    Me.lblBisAmmontare.TabIndex = 11
    Me.lblBisAmmontare.Text = "0"
    Me.lblBisAmmontare.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Label4
    '
    Me.Label4.AutoSize = True
    Me.Label4.Location = New System.Drawing.Point(284, 38)
    Me.Label4.Name = "Label4"
    Me.Label4.Size = New System.Drawing.Size(158, 13)
    Me.Label4.TabIndex = 10
    Me.Label4.Text = "Ammontare complessivo in euro"
    '
    'lblBisNR
    '
    Me.lblBisNR.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.lblBisNR.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.lblBisNR.Location = New System.Drawing.Point(165, 34)
    Me.lblBisNR.Name = "lblBisNR"
    Me.lblBisNR.Size = New System.Drawing.Size(107, 20)
    Me.lblBisNR.TabIndex = 9
    Me.lblBisNR.Text = "0"
    Me.lblBisNR.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Label11
    '
    Me.Label11.AutoSize = True
    Me.Label11.Location = New System.Drawing.Point(5, 38)
    Me.Label11.Name = "Label11"
    Me.Label11.Size = New System.Drawing.Size(109, 13)
    Me.Label11.TabIndex = 8
    Me.Label11.Text = "Totale righe dettaglio"
    '
    'TabNavigationPage2
    '
    Me.TabNavigationPage2.Caption = "Ter"
    Me.TabNavigationPage2.Controls.Add(Me.grpTer)
    Me.TabNavigationPage2.Name = "TabNavigationPage2"
    Me.TabNavigationPage2.Size = New System.Drawing.Size(1070, 523)
    '
    'grpTer
    '
    Me.grpTer.Controls.Add(Me.GridControlTer)
    Me.grpTer.Controls.Add(Me.GroupControl10)
    Me.grpTer.Dock = System.Windows.Forms.DockStyle.Fill
    Me.grpTer.Location = New System.Drawing.Point(0, 0)
    Me.grpTer.Name = "grpTer"
    Me.grpTer.Size = New System.Drawing.Size(1070, 523)
    Me.grpTer.TabIndex = 1
    '
    'GridControlTer
    '
    Me.GridControlTer.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.GridControlTer.ContextMenuStrip = Me.ContextMenuStripGriglia
    Me.GridControlTer.EmbeddedNavigator.ContextMenuStrip = Me.ContextMenuStripGriglia
    Me.GridControlTer.Location = New System.Drawing.Point(5, 26)
    Me.GridControlTer.MainView = Me.GridViewTer
    Me.GridControlTer.MenuManager = Me.RibbonControl
    Me.GridControlTer.Name = "GridControlTer"
    Me.GridControlTer.Size = New System.Drawing.Size(1060, 422)
    Me.GridControlTer.TabIndex = 2
    Me.GridControlTer.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewTer})
    '
    'GridViewTer
    '
    Me.GridViewTer.GridControl = Me.GridControlTer
    Me.GridViewTer.Name = "GridViewTer"
    Me.GridViewTer.OptionsBehavior.Editable = False
    '
    'GroupControl10
    '
    Me.GroupControl10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.GroupControl10.Controls.Add(Me.lblControlloPIVA2)
    Me.GroupControl10.Controls.Add(Me.lblTerAmmontare)
    Me.GroupControl10.Controls.Add(Me.Label15)
    Me.GroupControl10.Controls.Add(Me.lblTerNR)
    Me.GroupControl10.Controls.Add(Me.Label18)
    Me.GroupControl10.Location = New System.Drawing.Point(5, 454)
    Me.GroupControl10.Name = "GroupControl10"
    Me.GroupControl10.Size = New System.Drawing.Size(1060, 64)
    Me.GroupControl10.TabIndex = 1
    Me.GroupControl10.Text = "Beni - Sezione 2"
    '
    'lblControlloPIVA2
    '
    Me.lblControlloPIVA2.AutoSize = True
    Me.lblControlloPIVA2.Location = New System.Drawing.Point(557, 38)
    Me.lblControlloPIVA2.Name = "lblControlloPIVA2"
    Me.lblControlloPIVA2.Size = New System.Drawing.Size(0, 13)
    Me.lblControlloPIVA2.TabIndex = 13
    '
    'lblTerAmmontare
    '
    Me.lblTerAmmontare.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.lblTerAmmontare.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.lblTerAmmontare.Location = New System.Drawing.Point(444, 34)
    Me.lblTerAmmontare.Name = "lblTerAmmontare"
    Me.lblTerAmmontare.Size = New System.Drawing.Size(107, 20)
    Me.lblTerAmmontare.TabIndex = 11
    Me.lblTerAmmontare.Text = "0"
    Me.lblTerAmmontare.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Label15
    '
    Me.Label15.AutoSize = True
    Me.Label15.Location = New System.Drawing.Point(284, 38)
    Me.Label15.Name = "Label15"
    Me.Label15.Size = New System.Drawing.Size(158, 13)
    Me.Label15.TabIndex = 10
    Me.Label15.Text = "Ammontare complessivo in euro"
    '
    'lblTerNR
    '
    Me.lblTerNR.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.lblTerNR.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.lblTerNR.Location = New System.Drawing.Point(165, 34)
    Me.lblTerNR.Name = "lblTerNR"
    Me.lblTerNR.Size = New System.Drawing.Size(107, 20)
    Me.lblTerNR.TabIndex = 9
    Me.lblTerNR.Text = "0"
    Me.lblTerNR.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Label18
    '
    Me.Label18.AutoSize = True
    Me.Label18.Location = New System.Drawing.Point(5, 38)
    Me.Label18.Name = "Label18"
    Me.Label18.Size = New System.Drawing.Size(109, 13)
    Me.Label18.TabIndex = 8
    Me.Label18.Text = "Totale righe dettaglio"
    '
    'TabNavigationPage3
    '
    Me.TabNavigationPage3.Caption = "Quater"
    Me.TabNavigationPage3.Controls.Add(Me.grpQuater)
    Me.TabNavigationPage3.Name = "TabNavigationPage3"
    Me.TabNavigationPage3.Size = New System.Drawing.Size(1070, 523)
    '
    'grpQuater
    '
    Me.grpQuater.Controls.Add(Me.GridControlQuater)
    Me.grpQuater.Controls.Add(Me.GroupControl11)
    Me.grpQuater.Dock = System.Windows.Forms.DockStyle.Fill
    Me.grpQuater.Location = New System.Drawing.Point(0, 0)
    Me.grpQuater.Name = "grpQuater"
    Me.grpQuater.Size = New System.Drawing.Size(1070, 523)
    Me.grpQuater.TabIndex = 1
    '
    'GridControlQuater
    '
    Me.GridControlQuater.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.GridControlQuater.EmbeddedNavigator.ContextMenuStrip = Me.ContextMenuStripGriglia
    Me.GridControlQuater.Location = New System.Drawing.Point(5, 26)
    Me.GridControlQuater.MainView = Me.GridViewQuater
    Me.GridControlQuater.MenuManager = Me.RibbonControl
    Me.GridControlQuater.Name = "GridControlQuater"
    Me.GridControlQuater.Size = New System.Drawing.Size(1060, 422)
    Me.GridControlQuater.TabIndex = 2
    Me.GridControlQuater.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewQuater})
    '
    'GridViewQuater
    '
    Me.GridViewQuater.GridControl = Me.GridControlQuater
    Me.GridViewQuater.Name = "GridViewQuater"
    Me.GridViewQuater.OptionsBehavior.Editable = False
    '
    'GroupControl11
    '
    Me.GroupControl11.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.GroupControl11.Controls.Add(Me.lblControlloPIVA3)
    Me.GroupControl11.Controls.Add(Me.lblQuaterAmmontare)
    Me.GroupControl11.Controls.Add(Me.Label22)
    Me.GroupControl11.Controls.Add(Me.lblQuaterNR)
    Me.GroupControl11.Controls.Add(Me.Label26)
    Me.GroupControl11.Location = New System.Drawing.Point(5, 454)
    Me.GroupControl11.Name = "GroupControl11"
    Me.GroupControl11.Size = New System.Drawing.Size(1060, 64)
    Me.GroupControl11.TabIndex = 1
    Me.GroupControl11.Text = "Servizi - Sezione 3"
    '
    'lblControlloPIVA3
    '
    Me.lblControlloPIVA3.AutoSize = True
    Me.lblControlloPIVA3.Location = New System.Drawing.Point(557, 38)
    Me.lblControlloPIVA3.Name = "lblControlloPIVA3"
    Me.lblControlloPIVA3.Size = New System.Drawing.Size(0, 13)
    Me.lblControlloPIVA3.TabIndex = 12
    '
    'lblQuaterAmmontare
    '
    Me.lblQuaterAmmontare.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.lblQuaterAmmontare.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.lblQuaterAmmontare.Location = New System.Drawing.Point(444, 34)
    Me.lblQuaterAmmontare.Name = "lblQuaterAmmontare"
    Me.lblQuaterAmmontare.Size = New System.Drawing.Size(107, 20)
    Me.lblQuaterAmmontare.TabIndex = 11
    Me.lblQuaterAmmontare.Text = "0"
    Me.lblQuaterAmmontare.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Label22
    '
    Me.Label22.AutoSize = True
    Me.Label22.Location = New System.Drawing.Point(284, 38)
    Me.Label22.Name = "Label22"
    Me.Label22.Size = New System.Drawing.Size(158, 13)
    Me.Label22.TabIndex = 10
    Me.Label22.Text = "Ammontare complessivo in euro"
    '
    'lblQuaterNR
    '
    Me.lblQuaterNR.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.lblQuaterNR.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.lblQuaterNR.Location = New System.Drawing.Point(165, 34)
    Me.lblQuaterNR.Name = "lblQuaterNR"
    Me.lblQuaterNR.Size = New System.Drawing.Size(107, 20)
    Me.lblQuaterNR.TabIndex = 9
    Me.lblQuaterNR.Text = "0"
    Me.lblQuaterNR.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Label26
    '
    Me.Label26.AutoSize = True
    Me.Label26.Location = New System.Drawing.Point(5, 38)
    Me.Label26.Name = "Label26"
    Me.Label26.Size = New System.Drawing.Size(109, 13)
    Me.Label26.TabIndex = 8
    Me.Label26.Text = "Totale righe dettaglio"
    '
    'TabNavigationPage4
    '
    Me.TabNavigationPage4.Caption = "Quinquies"
    Me.TabNavigationPage4.Controls.Add(Me.grpQuiquies)
    Me.TabNavigationPage4.Name = "TabNavigationPage4"
    Me.TabNavigationPage4.Size = New System.Drawing.Size(1070, 523)
    '
    'grpQuiquies
    '
    Me.grpQuiquies.Controls.Add(Me.GridControlQuinquies)
    Me.grpQuiquies.Controls.Add(Me.GroupControl12)
    Me.grpQuiquies.Dock = System.Windows.Forms.DockStyle.Fill
    Me.grpQuiquies.Location = New System.Drawing.Point(0, 0)
    Me.grpQuiquies.Name = "grpQuiquies"
    Me.grpQuiquies.Size = New System.Drawing.Size(1070, 523)
    Me.grpQuiquies.TabIndex = 1
    '
    'GridControlQuinquies
    '
    Me.GridControlQuinquies.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.GridControlQuinquies.ContextMenuStrip = Me.ContextMenuStripGriglia
    Me.GridControlQuinquies.EmbeddedNavigator.ContextMenuStrip = Me.ContextMenuStripGriglia
    Me.GridControlQuinquies.Location = New System.Drawing.Point(5, 26)
    Me.GridControlQuinquies.MainView = Me.GridViewQuinquies
    Me.GridControlQuinquies.MenuManager = Me.RibbonControl
    Me.GridControlQuinquies.Name = "GridControlQuinquies"
    Me.GridControlQuinquies.Size = New System.Drawing.Size(1060, 422)
    Me.GridControlQuinquies.TabIndex = 2
    Me.GridControlQuinquies.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewQuinquies})
    '
    'GridViewQuinquies
    '
    Me.GridViewQuinquies.GridControl = Me.GridControlQuinquies
    Me.GridViewQuinquies.Name = "GridViewQuinquies"
    Me.GridViewQuinquies.OptionsBehavior.Editable = False
    '
    'GroupControl12
    '
    Me.GroupControl12.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.GroupControl12.Controls.Add(Me.lblControlloPIVA4)
    Me.GroupControl12.Controls.Add(Me.lblQuinquiesAmmontare)
    Me.GroupControl12.Controls.Add(Me.Label30)
    Me.GroupControl12.Controls.Add(Me.lblQuinquiesNR)
    Me.GroupControl12.Controls.Add(Me.Label33)
    Me.GroupControl12.Location = New System.Drawing.Point(5, 454)
    Me.GroupControl12.Name = "GroupControl12"
    Me.GroupControl12.Size = New System.Drawing.Size(1060, 64)
    Me.GroupControl12.TabIndex = 1
    Me.GroupControl12.Text = "Servizi - Sezione 4"
    '
    'lblControlloPIVA4
    '
    Me.lblControlloPIVA4.AutoSize = True
    Me.lblControlloPIVA4.Location = New System.Drawing.Point(557, 38)
    Me.lblControlloPIVA4.Name = "lblControlloPIVA4"
    Me.lblControlloPIVA4.Size = New System.Drawing.Size(0, 13)
    Me.lblControlloPIVA4.TabIndex = 12
    '
    'lblQuinquiesAmmontare
    '
    Me.lblQuinquiesAmmontare.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.lblQuinquiesAmmontare.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.lblQuinquiesAmmontare.Location = New System.Drawing.Point(444, 34)
    Me.lblQuinquiesAmmontare.Name = "lblQuinquiesAmmontare"
    Me.lblQuinquiesAmmontare.Size = New System.Drawing.Size(107, 20)
    Me.lblQuinquiesAmmontare.TabIndex = 11
    Me.lblQuinquiesAmmontare.Text = "0"
    Me.lblQuinquiesAmmontare.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Label30
    '
    Me.Label30.AutoSize = True
    Me.Label30.Location = New System.Drawing.Point(284, 38)
    Me.Label30.Name = "Label30"
    Me.Label30.Size = New System.Drawing.Size(158, 13)
    Me.Label30.TabIndex = 10
    Me.Label30.Text = "Ammontare complessivo in euro"
    '
    'lblQuinquiesNR
    '
    Me.lblQuinquiesNR.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.lblQuinquiesNR.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.lblQuinquiesNR.Location = New System.Drawing.Point(165, 34)
    Me.lblQuinquiesNR.Name = "lblQuinquiesNR"
    Me.lblQuinquiesNR.Size = New System.Drawing.Size(107, 20)
    Me.lblQuinquiesNR.TabIndex = 9
    Me.lblQuinquiesNR.Text = "0"
    Me.lblQuinquiesNR.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Label33
    '
    Me.Label33.AutoSize = True
    Me.Label33.Location = New System.Drawing.Point(5, 38)
    Me.Label33.Name = "Label33"
    Me.Label33.Size = New System.Drawing.Size(109, 13)
    Me.Label33.TabIndex = 8
    Me.Label33.Text = "Totale righe dettaglio"
    '
    'TabNavigationPage5
    '
    Me.TabNavigationPage5.Caption = "Sexsies"
    Me.TabNavigationPage5.Controls.Add(Me.grpSexsie)
    Me.TabNavigationPage5.Name = "TabNavigationPage5"
    Me.TabNavigationPage5.Size = New System.Drawing.Size(1070, 523)
    '
    'grpSexsie
    '
    Me.grpSexsie.Controls.Add(Me.GridControlSexsies)
    Me.grpSexsie.Controls.Add(Me.GroupControl13)
    Me.grpSexsie.Dock = System.Windows.Forms.DockStyle.Fill
    Me.grpSexsie.Location = New System.Drawing.Point(0, 0)
    Me.grpSexsie.Name = "grpSexsie"
    Me.grpSexsie.Size = New System.Drawing.Size(1070, 523)
    Me.grpSexsie.TabIndex = 1
    '
    'GridControlSexsies
    '
    Me.GridControlSexsies.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.GridControlSexsies.ContextMenuStrip = Me.ContextMenuStripGriglia
    Me.GridControlSexsies.EmbeddedNavigator.ContextMenuStrip = Me.ContextMenuStripGriglia
    Me.GridControlSexsies.Location = New System.Drawing.Point(5, 26)
    Me.GridControlSexsies.MainView = Me.GridViewSexsies
    Me.GridControlSexsies.MenuManager = Me.RibbonControl
    Me.GridControlSexsies.Name = "GridControlSexsies"
    Me.GridControlSexsies.Size = New System.Drawing.Size(1060, 422)
    Me.GridControlSexsies.TabIndex = 2
    Me.GridControlSexsies.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewSexsies})
    '
    'GridViewSexsies
    '
    Me.GridViewSexsies.GridControl = Me.GridControlSexsies
    Me.GridViewSexsies.Name = "GridViewSexsies"
    Me.GridViewSexsies.OptionsBehavior.Editable = False
    '
    'GroupControl13
    '
    Me.GroupControl13.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.GroupControl13.Controls.Add(Me.lblControlloPIVA5)
    Me.GroupControl13.Controls.Add(Me.lblSexsiesNR)
    Me.GroupControl13.Controls.Add(Me.Label28)
    Me.GroupControl13.Location = New System.Drawing.Point(5, 454)
    Me.GroupControl13.Name = "GroupControl13"
    Me.GroupControl13.Size = New System.Drawing.Size(1060, 64)
    Me.GroupControl13.TabIndex = 1
    Me.GroupControl13.Text = "Stock - Sezione 5"
    '
    'lblControlloPIVA5
    '
    Me.lblControlloPIVA5.AutoSize = True
    Me.lblControlloPIVA5.Location = New System.Drawing.Point(278, 38)
    Me.lblControlloPIVA5.Name = "lblControlloPIVA5"
    Me.lblControlloPIVA5.Size = New System.Drawing.Size(0, 13)
    Me.lblControlloPIVA5.TabIndex = 13
    '
    'lblSexsiesNR
    '
    Me.lblSexsiesNR.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.lblSexsiesNR.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.lblSexsiesNR.Location = New System.Drawing.Point(165, 34)
    Me.lblSexsiesNR.Name = "lblSexsiesNR"
    Me.lblSexsiesNR.Size = New System.Drawing.Size(107, 20)
    Me.lblSexsiesNR.TabIndex = 7
    Me.lblSexsiesNR.Text = "0"
    Me.lblSexsiesNR.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Label28
    '
    Me.Label28.AutoSize = True
    Me.Label28.Location = New System.Drawing.Point(5, 38)
    Me.Label28.Name = "Label28"
    Me.Label28.Size = New System.Drawing.Size(109, 13)
    Me.Label28.TabIndex = 6
    Me.Label28.Text = "Totale righe dettaglio"
    '
    'TimerErroreiClassi
    '
    Me.TimerErroreiClassi.Interval = 1000
    '
    'FolderBrowserDialogCartellaDestinazione
    '
    Me.FolderBrowserDialogCartellaDestinazione.Description = "Cartella destinazione file PDF"
    '
    'BarButtonItemStampaLista
    '
    Me.BarButtonItemStampaLista.Caption = "Stampa elenco"
    Me.BarButtonItemStampaLista.Enabled = False
    Me.BarButtonItemStampaLista.Id = 31
    Me.BarButtonItemStampaLista.ImageOptions.SvgImage = CType(resources.GetObject("BarButtonItem1.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
    Me.BarButtonItemStampaLista.Name = "BarButtonItemStampaLista"
    '
    'frmModello
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(1098, 775)
    Me.Controls.Add(Me.grpModello)
    Me.Controls.Add(Me.RibbonStatusBar)
    Me.Controls.Add(Me.RibbonControl)
    Me.IconOptions.Image = My.Resources.Resources.ZallaFenIntrastat
    Me.Name = "frmModello"
    Me.Ribbon = Me.RibbonControl
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.StatusBar = Me.RibbonStatusBar
    Me.Text = "Modello 2023"
    CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.pgbTempo, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.grpModello, System.ComponentModel.ISupportInitialize).EndInit()
    Me.grpModello.ResumeLayout(False)
    CType(Me.tabModello, System.ComponentModel.ISupportInitialize).EndInit()
    Me.tabModello.ResumeLayout(False)
    Me.ContextMenuStripGriglia.ResumeLayout(False)
    Me.TabNavigationPage0.ResumeLayout(False)
    CType(Me.GroupControl4, System.ComponentModel.ISupportInitialize).EndInit()
    Me.GroupControl4.ResumeLayout(False)
    CType(Me.grpStockSez5, System.ComponentModel.ISupportInitialize).EndInit()
    Me.grpStockSez5.ResumeLayout(False)
    Me.grpStockSez5.PerformLayout()
    CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
    Me.GroupControl2.ResumeLayout(False)
    Me.GroupControl2.PerformLayout()
    CType(Me.GroupControl7, System.ComponentModel.ISupportInitialize).EndInit()
    Me.GroupControl7.ResumeLayout(False)
    Me.GroupControl7.PerformLayout()
    CType(Me.GroupControl6, System.ComponentModel.ISupportInitialize).EndInit()
    Me.GroupControl6.ResumeLayout(False)
    Me.GroupControl6.PerformLayout()
    CType(Me.GroupControl5, System.ComponentModel.ISupportInitialize).EndInit()
    Me.GroupControl5.ResumeLayout(False)
    Me.GroupControl5.PerformLayout()
    CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).EndInit()
    Me.GroupControl3.ResumeLayout(False)
    Me.GroupControl3.PerformLayout()
    CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.GroupControl1.ResumeLayout(False)
    Me.GroupControl1.PerformLayout()
    CType(Me.cmbTipoCompilazione.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.chkCessazione.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.chkBarrareSeNoPrecMod.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.UiGroupBox12, System.ComponentModel.ISupportInitialize).EndInit()
    Me.UiGroupBox12.ResumeLayout(False)
    CType(Me.UiGroupBox4, System.ComponentModel.ISupportInitialize).EndInit()
    Me.UiGroupBox4.ResumeLayout(False)
    Me.UiGroupBox4.PerformLayout()
    CType(Me.UiGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
    Me.UiGroupBox2.ResumeLayout(False)
    Me.UiGroupBox2.PerformLayout()
    CType(Me.UiGroupBox3, System.ComponentModel.ISupportInitialize).EndInit()
    Me.UiGroupBox3.ResumeLayout(False)
    Me.UiGroupBox3.PerformLayout()
    Me.TabNavigationPage1.ResumeLayout(False)
    CType(Me.grpBis, System.ComponentModel.ISupportInitialize).EndInit()
    Me.grpBis.ResumeLayout(False)
    CType(Me.GridControlBis, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.GridViewBis, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.GroupControl9, System.ComponentModel.ISupportInitialize).EndInit()
    Me.GroupControl9.ResumeLayout(False)
    Me.GroupControl9.PerformLayout()
    Me.TabNavigationPage2.ResumeLayout(False)
    CType(Me.grpTer, System.ComponentModel.ISupportInitialize).EndInit()
    Me.grpTer.ResumeLayout(False)
    CType(Me.GridControlTer, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.GridViewTer, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.GroupControl10, System.ComponentModel.ISupportInitialize).EndInit()
    Me.GroupControl10.ResumeLayout(False)
    Me.GroupControl10.PerformLayout()
    Me.TabNavigationPage3.ResumeLayout(False)
    CType(Me.grpQuater, System.ComponentModel.ISupportInitialize).EndInit()
    Me.grpQuater.ResumeLayout(False)
    CType(Me.GridControlQuater, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.GridViewQuater, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.GroupControl11, System.ComponentModel.ISupportInitialize).EndInit()
    Me.GroupControl11.ResumeLayout(False)
    Me.GroupControl11.PerformLayout()
    Me.TabNavigationPage4.ResumeLayout(False)
    CType(Me.grpQuiquies, System.ComponentModel.ISupportInitialize).EndInit()
    Me.grpQuiquies.ResumeLayout(False)
    CType(Me.GridControlQuinquies, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.GridViewQuinquies, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.GroupControl12, System.ComponentModel.ISupportInitialize).EndInit()
    Me.GroupControl12.ResumeLayout(False)
    Me.GroupControl12.PerformLayout()
    Me.TabNavigationPage5.ResumeLayout(False)
    CType(Me.grpSexsie, System.ComponentModel.ISupportInitialize).EndInit()
    Me.grpSexsie.ResumeLayout(False)
    CType(Me.GridControlSexsies, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.GridViewSexsies, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.GroupControl13, System.ComponentModel.ISupportInitialize).EndInit()
    Me.GroupControl13.ResumeLayout(False)
    Me.GroupControl13.PerformLayout()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub

End Class
