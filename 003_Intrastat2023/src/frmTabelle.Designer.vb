<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTabelle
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
    'Può essere modificato in Progettazione Windows Form.  
    'Non modificarlo nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTabelle))
        Me.RibbonStatusBar = New DevExpress.XtraBars.Ribbon.RibbonStatusBar()
        Me.RibbonControlTabelleGeneriche = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.BarButtonItemSalva = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItemAnnulla = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItemElimina = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPageTabelleGeneriche = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroupSAE = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.grpTabelle = New DevExpress.XtraEditors.GroupControl()
        Me.GridControlTabelle = New DevExpress.XtraGrid.GridControl()
        Me.GridViewTabelle = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.lblID = New System.Windows.Forms.Label()
        Me.txtDato1 = New DevExpress.XtraEditors.MemoEdit()
        Me.txtDato0 = New DevExpress.XtraEditors.TextEdit()
        Me.txtDato2 = New DevExpress.XtraEditors.TextEdit()
        CType(Me.RibbonControlTabelleGeneriche, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpTabelle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpTabelle.SuspendLayout()
        CType(Me.GridControlTabelle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewTabelle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDato1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDato0.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDato2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonStatusBar
        '
        Me.RibbonStatusBar.Location = New System.Drawing.Point(0, 447)
        Me.RibbonStatusBar.Name = "RibbonStatusBar"
        Me.RibbonStatusBar.Ribbon = Me.RibbonControlTabelleGeneriche
        Me.RibbonStatusBar.Size = New System.Drawing.Size(518, 24)
        '
        'RibbonControlTabelleGeneriche
        '
        Me.RibbonControlTabelleGeneriche.AllowMinimizeRibbon = False
        Me.RibbonControlTabelleGeneriche.ExpandCollapseItem.Id = 0
        Me.RibbonControlTabelleGeneriche.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.RibbonControlTabelleGeneriche.ExpandCollapseItem, Me.BarButtonItemSalva, Me.BarButtonItemAnnulla, Me.BarButtonItemElimina})
        Me.RibbonControlTabelleGeneriche.Location = New System.Drawing.Point(0, 0)
        Me.RibbonControlTabelleGeneriche.MaxItemId = 5
        Me.RibbonControlTabelleGeneriche.Name = "RibbonControlTabelleGeneriche"
        Me.RibbonControlTabelleGeneriche.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPageTabelleGeneriche})
        Me.RibbonControlTabelleGeneriche.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonControlStyle.Office2019
        Me.RibbonControlTabelleGeneriche.ShowApplicationButton = DevExpress.Utils.DefaultBoolean.[False]
        Me.RibbonControlTabelleGeneriche.ShowExpandCollapseButton = DevExpress.Utils.DefaultBoolean.[False]
        Me.RibbonControlTabelleGeneriche.ShowPageHeadersMode = DevExpress.XtraBars.Ribbon.ShowPageHeadersMode.[Show]
        Me.RibbonControlTabelleGeneriche.Size = New System.Drawing.Size(518, 89)
        Me.RibbonControlTabelleGeneriche.StatusBar = Me.RibbonStatusBar
        '
        'BarButtonItemSalva
        '
        Me.BarButtonItemSalva.Caption = "Salva"
        Me.BarButtonItemSalva.Id = 1
        Me.BarButtonItemSalva.ImageOptions.SvgImage = CType(resources.GetObject("BarButtonItemSalva.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.BarButtonItemSalva.Name = "BarButtonItemSalva"
        '
        'BarButtonItemAnnulla
        '
        Me.BarButtonItemAnnulla.Caption = "Annulla"
        Me.BarButtonItemAnnulla.Id = 2
        Me.BarButtonItemAnnulla.ImageOptions.SvgImage = CType(resources.GetObject("BarButtonItemAnnulla.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.BarButtonItemAnnulla.Name = "BarButtonItemAnnulla"
        '
        'BarButtonItemElimina
        '
        Me.BarButtonItemElimina.Caption = "Elimina"
        Me.BarButtonItemElimina.Id = 3
        Me.BarButtonItemElimina.ImageOptions.SvgImage = CType(resources.GetObject("BarButtonItemElimina.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.BarButtonItemElimina.Name = "BarButtonItemElimina"
        '
        'RibbonPageTabelleGeneriche
        '
        Me.RibbonPageTabelleGeneriche.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroupSAE})
        Me.RibbonPageTabelleGeneriche.Name = "RibbonPageTabelleGeneriche"
        Me.RibbonPageTabelleGeneriche.Text = "Tabelle"
        '
        'RibbonPageGroupSAE
        '
        Me.RibbonPageGroupSAE.ItemLinks.Add(Me.BarButtonItemSalva)
        Me.RibbonPageGroupSAE.ItemLinks.Add(Me.BarButtonItemAnnulla)
        Me.RibbonPageGroupSAE.ItemLinks.Add(Me.BarButtonItemElimina)
        Me.RibbonPageGroupSAE.Name = "RibbonPageGroupSAE"
        '
        'grpTabelle
        '
        Me.grpTabelle.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpTabelle.Controls.Add(Me.GridControlTabelle)
        Me.grpTabelle.Controls.Add(Me.lblID)
        Me.grpTabelle.Controls.Add(Me.txtDato1)
        Me.grpTabelle.Controls.Add(Me.txtDato0)
        Me.grpTabelle.Controls.Add(Me.txtDato2)
        Me.grpTabelle.Location = New System.Drawing.Point(12, 95)
        Me.grpTabelle.Name = "grpTabelle"
        Me.grpTabelle.Size = New System.Drawing.Size(494, 346)
        Me.grpTabelle.TabIndex = 0
        '
        'GridControlTabelle
        '
        Me.GridControlTabelle.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GridControlTabelle.Location = New System.Drawing.Point(5, 115)
        Me.GridControlTabelle.MainView = Me.GridViewTabelle
        Me.GridControlTabelle.MenuManager = Me.RibbonControlTabelleGeneriche
        Me.GridControlTabelle.Name = "GridControlTabelle"
        Me.GridControlTabelle.Size = New System.Drawing.Size(475, 226)
        Me.GridControlTabelle.TabIndex = 4
        Me.GridControlTabelle.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewTabelle})
        '
        'GridViewTabelle
        '
        Me.GridViewTabelle.GridControl = Me.GridControlTabelle
        Me.GridViewTabelle.Name = "GridViewTabelle"
        Me.GridViewTabelle.OptionsBehavior.Editable = False
        Me.GridViewTabelle.OptionsView.ShowGroupPanel = False
        '
        'lblID
        '
        Me.lblID.AutoSize = True
        Me.lblID.Location = New System.Drawing.Point(341, 29)
        Me.lblID.Name = "lblID"
        Me.lblID.Size = New System.Drawing.Size(13, 13)
        Me.lblID.TabIndex = 2
        Me.lblID.Text = "0"
        Me.lblID.Visible = False
        '
        'txtDato1
        '
        Me.txtDato1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDato1.EditValue = ""
        Me.txtDato1.Location = New System.Drawing.Point(5, 52)
        Me.txtDato1.Name = "txtDato1"
        Me.txtDato1.Properties.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.txtDato1.Properties.Appearance.Options.UseFont = True
        Me.txtDato1.Properties.MaxLength = 30
        Me.txtDato1.Size = New System.Drawing.Size(476, 57)
        Me.txtDato1.TabIndex = 3
        '
        'txtDato0
        '
        Me.txtDato0.EditValue = ""
        Me.txtDato0.Location = New System.Drawing.Point(5, 26)
        Me.txtDato0.Name = "txtDato0"
        Me.txtDato0.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDato0.Properties.MaxLength = 8
        Me.txtDato0.Size = New System.Drawing.Size(162, 20)
        Me.txtDato0.TabIndex = 0
        '
        'txtDato2
        '
        Me.txtDato2.EditValue = ""
        Me.txtDato2.Location = New System.Drawing.Point(173, 26)
        Me.txtDato2.Name = "txtDato2"
        Me.txtDato2.Properties.Appearance.Options.UseTextOptions = True
        Me.txtDato2.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtDato2.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDato2.Properties.MaxLength = 8
        Me.txtDato2.Size = New System.Drawing.Size(162, 20)
        Me.txtDato2.TabIndex = 1
        Me.txtDato2.Visible = False
        '
        'frmTabelle
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(518, 471)
        Me.Controls.Add(Me.grpTabelle)
        Me.Controls.Add(Me.RibbonStatusBar)
        Me.Controls.Add(Me.RibbonControlTabelleGeneriche)
        Me.IconOptions.Image = My.Resources.Resources.ZallaFenIntrastat
        Me.MinimumSize = New System.Drawing.Size(374, 472)
        Me.Name = "frmTabelle"
        Me.Ribbon = Me.RibbonControlTabelleGeneriche
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.StatusBar = Me.RibbonStatusBar
        Me.Text = "frmTabelle"
        CType(Me.RibbonControlTabelleGeneriche, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpTabelle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpTabelle.ResumeLayout(False)
        Me.grpTabelle.PerformLayout()
        CType(Me.GridControlTabelle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewTabelle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDato1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDato0.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDato2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents RibbonControlTabelleGeneriche As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents BarButtonItemSalva As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItemAnnulla As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItemElimina As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageTabelleGeneriche As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroupSAE As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents grpTabelle As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lblID As System.Windows.Forms.Label
    Friend WithEvents txtDato1 As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents GridControlTabelle As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewTabelle As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents txtDato0 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtDato2 As DevExpress.XtraEditors.TextEdit
End Class
