<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInputAzienda
    Inherits DevExpress.XtraEditors.XtraForm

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmInputAzienda))
        Me.DataSetAziende = New System.Data.DataSet()
        Me.DataTableAnagrafiche = New System.Data.DataTable()
        Me.DataColumn1 = New System.Data.DataColumn()
        Me.DataColumn2 = New System.Data.DataColumn()
        Me.DataColumn5 = New System.Data.DataColumn()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.GridControlAziende = New DevExpress.XtraGrid.GridControl()
        Me.GridViewAziende = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colPartitaIVA = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDENOMINAZIONE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colCodiceAz = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.cmdEliminaAzienda = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdCreaNuova = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdGestioneIntrastat = New DevExpress.XtraEditors.SimpleButton()
        Me.txtImportCEE = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdTelematico = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdAnnulla = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdHelp = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdRiepilogoTrimetri = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdRiepilogoAnno = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.DataSetAziende, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataTableAnagrafiche, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.GridControlAziende, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewAziende, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataSetAziende
        '
        Me.DataSetAziende.DataSetName = "NewDataSet"
        Me.DataSetAziende.Tables.AddRange(New System.Data.DataTable() {Me.DataTableAnagrafiche})
        '
        'DataTableAnagrafiche
        '
        Me.DataTableAnagrafiche.Columns.AddRange(New System.Data.DataColumn() {Me.DataColumn1, Me.DataColumn2, Me.DataColumn5})
        Me.DataTableAnagrafiche.TableName = "Anagrafiche"
        '
        'DataColumn1
        '
        Me.DataColumn1.Caption = "Partita IVA"
        Me.DataColumn1.ColumnName = "PartitaIVA"
        Me.DataColumn1.MaxLength = 11
        '
        'DataColumn2
        '
        Me.DataColumn2.Caption = "Denominazione"
        Me.DataColumn2.ColumnName = "Denominazione"
        '
        'DataColumn5
        '
        Me.DataColumn5.Caption = "CodiceAz"
        Me.DataColumn5.ColumnName = "CodiceAz"
        Me.DataColumn5.MaxLength = 6
        '
        'GroupControl1
        '
        Me.GroupControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupControl1.Controls.Add(Me.GridControlAziende)
        Me.GroupControl1.Location = New System.Drawing.Point(12, 12)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(828, 264)
        Me.GroupControl1.TabIndex = 1
        Me.GroupControl1.Text = "Selezione Azienda Dichiarante"
        '
        'GridControlAziende
        '
        Me.GridControlAziende.DataMember = "Anagrafiche"
        Me.GridControlAziende.DataSource = Me.DataSetAziende
        Me.GridControlAziende.Location = New System.Drawing.Point(5, 26)
        Me.GridControlAziende.MainView = Me.GridViewAziende
        Me.GridControlAziende.Name = "GridControlAziende"
        Me.GridControlAziende.Size = New System.Drawing.Size(818, 233)
        Me.GridControlAziende.TabIndex = 0
        Me.GridControlAziende.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewAziende})
        '
        'GridViewAziende
        '
        Me.GridViewAziende.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colPartitaIVA, Me.colDENOMINAZIONE, Me.colCodiceAz})
        Me.GridViewAziende.GridControl = Me.GridControlAziende
        Me.GridViewAziende.Name = "GridViewAziende"
        Me.GridViewAziende.OptionsBehavior.Editable = False
        Me.GridViewAziende.OptionsView.ShowGroupPanel = False
        '
        'colPartitaIVA
        '
        Me.colPartitaIVA.FieldName = "PartitaIVA"
        Me.colPartitaIVA.Name = "colPartitaIVA"
        Me.colPartitaIVA.Visible = True
        Me.colPartitaIVA.VisibleIndex = 0
        '
        'colDENOMINAZIONE
        '
        Me.colDENOMINAZIONE.Caption = "Azienda"
        Me.colDENOMINAZIONE.FieldName = "Denominazione"
        Me.colDENOMINAZIONE.Name = "colDENOMINAZIONE"
        Me.colDENOMINAZIONE.Visible = True
        Me.colDENOMINAZIONE.VisibleIndex = 1
        Me.colDENOMINAZIONE.Width = 735
        '
        'colCodiceAz
        '
        Me.colCodiceAz.FieldName = "CodiceAz"
        Me.colCodiceAz.Name = "colCodiceAz"
        '
        'cmdEliminaAzienda
        '
        Me.cmdEliminaAzienda.ImageOptions.SvgImage = CType(resources.GetObject("cmdEliminaAzienda.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.cmdEliminaAzienda.Location = New System.Drawing.Point(199, 345)
        Me.cmdEliminaAzienda.Name = "cmdEliminaAzienda"
        Me.cmdEliminaAzienda.Size = New System.Drawing.Size(136, 48)
        Me.cmdEliminaAzienda.TabIndex = 2
        Me.cmdEliminaAzienda.Text = "&Elimina Azienda"
        '
        'cmdCreaNuova
        '
        Me.cmdCreaNuova.ImageOptions.SvgImage = CType(resources.GetObject("cmdCreaNuova.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.cmdCreaNuova.Location = New System.Drawing.Point(199, 291)
        Me.cmdCreaNuova.Name = "cmdCreaNuova"
        Me.cmdCreaNuova.Size = New System.Drawing.Size(136, 48)
        Me.cmdCreaNuova.TabIndex = 3
        Me.cmdCreaNuova.Text = "&Crea Nuova" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Azienda"
        '
        'cmdGestioneIntrastat
        '
        Me.cmdGestioneIntrastat.ImageOptions.SvgImage = CType(resources.GetObject("cmdGestioneIntrastat.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.cmdGestioneIntrastat.Location = New System.Drawing.Point(17, 291)
        Me.cmdGestioneIntrastat.Name = "cmdGestioneIntrastat"
        Me.cmdGestioneIntrastat.Size = New System.Drawing.Size(176, 48)
        Me.cmdGestioneIntrastat.TabIndex = 4
        Me.cmdGestioneIntrastat.Text = "&Gestione" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "INTRASTAT"
        '
        'txtImportCEE
        '
        Me.txtImportCEE.ImageOptions.SvgImage = CType(resources.GetObject("txtImportCEE.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.txtImportCEE.Location = New System.Drawing.Point(341, 291)
        Me.txtImportCEE.Name = "txtImportCEE"
        Me.txtImportCEE.Size = New System.Drawing.Size(159, 48)
        Me.txtImportCEE.TabIndex = 5
        Me.txtImportCEE.Text = "Importa dichiarazione" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "da File Telematico "
        '
        'cmdTelematico
        '
        Me.cmdTelematico.ImageOptions.Image = CType(resources.GetObject("cmdTelematico.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdTelematico.Location = New System.Drawing.Point(17, 345)
        Me.cmdTelematico.Name = "cmdTelematico"
        Me.cmdTelematico.Size = New System.Drawing.Size(176, 48)
        Me.cmdTelematico.TabIndex = 6
        Me.cmdTelematico.Text = "Crea File Telematico"
        '
        'cmdAnnulla
        '
        Me.cmdAnnulla.ImageOptions.SvgImage = CType(resources.GetObject("cmdAnnulla.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.cmdAnnulla.Location = New System.Drawing.Point(684, 345)
        Me.cmdAnnulla.Name = "cmdAnnulla"
        Me.cmdAnnulla.Size = New System.Drawing.Size(156, 48)
        Me.cmdAnnulla.TabIndex = 8
        Me.cmdAnnulla.Text = "&Esci"
        '
        'cmdHelp
        '
        Me.cmdHelp.ImageOptions.SvgImage = CType(resources.GetObject("cmdHelp.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.cmdHelp.Location = New System.Drawing.Point(684, 291)
        Me.cmdHelp.Name = "cmdHelp"
        Me.cmdHelp.Size = New System.Drawing.Size(156, 48)
        Me.cmdHelp.TabIndex = 7
        Me.cmdHelp.Text = "Help in linea"
        '
        'cmdRiepilogoTrimetri
        '
        Me.cmdRiepilogoTrimetri.ImageOptions.SvgImage = CType(resources.GetObject("cmdRiepilogoTrimetri.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.cmdRiepilogoTrimetri.Location = New System.Drawing.Point(506, 291)
        Me.cmdRiepilogoTrimetri.Name = "cmdRiepilogoTrimetri"
        Me.cmdRiepilogoTrimetri.Size = New System.Drawing.Size(172, 48)
        Me.cmdRiepilogoTrimetri.TabIndex = 9
        Me.cmdRiepilogoTrimetri.Text = "&Verifica periodicità"
        '
        'cmdRiepilogoAnno
        '
        Me.cmdRiepilogoAnno.ImageOptions.SvgImage = CType(resources.GetObject("cmdRiepilogoAnno.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.cmdRiepilogoAnno.Location = New System.Drawing.Point(506, 345)
        Me.cmdRiepilogoAnno.Name = "cmdRiepilogoAnno"
        Me.cmdRiepilogoAnno.Size = New System.Drawing.Size(172, 48)
        Me.cmdRiepilogoAnno.TabIndex = 9
        Me.cmdRiepilogoAnno.Text = "&Stampa riepilogo anno"
        '
        'frmInputAzienda
        '
        Me.AcceptButton = Me.cmdGestioneIntrastat
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(852, 405)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmdRiepilogoAnno)
        Me.Controls.Add(Me.cmdRiepilogoTrimetri)
        Me.Controls.Add(Me.cmdAnnulla)
        Me.Controls.Add(Me.cmdHelp)
        Me.Controls.Add(Me.txtImportCEE)
        Me.Controls.Add(Me.cmdTelematico)
        Me.Controls.Add(Me.cmdEliminaAzienda)
        Me.Controls.Add(Me.cmdCreaNuova)
        Me.Controls.Add(Me.cmdGestioneIntrastat)
        Me.Controls.Add(Me.GroupControl1)
        Me.IconOptions.Image = My.Resources.Resources.ZallaFenIntrastat
        Me.Name = "frmInputAzienda"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Intrastat 2023 - Selezione Azienda"
        CType(Me.DataSetAziende, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataTableAnagrafiche, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        CType(Me.GridControlAziende, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewAziende, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DataSetAziende As System.Data.DataSet
    Friend WithEvents DataTableAnagrafiche As System.Data.DataTable
    Friend WithEvents DataColumn1 As System.Data.DataColumn
    Friend WithEvents DataColumn2 As System.Data.DataColumn
    Friend WithEvents DataColumn5 As System.Data.DataColumn
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GridControlAziende As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewAziende As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colDENOMINAZIONE As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colCodiceAz As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents cmdEliminaAzienda As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdCreaNuova As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdGestioneIntrastat As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents txtImportCEE As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdTelematico As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdAnnulla As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdHelp As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdRiepilogoTrimetri As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdRiepilogoAnno As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents colPartitaIVA As DevExpress.XtraGrid.Columns.GridColumn

End Class
