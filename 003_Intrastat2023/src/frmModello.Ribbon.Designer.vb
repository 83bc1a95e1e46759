Partial Class frmModello
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Friend WithEvents RibbonControl As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents RibbonPageModello As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroupModello As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents BarButtonItemCambiaModello As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItemSalva As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItemInviaFiile As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageTabelle As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroupTabelle As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonPage4 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup4 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents BarButtonItemStampa As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItemElimina As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItemVeriPeriodicità As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItemRigoIns As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItemRigoEdit As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItemRigoDel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItemControlloCodiciIVA As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItemTabellaStato As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItemTabellaNaturaA As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItemTabellaNaturaB As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItemTabellaCondConsegna As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItemTabellaModoStrasp As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItemTabellaCodiceServizio As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItemTabellaSezioneDoganale As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroupQuadro As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonPageGroupControlli As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents BarButtonItemTabellaProvincie As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItemTabellaAnagrafiche As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItemTabellaPaesiInt As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItemTabellaNomenclature As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItemInfo As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonIteAgg As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents grpModello As DevExpress.XtraEditors.GroupControl

    Friend WithEvents tabModello As DevExpress.XtraBars.Navigation.TabPane
    Friend WithEvents TabNavigationPage0 As DevExpress.XtraBars.Navigation.TabNavigationPage
    Friend WithEvents TabNavigationPage1 As DevExpress.XtraBars.Navigation.TabNavigationPage
    Friend WithEvents TabNavigationPage2 As DevExpress.XtraBars.Navigation.TabNavigationPage
    Friend WithEvents TabNavigationPage3 As DevExpress.XtraBars.Navigation.TabNavigationPage
    Friend WithEvents TabNavigationPage4 As DevExpress.XtraBars.Navigation.TabNavigationPage
    Friend WithEvents TabNavigationPage5 As DevExpress.XtraBars.Navigation.TabNavigationPage
    Friend WithEvents UiGroupBox4 As DevExpress.XtraEditors.GroupControl
End Class
