<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRiepilogoAnno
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
    'Non modificarla più nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRiepilogoAnno))
        Me.cmdStampa = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdRiepilogoTrimetri = New DevExpress.XtraEditors.SimpleButton()
        Me.chkAnnoPrec = New DevExpress.XtraEditors.CheckEdit()
        Me.DataSetPeriodo = New System.Data.DataSet()
        Me.DataTablePeriodo = New System.Data.DataTable()
        Me.DataColumn1 = New System.Data.DataColumn()
        Me.DataColumn2 = New System.Data.DataColumn()
        Me.DataColumn3 = New System.Data.DataColumn()
        Me.DataColumn4 = New System.Data.DataColumn()
        Me.DataColumn5 = New System.Data.DataColumn()
        Me.DataColumn6 = New System.Data.DataColumn()
        Me.DataColumn7 = New System.Data.DataColumn()
        Me.DataColumn8 = New System.Data.DataColumn()
        Me.DataColumn9 = New System.Data.DataColumn()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.GridControlPeriodo = New DevExpress.XtraGrid.GridControl()
        Me.GridViewPeriodo = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colPeriodo = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colIntra1Bis = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colIntra1Ter = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colIntra1Quater = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colIntra1Quinquies = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colIntra2Bis = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colIntra2Ter = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colIntra2Quater = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colIntra2Quinquies = New DevExpress.XtraGrid.Columns.GridColumn()
        CType(Me.chkAnnoPrec.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataSetPeriodo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataTablePeriodo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.GridControlPeriodo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewPeriodo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdStampa
        '
        Me.cmdStampa.ImageOptions.SvgImage = CType(resources.GetObject("cmdStampa.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.cmdStampa.Location = New System.Drawing.Point(121, 12)
        Me.cmdStampa.Name = "cmdStampa"
        Me.cmdStampa.Size = New System.Drawing.Size(103, 44)
        Me.cmdStampa.TabIndex = 7
        Me.cmdStampa.Text = "Stampa"
        '
        'cmdRiepilogoTrimetri
        '
        Me.cmdRiepilogoTrimetri.ImageOptions.SvgImage = CType(resources.GetObject("cmdRiepilogoTrimetri.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.cmdRiepilogoTrimetri.Location = New System.Drawing.Point(12, 12)
        Me.cmdRiepilogoTrimetri.Name = "cmdRiepilogoTrimetri"
        Me.cmdRiepilogoTrimetri.Size = New System.Drawing.Size(103, 44)
        Me.cmdRiepilogoTrimetri.TabIndex = 6
        Me.cmdRiepilogoTrimetri.Text = "Aggiorna"
        '
        'chkAnnoPrec
        '
        Me.chkAnnoPrec.Location = New System.Drawing.Point(230, 24)
        Me.chkAnnoPrec.Name = "chkAnnoPrec"
        Me.chkAnnoPrec.Properties.Caption = "Anno precedente"
        Me.chkAnnoPrec.Size = New System.Drawing.Size(123, 20)
        Me.chkAnnoPrec.TabIndex = 8
        '
        'DataSetPeriodo
        '
        Me.DataSetPeriodo.DataSetName = "NewDataSet"
        Me.DataSetPeriodo.Tables.AddRange(New System.Data.DataTable() {Me.DataTablePeriodo})
        '
        'DataTablePeriodo
        '
        Me.DataTablePeriodo.Columns.AddRange(New System.Data.DataColumn() {Me.DataColumn1, Me.DataColumn2, Me.DataColumn3, Me.DataColumn4, Me.DataColumn5, Me.DataColumn6, Me.DataColumn7, Me.DataColumn8, Me.DataColumn9})
        Me.DataTablePeriodo.TableName = "Periodo"
        '
        'DataColumn1
        '
        Me.DataColumn1.Caption = "Periodo"
        Me.DataColumn1.ColumnName = "Periodo"
        '
        'DataColumn2
        '
        Me.DataColumn2.Caption = "Intra 1 Bis"
        Me.DataColumn2.ColumnName = "Intra1Bis"
        Me.DataColumn2.DataType = GetType(Decimal)
        '
        'DataColumn3
        '
        Me.DataColumn3.Caption = "Intra 1 Ter"
        Me.DataColumn3.ColumnName = "Intra1Ter"
        Me.DataColumn3.DataType = GetType(Decimal)
        '
        'DataColumn4
        '
        Me.DataColumn4.Caption = "Intra 1 Quater"
        Me.DataColumn4.ColumnName = "Intra1Quater"
        Me.DataColumn4.DataType = GetType(Decimal)
        '
        'DataColumn5
        '
        Me.DataColumn5.Caption = "Intra 1 Quinquies"
        Me.DataColumn5.ColumnName = "Intra1Quinquies"
        Me.DataColumn5.DataType = GetType(Decimal)
        '
        'DataColumn6
        '
        Me.DataColumn6.Caption = "Intra 2 Bis"
        Me.DataColumn6.ColumnName = "Intra2Bis"
        Me.DataColumn6.DataType = GetType(Decimal)
        '
        'DataColumn7
        '
        Me.DataColumn7.Caption = "Intra 2 Ter"
        Me.DataColumn7.ColumnName = "Intra2Ter"
        Me.DataColumn7.DataType = GetType(Decimal)
        '
        'DataColumn8
        '
        Me.DataColumn8.Caption = "Intra 2 Quater"
        Me.DataColumn8.ColumnName = "Intra2Quater"
        Me.DataColumn8.DataType = GetType(Decimal)
        '
        'DataColumn9
        '
        Me.DataColumn9.Caption = "Intra 2 Quinquies"
        Me.DataColumn9.ColumnName = "Intra2Quinquies"
        Me.DataColumn9.DataType = GetType(Decimal)
        '
        'GroupControl1
        '
        Me.GroupControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.GroupControl1.Controls.Add(Me.GridControlPeriodo)
        Me.GroupControl1.Location = New System.Drawing.Point(12, 62)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(694, 269)
        Me.GroupControl1.TabIndex = 9
        Me.GroupControl1.Text = "Importi periodi"
        '
        'GridControlPeriodo
        '
        Me.GridControlPeriodo.DataMember = "Periodo"
        Me.GridControlPeriodo.DataSource = Me.DataSetPeriodo
        Me.GridControlPeriodo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControlPeriodo.Location = New System.Drawing.Point(2, 23)
        Me.GridControlPeriodo.MainView = Me.GridViewPeriodo
        Me.GridControlPeriodo.Name = "GridControlPeriodo"
        Me.GridControlPeriodo.Size = New System.Drawing.Size(690, 244)
        Me.GridControlPeriodo.TabIndex = 0
        Me.GridControlPeriodo.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewPeriodo})
        '
        'GridViewPeriodo
        '
        Me.GridViewPeriodo.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colPeriodo, Me.colIntra1Bis, Me.colIntra1Ter, Me.colIntra1Quater, Me.colIntra1Quinquies, Me.colIntra2Bis, Me.colIntra2Ter, Me.colIntra2Quater, Me.colIntra2Quinquies})
        Me.GridViewPeriodo.GridControl = Me.GridControlPeriodo
        Me.GridViewPeriodo.Name = "GridViewPeriodo"
        Me.GridViewPeriodo.OptionsView.ShowFooter = True
        '
        'colPeriodo
        '
        Me.colPeriodo.FieldName = "Periodo"
        Me.colPeriodo.Name = "colPeriodo"
        Me.colPeriodo.Visible = True
        Me.colPeriodo.VisibleIndex = 0
        '
        'colIntra1Bis
        '
        Me.colIntra1Bis.FieldName = "Intra1Bis"
        Me.colIntra1Bis.Name = "colIntra1Bis"
        Me.colIntra1Bis.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.[Sum], "Intra1Bis", "{0:0.##}")})
        Me.colIntra1Bis.Visible = True
        Me.colIntra1Bis.VisibleIndex = 1
        '
        'colIntra1Ter
        '
        Me.colIntra1Ter.FieldName = "Intra1Ter"
        Me.colIntra1Ter.Name = "colIntra1Ter"
        Me.colIntra1Ter.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.[Sum], "Intra1Ter", "{0:0.##}")})
        Me.colIntra1Ter.Visible = True
        Me.colIntra1Ter.VisibleIndex = 2
        '
        'colIntra1Quater
        '
        Me.colIntra1Quater.FieldName = "Intra1Quater"
        Me.colIntra1Quater.Name = "colIntra1Quater"
        Me.colIntra1Quater.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.[Sum], "Intra1Quater", "{0:0.##}")})
        Me.colIntra1Quater.Visible = True
        Me.colIntra1Quater.VisibleIndex = 3
        '
        'colIntra1Quinquies
        '
        Me.colIntra1Quinquies.FieldName = "Intra1Quinquies"
        Me.colIntra1Quinquies.Name = "colIntra1Quinquies"
        Me.colIntra1Quinquies.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.[Sum], "Intra1Quinquies", "{0:0.##}")})
        Me.colIntra1Quinquies.Visible = True
        Me.colIntra1Quinquies.VisibleIndex = 4
        '
        'colIntra2Bis
        '
        Me.colIntra2Bis.FieldName = "Intra2Bis"
        Me.colIntra2Bis.Name = "colIntra2Bis"
        Me.colIntra2Bis.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.[Sum], "Intra2Bis", "{0:0.##}")})
        Me.colIntra2Bis.Visible = True
        Me.colIntra2Bis.VisibleIndex = 5
        '
        'colIntra2Ter
        '
        Me.colIntra2Ter.FieldName = "Intra2Ter"
        Me.colIntra2Ter.Name = "colIntra2Ter"
        Me.colIntra2Ter.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.[Sum], "Intra2Ter", "{0:0.##}")})
        Me.colIntra2Ter.Visible = True
        Me.colIntra2Ter.VisibleIndex = 6
        '
        'colIntra2Quater
        '
        Me.colIntra2Quater.FieldName = "Intra2Quater"
        Me.colIntra2Quater.Name = "colIntra2Quater"
        Me.colIntra2Quater.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.[Sum], "Intra2Quater", "{0:0.##}")})
        Me.colIntra2Quater.Visible = True
        Me.colIntra2Quater.VisibleIndex = 7
        '
        'colIntra2Quinquies
        '
        Me.colIntra2Quinquies.FieldName = "Intra2Quinquies"
        Me.colIntra2Quinquies.Name = "colIntra2Quinquies"
        Me.colIntra2Quinquies.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.[Sum], "Intra2Quinquies", "{0:0.##}")})
        Me.colIntra2Quinquies.Visible = True
        Me.colIntra2Quinquies.VisibleIndex = 8
        '
        'frmRiepilogoAnno
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(718, 343)
        Me.Controls.Add(Me.GroupControl1)
        Me.Controls.Add(Me.chkAnnoPrec)
        Me.Controls.Add(Me.cmdStampa)
        Me.Controls.Add(Me.cmdRiepilogoTrimetri)
        Me.IconOptions.Image = My.Resources.Resources.ZallaFenIntrastat
        Me.Name = "frmRiepilogoAnno"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Riepilogo anno 2023: "
        CType(Me.chkAnnoPrec.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataSetPeriodo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataTablePeriodo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        CType(Me.GridControlPeriodo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewPeriodo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdStampa As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdRiepilogoTrimetri As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents chkAnnoPrec As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents DataSetPeriodo As DataSet
    Friend WithEvents DataTablePeriodo As DataTable
    Friend WithEvents DataColumn1 As DataColumn
    Friend WithEvents DataColumn2 As DataColumn
    Friend WithEvents DataColumn3 As DataColumn
    Friend WithEvents DataColumn4 As DataColumn
    Friend WithEvents DataColumn5 As DataColumn
    Friend WithEvents DataColumn6 As DataColumn
    Friend WithEvents DataColumn7 As DataColumn
    Friend WithEvents DataColumn8 As DataColumn
    Friend WithEvents DataColumn9 As DataColumn
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GridControlPeriodo As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewPeriodo As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colPeriodo As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colIntra1Bis As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colIntra1Ter As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colIntra1Quater As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colIntra1Quinquies As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colIntra2Bis As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colIntra2Ter As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colIntra2Quater As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colIntra2Quinquies As DevExpress.XtraGrid.Columns.GridColumn
End Class
