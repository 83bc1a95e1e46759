<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRiepilogoTrimestri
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
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRiepilogoTrimestri))
        Me.GroupControlPeriodo = New DevExpress.XtraEditors.GroupControl()
        Me.cmdStampa = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdRiepilogoTrimetri = New DevExpress.XtraEditors.SimpleButton()
        Me.lblAnno1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.udMese = New DevExpress.XtraEditors.SpinEdit()
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl()
        Me.GridControlPeriodo = New DevExpress.XtraGrid.GridControl()
        Me.DataSetPeriodo = New System.Data.DataSet()
        Me.DataTablePeriodo = New System.Data.DataTable()
        Me.DataColumn1 = New System.Data.DataColumn()
        Me.DataColumn2 = New System.Data.DataColumn()
        Me.DataColumn3 = New System.Data.DataColumn()
        Me.DataColumn4 = New System.Data.DataColumn()
        Me.DataColumn5 = New System.Data.DataColumn()
        Me.GridViewPeriodo = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colTimestrePeriodo = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colIntra1Bis = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colIntra1Quater = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colIntra2Bis = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colIntra2Quater = New DevExpress.XtraGrid.Columns.GridColumn()
        CType(Me.GroupControlPeriodo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControlPeriodo.SuspendLayout()
        CType(Me.udMese.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        CType(Me.GridControlPeriodo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataSetPeriodo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataTablePeriodo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewPeriodo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupControlPeriodo
        '
        Me.GroupControlPeriodo.Controls.Add(Me.cmdStampa)
        Me.GroupControlPeriodo.Controls.Add(Me.cmdRiepilogoTrimetri)
        Me.GroupControlPeriodo.Controls.Add(Me.lblAnno1)
        Me.GroupControlPeriodo.Controls.Add(Me.Label2)
        Me.GroupControlPeriodo.Controls.Add(Me.Label1)
        Me.GroupControlPeriodo.Controls.Add(Me.udMese)
        Me.GroupControlPeriodo.Location = New System.Drawing.Point(12, 12)
        Me.GroupControlPeriodo.Name = "GroupControlPeriodo"
        Me.GroupControlPeriodo.Size = New System.Drawing.Size(683, 87)
        Me.GroupControlPeriodo.TabIndex = 0
        Me.GroupControlPeriodo.Text = "Periodo di consultazione"
        '
        'cmdStampa
        '
        Me.cmdStampa.ImageOptions.SvgImage = CType(resources.GetObject("cmdStampa.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.cmdStampa.Location = New System.Drawing.Point(320, 33)
        Me.cmdStampa.Name = "cmdStampa"
        Me.cmdStampa.Size = New System.Drawing.Size(103, 44)
        Me.cmdStampa.TabIndex = 5
        Me.cmdStampa.Text = "Stampa"
        '
        'cmdRiepilogoTrimetri
        '
        Me.cmdRiepilogoTrimetri.ImageOptions.SvgImage = CType(resources.GetObject("cmdRiepilogoTrimetri.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.cmdRiepilogoTrimetri.Location = New System.Drawing.Point(211, 33)
        Me.cmdRiepilogoTrimetri.Name = "cmdRiepilogoTrimetri"
        Me.cmdRiepilogoTrimetri.Size = New System.Drawing.Size(103, 44)
        Me.cmdRiepilogoTrimetri.TabIndex = 4
        Me.cmdRiepilogoTrimetri.Text = "Aggiorna"
        '
        'lblAnno1
        '
        Me.lblAnno1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblAnno1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblAnno1.Location = New System.Drawing.Point(162, 44)
        Me.lblAnno1.Name = "lblAnno1"
        Me.lblAnno1.Size = New System.Drawing.Size(43, 20)
        Me.lblAnno1.TabIndex = 3
        Me.lblAnno1.Text = "2023"
        Me.lblAnno1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(120, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(36, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Anno:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(18, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(36, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Mese:"
        '
        'udMese
        '
        Me.udMese.EditValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.udMese.Location = New System.Drawing.Point(60, 45)
        Me.udMese.Name = "udMese"
        Me.udMese.Properties.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.udMese.Properties.Appearance.Options.UseBackColor = True
        Me.udMese.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.udMese.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Buffered
        Me.udMese.Properties.MaxValue = New Decimal(New Integer() {12, 0, 0, 0})
        Me.udMese.Properties.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.udMese.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.udMese.Size = New System.Drawing.Size(54, 20)
        Me.udMese.TabIndex = 1
        '
        'GroupControl2
        '
        Me.GroupControl2.Controls.Add(Me.GridControlPeriodo)
        Me.GroupControl2.Location = New System.Drawing.Point(12, 105)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(683, 238)
        Me.GroupControl2.TabIndex = 1
        Me.GroupControl2.Text = "Importi periodi precedenti"
        '
        'GridControlPeriodo
        '
        Me.GridControlPeriodo.DataMember = "Periodo"
        Me.GridControlPeriodo.DataSource = Me.DataSetPeriodo
        Me.GridControlPeriodo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControlPeriodo.Location = New System.Drawing.Point(2, 23)
        Me.GridControlPeriodo.MainView = Me.GridViewPeriodo
        Me.GridControlPeriodo.Name = "GridControlPeriodo"
        Me.GridControlPeriodo.Size = New System.Drawing.Size(679, 213)
        Me.GridControlPeriodo.TabIndex = 0
        Me.GridControlPeriodo.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewPeriodo})
        '
        'DataSetPeriodo
        '
        Me.DataSetPeriodo.DataSetName = "NewDataSet"
        Me.DataSetPeriodo.Tables.AddRange(New System.Data.DataTable() {Me.DataTablePeriodo})
        '
        'DataTablePeriodo
        '
        Me.DataTablePeriodo.Columns.AddRange(New System.Data.DataColumn() {Me.DataColumn1, Me.DataColumn2, Me.DataColumn3, Me.DataColumn4, Me.DataColumn5})
        Me.DataTablePeriodo.TableName = "Periodo"
        '
        'DataColumn1
        '
        Me.DataColumn1.Caption = "Timestre periodo"
        Me.DataColumn1.ColumnName = "TimestrePeriodo"
        '
        'DataColumn2
        '
        Me.DataColumn2.Caption = "Intra 1 Bis - Cessioni Beni"
        Me.DataColumn2.ColumnName = "Intra1Bis"
        Me.DataColumn2.DataType = GetType(Decimal)
        '
        'DataColumn3
        '
        Me.DataColumn3.Caption = "Intra 1 Quater - Servizi Resi"
        Me.DataColumn3.ColumnName = "Intra1Quater"
        Me.DataColumn3.DataType = GetType(Decimal)
        '
        'DataColumn4
        '
        Me.DataColumn4.Caption = "Intra 2 Bis - Acqusito Beni"
        Me.DataColumn4.ColumnName = "Intra2Bis"
        Me.DataColumn4.DataType = GetType(Decimal)
        '
        'DataColumn5
        '
        Me.DataColumn5.Caption = "Intra 2 Quater - Acquisto Servizi"
        Me.DataColumn5.ColumnName = "Intra2Quater"
        Me.DataColumn5.DataType = GetType(Decimal)
        '
        'GridViewPeriodo
        '
        Me.GridViewPeriodo.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colTimestrePeriodo, Me.colIntra1Bis, Me.colIntra1Quater, Me.colIntra2Bis, Me.colIntra2Quater})
        Me.GridViewPeriodo.GridControl = Me.GridControlPeriodo
        Me.GridViewPeriodo.Name = "GridViewPeriodo"
        Me.GridViewPeriodo.OptionsView.ShowFooter = True
        '
        'colTimestrePeriodo
        '
        Me.colTimestrePeriodo.FieldName = "TimestrePeriodo"
        Me.colTimestrePeriodo.Name = "colTimestrePeriodo"
        Me.colTimestrePeriodo.Visible = True
        Me.colTimestrePeriodo.VisibleIndex = 0
        '
        'colIntra1Bis
        '
        Me.colIntra1Bis.FieldName = "Intra1Bis"
        Me.colIntra1Bis.Name = "colIntra1Bis"
        Me.colIntra1Bis.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "Intra1Bis", "{0:0.##}")})
        Me.colIntra1Bis.Visible = True
        Me.colIntra1Bis.VisibleIndex = 1
        '
        'colIntra1Quater
        '
        Me.colIntra1Quater.FieldName = "Intra1Quater"
        Me.colIntra1Quater.Name = "colIntra1Quater"
        Me.colIntra1Quater.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "Intra1Quater", "{0:0.##}")})
        Me.colIntra1Quater.Visible = True
        Me.colIntra1Quater.VisibleIndex = 2
        '
        'colIntra2Bis
        '
        Me.colIntra2Bis.FieldName = "Intra2Bis"
        Me.colIntra2Bis.Name = "colIntra2Bis"
        Me.colIntra2Bis.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "Intra2Bis", "{0:0.##}")})
        Me.colIntra2Bis.Visible = True
        Me.colIntra2Bis.VisibleIndex = 3
        '
        'colIntra2Quater
        '
        Me.colIntra2Quater.FieldName = "Intra2Quater"
        Me.colIntra2Quater.Name = "colIntra2Quater"
        Me.colIntra2Quater.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "Intra2Quater", "{0:0.##}")})
        Me.colIntra2Quater.Visible = True
        Me.colIntra2Quater.VisibleIndex = 4
        '
        'frmRiepilogoTrimestri
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(707, 355)
        Me.Controls.Add(Me.GroupControl2)
        Me.Controls.Add(Me.GroupControlPeriodo)
        Me.IconOptions.Image = Global.Intrastat2023.My.Resources.Resources.ZallaFenIntrastat
        Me.Name = "frmRiepilogoTrimetri"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Verifica periodicità"
        CType(Me.GroupControlPeriodo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControlPeriodo.ResumeLayout(False)
        Me.GroupControlPeriodo.PerformLayout()
        CType(Me.udMese.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        CType(Me.GridControlPeriodo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataSetPeriodo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataTablePeriodo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewPeriodo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupControlPeriodo As DevExpress.XtraEditors.GroupControl
    Friend WithEvents cmdStampa As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdRiepilogoTrimetri As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lblAnno1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents udMese As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GridControlPeriodo As DevExpress.XtraGrid.GridControl
    Friend WithEvents DataSetPeriodo As System.Data.DataSet
    Friend WithEvents DataTablePeriodo As System.Data.DataTable
    Friend WithEvents DataColumn1 As System.Data.DataColumn
    Friend WithEvents DataColumn2 As System.Data.DataColumn
    Friend WithEvents DataColumn3 As System.Data.DataColumn
    Friend WithEvents DataColumn4 As System.Data.DataColumn
    Friend WithEvents DataColumn5 As System.Data.DataColumn
    Friend WithEvents GridViewPeriodo As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colTimestrePeriodo As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colIntra1Bis As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colIntra1Quater As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colIntra2Bis As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colIntra2Quater As DevExpress.XtraGrid.Columns.GridColumn
End Class
