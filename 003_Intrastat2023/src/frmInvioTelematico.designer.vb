<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInvioTelematico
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmInvioTelematico))
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.udTrimestre = New System.Windows.Forms.DomainUpDown()
        Me.chkModelliInviati = New DevExpress.XtraEditors.CheckEdit()
        Me.cmdStampa = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdRichiamaModelli = New DevExpress.XtraEditors.SimpleButton()
        Me.cmbCodiceUA = New DevExpress.XtraScheduler.UI.ResourcesComboBoxControl()
        Me.lblCodiceUA = New System.Windows.Forms.Label()
        Me.lblPeriodo = New System.Windows.Forms.Label()
        Me.optPeriodo2 = New System.Windows.Forms.RadioButton()
        Me.optPeriodo1 = New System.Windows.Forms.RadioButton()
        Me.udMese = New System.Windows.Forms.DomainUpDown()
        Me.lblAnno1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.chkConDelegato = New DevExpress.XtraEditors.CheckEdit()
        Me.chkEntratel = New DevExpress.XtraEditors.CheckEdit()
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl()
        Me.txtData = New DevExpress.XtraEditors.TextEdit()
        Me.cmdCambioAzienda = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdTelematico = New DevExpress.XtraEditors.SimpleButton()
        Me.udProgressivo = New System.Windows.Forms.DomainUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtNRiferimento = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DataSetListaModelli = New System.Data.DataSet()
        Me.DataTableListaModelli = New System.Data.DataTable()
        Me.DataColumn1 = New System.Data.DataColumn()
        Me.DataColumn2 = New System.Data.DataColumn()
        Me.DataColumn3 = New System.Data.DataColumn()
        Me.DataColumn4 = New System.Data.DataColumn()
        Me.DataColumn5 = New System.Data.DataColumn()
        Me.DataColumn6 = New System.Data.DataColumn()
        Me.DataColumn7 = New System.Data.DataColumn()
        Me.DataColumn8 = New System.Data.DataColumn()
        Me.DataColumn9 = New System.Data.DataColumn()
        Me.FolderBrowserDialogFileTelematico = New System.Windows.Forms.FolderBrowserDialog()
        Me.GridControlListaModelli = New DevExpress.XtraGrid.GridControl()
        Me.GridViewListaModelli = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTM = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTipoModello = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colPIVA = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colAzienda = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colNdiRif = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDataGenerazioneFile = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colNProgressivoInvio = New DevExpress.XtraGrid.Columns.GridColumn()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.chkModelliInviati.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbCodiceUA.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkConDelegato.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkEntratel.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        CType(Me.txtData.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataSetListaModelli, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataTableListaModelli, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControlListaModelli, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewListaModelli, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupControl1
        '
        Me.GroupControl1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupControl1.Controls.Add(Me.udTrimestre)
        Me.GroupControl1.Controls.Add(Me.chkModelliInviati)
        Me.GroupControl1.Controls.Add(Me.cmdStampa)
        Me.GroupControl1.Controls.Add(Me.cmdRichiamaModelli)
        Me.GroupControl1.Controls.Add(Me.cmbCodiceUA)
        Me.GroupControl1.Controls.Add(Me.lblCodiceUA)
        Me.GroupControl1.Controls.Add(Me.lblPeriodo)
        Me.GroupControl1.Controls.Add(Me.optPeriodo2)
        Me.GroupControl1.Controls.Add(Me.optPeriodo1)
        Me.GroupControl1.Controls.Add(Me.udMese)
        Me.GroupControl1.Controls.Add(Me.lblAnno1)
        Me.GroupControl1.Controls.Add(Me.Label2)
        Me.GroupControl1.Controls.Add(Me.chkConDelegato)
        Me.GroupControl1.Controls.Add(Me.chkEntratel)
        Me.GroupControl1.Location = New System.Drawing.Point(12, 12)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(927, 103)
        Me.GroupControl1.TabIndex = 0
        Me.GroupControl1.Text = "Selezione Modelli"
        '
        'udTrimestre
        '
        Me.udTrimestre.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.udTrimestre.Items.Add("01")
        Me.udTrimestre.Items.Add("02")
        Me.udTrimestre.Items.Add("03")
        Me.udTrimestre.Items.Add("04")
        Me.udTrimestre.Location = New System.Drawing.Point(432, 26)
        Me.udTrimestre.Name = "udTrimestre"
        Me.udTrimestre.ReadOnly = True
        Me.udTrimestre.Size = New System.Drawing.Size(43, 21)
        Me.udTrimestre.TabIndex = 7
        Me.udTrimestre.Text = "01"
        Me.udTrimestre.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.udTrimestre.Visible = False
        '
        'chkModelliInviati
        '
        Me.chkModelliInviati.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkModelliInviati.Location = New System.Drawing.Point(630, 27)
        Me.chkModelliInviati.Name = "chkModelliInviati"
        Me.chkModelliInviati.Properties.Caption = "Elenca modelli inviati"
        Me.chkModelliInviati.Size = New System.Drawing.Size(187, 20)
        Me.chkModelliInviati.TabIndex = 10
        '
        'cmdStampa
        '
        Me.cmdStampa.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdStampa.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.cmdStampa.Appearance.Options.UseFont = True
        Me.cmdStampa.ImageOptions.SvgImage = CType(resources.GetObject("cmdStampa.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.cmdStampa.Location = New System.Drawing.Point(779, 53)
        Me.cmdStampa.Name = "cmdStampa"
        Me.cmdStampa.Size = New System.Drawing.Size(143, 37)
        Me.cmdStampa.TabIndex = 12
        Me.cmdStampa.Text = "Stampa elenco"
        '
        'cmdRichiamaModelli
        '
        Me.cmdRichiamaModelli.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdRichiamaModelli.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.cmdRichiamaModelli.Appearance.Options.UseFont = True
        Me.cmdRichiamaModelli.ImageOptions.SvgImage = CType(resources.GetObject("cmdRichiamaModelli.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.cmdRichiamaModelli.Location = New System.Drawing.Point(630, 53)
        Me.cmdRichiamaModelli.Name = "cmdRichiamaModelli"
        Me.cmdRichiamaModelli.Size = New System.Drawing.Size(143, 37)
        Me.cmdRichiamaModelli.TabIndex = 11
        Me.cmdRichiamaModelli.Text = "Aggiorna elenco"
        '
        'cmbCodiceUA
        '
        Me.cmbCodiceUA.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbCodiceUA.Location = New System.Drawing.Point(132, 53)
        Me.cmbCodiceUA.Name = "cmbCodiceUA"
        Me.cmbCodiceUA.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbCodiceUA.Size = New System.Drawing.Size(448, 20)
        Me.cmbCodiceUA.TabIndex = 3
        '
        'lblCodiceUA
        '
        Me.lblCodiceUA.AutoSize = True
        Me.lblCodiceUA.Location = New System.Drawing.Point(7, 56)
        Me.lblCodiceUA.Name = "lblCodiceUA"
        Me.lblCodiceUA.Size = New System.Drawing.Size(119, 13)
        Me.lblCodiceUA.TabIndex = 2
        Me.lblCodiceUA.Text = "Codice utente abilitato:"
        '
        'lblPeriodo
        '
        Me.lblPeriodo.AutoSize = True
        Me.lblPeriodo.Location = New System.Drawing.Point(229, 30)
        Me.lblPeriodo.Name = "lblPeriodo"
        Me.lblPeriodo.Size = New System.Drawing.Size(47, 13)
        Me.lblPeriodo.TabIndex = 4
        Me.lblPeriodo.Text = "Periodo:"
        '
        'optPeriodo2
        '
        Me.optPeriodo2.AutoSize = True
        Me.optPeriodo2.Location = New System.Drawing.Point(348, 28)
        Me.optPeriodo2.Name = "optPeriodo2"
        Me.optPeriodo2.Size = New System.Drawing.Size(78, 17)
        Me.optPeriodo2.TabIndex = 6
        Me.optPeriodo2.Text = "Trimestrale"
        Me.optPeriodo2.UseVisualStyleBackColor = True
        '
        'optPeriodo1
        '
        Me.optPeriodo1.AutoSize = True
        Me.optPeriodo1.Checked = True
        Me.optPeriodo1.Location = New System.Drawing.Point(282, 28)
        Me.optPeriodo1.Name = "optPeriodo1"
        Me.optPeriodo1.Size = New System.Drawing.Size(60, 17)
        Me.optPeriodo1.TabIndex = 5
        Me.optPeriodo1.TabStop = True
        Me.optPeriodo1.Text = "Mensile"
        Me.optPeriodo1.UseVisualStyleBackColor = True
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
        Me.udMese.Location = New System.Drawing.Point(432, 26)
        Me.udMese.Name = "udMese"
        Me.udMese.ReadOnly = True
        Me.udMese.Size = New System.Drawing.Size(43, 21)
        Me.udMese.TabIndex = 12
        Me.udMese.Text = "01"
        Me.udMese.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblAnno1
        '
        Me.lblAnno1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblAnno1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblAnno1.Location = New System.Drawing.Point(526, 24)
        Me.lblAnno1.Name = "lblAnno1"
        Me.lblAnno1.Size = New System.Drawing.Size(43, 20)
        Me.lblAnno1.TabIndex = 9
        Me.lblAnno1.Text = "2023"
        Me.lblAnno1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(484, 27)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(36, 13)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Anno:"
        '
        'chkConDelegato
        '
        Me.chkConDelegato.Location = New System.Drawing.Point(132, 27)
        Me.chkConDelegato.Name = "chkConDelegato"
        Me.chkConDelegato.Properties.Caption = "Con delegato"
        Me.chkConDelegato.Size = New System.Drawing.Size(92, 20)
        Me.chkConDelegato.TabIndex = 1
        '
        'chkEntratel
        '
        Me.chkEntratel.Location = New System.Drawing.Point(5, 27)
        Me.chkEntratel.Name = "chkEntratel"
        Me.chkEntratel.Properties.Caption = "Entratel/Fisconline"
        Me.chkEntratel.Size = New System.Drawing.Size(121, 20)
        Me.chkEntratel.TabIndex = 0
        '
        'GroupControl2
        '
        Me.GroupControl2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupControl2.Controls.Add(Me.txtData)
        Me.GroupControl2.Controls.Add(Me.cmdCambioAzienda)
        Me.GroupControl2.Controls.Add(Me.cmdTelematico)
        Me.GroupControl2.Controls.Add(Me.udProgressivo)
        Me.GroupControl2.Controls.Add(Me.Label3)
        Me.GroupControl2.Controls.Add(Me.txtNRiferimento)
        Me.GroupControl2.Controls.Add(Me.Label5)
        Me.GroupControl2.Controls.Add(Me.Label1)
        Me.GroupControl2.Location = New System.Drawing.Point(12, 434)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(927, 69)
        Me.GroupControl2.TabIndex = 2
        '
        'txtData
        '
        Me.txtData.Location = New System.Drawing.Point(313, 35)
        Me.txtData.Name = "txtData"
        Me.txtData.Properties.Appearance.Options.UseTextOptions = True
        Me.txtData.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtData.Properties.MaskSettings.Set("MaskManagerType", GetType(DevExpress.Data.Mask.SimpleMaskManager))
        Me.txtData.Properties.MaskSettings.Set("mask", "00/00/0000")
        Me.txtData.Properties.MaxLength = 10
        Me.txtData.Size = New System.Drawing.Size(110, 20)
        Me.txtData.TabIndex = 2
        '
        'cmdCambioAzienda
        '
        Me.cmdCambioAzienda.ImageOptions.SvgImage = CType(resources.GetObject("cmdCambioAzienda.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.cmdCambioAzienda.Location = New System.Drawing.Point(10, 26)
        Me.cmdCambioAzienda.Name = "cmdCambioAzienda"
        Me.cmdCambioAzienda.Size = New System.Drawing.Size(135, 37)
        Me.cmdCambioAzienda.TabIndex = 0
        Me.cmdCambioAzienda.Text = "Elenco Aziende"
        '
        'cmdTelematico
        '
        Me.cmdTelematico.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdTelematico.ImageOptions.Image = CType(resources.GetObject("cmdTelematico.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdTelematico.Location = New System.Drawing.Point(776, 26)
        Me.cmdTelematico.Name = "cmdTelematico"
        Me.cmdTelematico.Size = New System.Drawing.Size(146, 37)
        Me.cmdTelematico.TabIndex = 7
        Me.cmdTelematico.Text = "Crea File Telematico"
        '
        'udProgressivo
        '
        Me.udProgressivo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.udProgressivo.Items.Add("01")
        Me.udProgressivo.Items.Add("02")
        Me.udProgressivo.Items.Add("03")
        Me.udProgressivo.Items.Add("04")
        Me.udProgressivo.Items.Add("05")
        Me.udProgressivo.Items.Add("06")
        Me.udProgressivo.Items.Add("07")
        Me.udProgressivo.Items.Add("08")
        Me.udProgressivo.Items.Add("09")
        Me.udProgressivo.Items.Add("10")
        Me.udProgressivo.Items.Add("11")
        Me.udProgressivo.Items.Add("12")
        Me.udProgressivo.Items.Add("13")
        Me.udProgressivo.Items.Add("14")
        Me.udProgressivo.Items.Add("15")
        Me.udProgressivo.Items.Add("16")
        Me.udProgressivo.Items.Add("17")
        Me.udProgressivo.Items.Add("18")
        Me.udProgressivo.Items.Add("19")
        Me.udProgressivo.Items.Add("20")
        Me.udProgressivo.Items.Add("21")
        Me.udProgressivo.Items.Add("22")
        Me.udProgressivo.Items.Add("23")
        Me.udProgressivo.Items.Add("24")
        Me.udProgressivo.Items.Add("25")
        Me.udProgressivo.Items.Add("26")
        Me.udProgressivo.Items.Add("27")
        Me.udProgressivo.Items.Add("28")
        Me.udProgressivo.Items.Add("29")
        Me.udProgressivo.Items.Add("30")
        Me.udProgressivo.Items.Add("31")
        Me.udProgressivo.Items.Add("32")
        Me.udProgressivo.Items.Add("33")
        Me.udProgressivo.Items.Add("34")
        Me.udProgressivo.Items.Add("35")
        Me.udProgressivo.Items.Add("36")
        Me.udProgressivo.Items.Add("37")
        Me.udProgressivo.Items.Add("38")
        Me.udProgressivo.Items.Add("39")
        Me.udProgressivo.Items.Add("40")
        Me.udProgressivo.Items.Add("41")
        Me.udProgressivo.Items.Add("42")
        Me.udProgressivo.Items.Add("43")
        Me.udProgressivo.Items.Add("44")
        Me.udProgressivo.Items.Add("45")
        Me.udProgressivo.Items.Add("46")
        Me.udProgressivo.Items.Add("47")
        Me.udProgressivo.Items.Add("48")
        Me.udProgressivo.Items.Add("49")
        Me.udProgressivo.Items.Add("50")
        Me.udProgressivo.Items.Add("51")
        Me.udProgressivo.Items.Add("52")
        Me.udProgressivo.Items.Add("53")
        Me.udProgressivo.Items.Add("54")
        Me.udProgressivo.Items.Add("55")
        Me.udProgressivo.Items.Add("56")
        Me.udProgressivo.Items.Add("57")
        Me.udProgressivo.Items.Add("58")
        Me.udProgressivo.Items.Add("59")
        Me.udProgressivo.Items.Add("60")
        Me.udProgressivo.Items.Add("61")
        Me.udProgressivo.Items.Add("62")
        Me.udProgressivo.Items.Add("63")
        Me.udProgressivo.Items.Add("64")
        Me.udProgressivo.Items.Add("65")
        Me.udProgressivo.Items.Add("66")
        Me.udProgressivo.Items.Add("67")
        Me.udProgressivo.Items.Add("68")
        Me.udProgressivo.Items.Add("69")
        Me.udProgressivo.Items.Add("70")
        Me.udProgressivo.Items.Add("71")
        Me.udProgressivo.Items.Add("72")
        Me.udProgressivo.Items.Add("73")
        Me.udProgressivo.Items.Add("74")
        Me.udProgressivo.Items.Add("75")
        Me.udProgressivo.Items.Add("76")
        Me.udProgressivo.Items.Add("77")
        Me.udProgressivo.Items.Add("78")
        Me.udProgressivo.Items.Add("79")
        Me.udProgressivo.Items.Add("80")
        Me.udProgressivo.Items.Add("81")
        Me.udProgressivo.Items.Add("82")
        Me.udProgressivo.Items.Add("83")
        Me.udProgressivo.Items.Add("84")
        Me.udProgressivo.Items.Add("85")
        Me.udProgressivo.Items.Add("86")
        Me.udProgressivo.Items.Add("87")
        Me.udProgressivo.Items.Add("88")
        Me.udProgressivo.Items.Add("89")
        Me.udProgressivo.Items.Add("90")
        Me.udProgressivo.Items.Add("91")
        Me.udProgressivo.Items.Add("92")
        Me.udProgressivo.Items.Add("93")
        Me.udProgressivo.Items.Add("94")
        Me.udProgressivo.Items.Add("95")
        Me.udProgressivo.Items.Add("96")
        Me.udProgressivo.Items.Add("97")
        Me.udProgressivo.Items.Add("98")
        Me.udProgressivo.Items.Add("99")
        Me.udProgressivo.Location = New System.Drawing.Point(717, 36)
        Me.udProgressivo.Name = "udProgressivo"
        Me.udProgressivo.ReadOnly = True
        Me.udProgressivo.Size = New System.Drawing.Size(43, 21)
        Me.udProgressivo.TabIndex = 6
        Me.udProgressivo.Text = "01"
        Me.udProgressivo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(619, 38)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(92, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Progressivo invio:"
        '
        'txtNRiferimento
        '
        Me.txtNRiferimento.Location = New System.Drawing.Point(545, 35)
        Me.txtNRiferimento.Name = "txtNRiferimento"
        Me.txtNRiferimento.Size = New System.Drawing.Size(68, 21)
        Me.txtNRiferimento.TabIndex = 4
        Me.txtNRiferimento.Text = "0"
        Me.txtNRiferimento.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(429, 38)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(110, 13)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "N. di Rif. di partenza:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(195, 37)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(113, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Data generazione file:"
        '
        'DataSetListaModelli
        '
        Me.DataSetListaModelli.DataSetName = "DataSetListaModelli"
        Me.DataSetListaModelli.Tables.AddRange(New System.Data.DataTable() {Me.DataTableListaModelli})
        '
        'DataTableListaModelli
        '
        Me.DataTableListaModelli.Columns.AddRange(New System.Data.DataColumn() {Me.DataColumn1, Me.DataColumn2, Me.DataColumn3, Me.DataColumn4, Me.DataColumn5, Me.DataColumn6, Me.DataColumn7, Me.DataColumn8, Me.DataColumn9})
        Me.DataTableListaModelli.TableName = "ListaModelli"
        '
        'DataColumn1
        '
        Me.DataColumn1.ColumnName = "check"
        Me.DataColumn1.DataType = GetType(Boolean)
        '
        'DataColumn2
        '
        Me.DataColumn2.ColumnName = "ID"
        '
        'DataColumn3
        '
        Me.DataColumn3.ColumnName = "TM"
        '
        'DataColumn4
        '
        Me.DataColumn4.Caption = "Tipo Modello"
        Me.DataColumn4.ColumnName = "TipoModello"
        '
        'DataColumn5
        '
        Me.DataColumn5.Caption = "P. IVA"
        Me.DataColumn5.ColumnName = "PIVA"
        '
        'DataColumn6
        '
        Me.DataColumn6.ColumnName = "Azienda"
        '
        'DataColumn7
        '
        Me.DataColumn7.Caption = "N. di Rif."
        Me.DataColumn7.ColumnName = "NdiRif"
        '
        'DataColumn8
        '
        Me.DataColumn8.Caption = "Data Generazione File"
        Me.DataColumn8.ColumnName = "DataGenerazioneFile"
        '
        'DataColumn9
        '
        Me.DataColumn9.Caption = "N. Progressivo  Invio"
        Me.DataColumn9.ColumnName = "NProgressivoInvio"
        '
        'FolderBrowserDialogFileTelematico
        '
        Me.FolderBrowserDialogFileTelematico.Description = "Cartella destinazione file telematico"
        '
        'GridControlListaModelli
        '
        Me.GridControlListaModelli.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GridControlListaModelli.DataMember = "ListaModelli"
        Me.GridControlListaModelli.DataSource = Me.DataSetListaModelli
        Me.GridControlListaModelli.Location = New System.Drawing.Point(12, 121)
        Me.GridControlListaModelli.MainView = Me.GridViewListaModelli
        Me.GridControlListaModelli.Name = "GridControlListaModelli"
        Me.GridControlListaModelli.Size = New System.Drawing.Size(927, 307)
        Me.GridControlListaModelli.TabIndex = 1
        Me.GridControlListaModelli.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewListaModelli})
        '
        'GridViewListaModelli
        '
        Me.GridViewListaModelli.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colID, Me.colTM, Me.colTipoModello, Me.colPIVA, Me.colAzienda, Me.colNdiRif, Me.colDataGenerazioneFile, Me.colNProgressivoInvio})
        Me.GridViewListaModelli.GridControl = Me.GridControlListaModelli
        Me.GridViewListaModelli.Name = "GridViewListaModelli"
        Me.GridViewListaModelli.OptionsBehavior.Editable = False
        Me.GridViewListaModelli.OptionsSelection.CheckBoxSelectorField = "check"
        Me.GridViewListaModelli.OptionsSelection.MultiSelect = True
        Me.GridViewListaModelli.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
        '
        'colID
        '
        Me.colID.FieldName = "ID"
        Me.colID.Name = "colID"
        '
        'colTM
        '
        Me.colTM.FieldName = "TM"
        Me.colTM.Name = "colTM"
        '
        'colTipoModello
        '
        Me.colTipoModello.AppearanceHeader.Options.UseTextOptions = True
        Me.colTipoModello.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colTipoModello.FieldName = "TipoModello"
        Me.colTipoModello.Name = "colTipoModello"
        Me.colTipoModello.Visible = True
        Me.colTipoModello.VisibleIndex = 1
        Me.colTipoModello.Width = 113
        '
        'colPIVA
        '
        Me.colPIVA.AppearanceHeader.Options.UseTextOptions = True
        Me.colPIVA.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colPIVA.FieldName = "PIVA"
        Me.colPIVA.Name = "colPIVA"
        Me.colPIVA.Visible = True
        Me.colPIVA.VisibleIndex = 2
        Me.colPIVA.Width = 100
        '
        'colAzienda
        '
        Me.colAzienda.AppearanceHeader.Options.UseTextOptions = True
        Me.colAzienda.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colAzienda.FieldName = "Azienda"
        Me.colAzienda.Name = "colAzienda"
        Me.colAzienda.Visible = True
        Me.colAzienda.VisibleIndex = 3
        Me.colAzienda.Width = 300
        '
        'colNdiRif
        '
        Me.colNdiRif.AppearanceCell.Options.UseTextOptions = True
        Me.colNdiRif.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colNdiRif.AppearanceHeader.Options.UseTextOptions = True
        Me.colNdiRif.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colNdiRif.FieldName = "NdiRif"
        Me.colNdiRif.Name = "colNdiRif"
        Me.colNdiRif.Visible = True
        Me.colNdiRif.VisibleIndex = 4
        Me.colNdiRif.Width = 71
        '
        'colDataGenerazioneFile
        '
        Me.colDataGenerazioneFile.AppearanceCell.Options.UseTextOptions = True
        Me.colDataGenerazioneFile.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colDataGenerazioneFile.AppearanceHeader.Options.UseTextOptions = True
        Me.colDataGenerazioneFile.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colDataGenerazioneFile.FieldName = "DataGenerazioneFile"
        Me.colDataGenerazioneFile.Name = "colDataGenerazioneFile"
        Me.colDataGenerazioneFile.Visible = True
        Me.colDataGenerazioneFile.VisibleIndex = 5
        Me.colDataGenerazioneFile.Width = 118
        '
        'colNProgressivoInvio
        '
        Me.colNProgressivoInvio.AppearanceCell.Options.UseTextOptions = True
        Me.colNProgressivoInvio.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colNProgressivoInvio.AppearanceHeader.Options.UseTextOptions = True
        Me.colNProgressivoInvio.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colNProgressivoInvio.FieldName = "NProgressivoInvio"
        Me.colNProgressivoInvio.Name = "colNProgressivoInvio"
        Me.colNProgressivoInvio.Visible = True
        Me.colNProgressivoInvio.VisibleIndex = 6
        Me.colNProgressivoInvio.Width = 115
        '
        'frmInvioTelematico
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(951, 515)
        Me.Controls.Add(Me.GridControlListaModelli)
        Me.Controls.Add(Me.GroupControl2)
        Me.Controls.Add(Me.GroupControl1)
        Me.IconOptions.Image = My.Resources.Resources.ZallaFenIntrastat
        Me.MinimumSize = New System.Drawing.Size(953, 547)
        Me.Name = "frmInvioTelematico"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Invio telematico"
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.GroupControl1.PerformLayout()
        CType(Me.chkModelliInviati.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbCodiceUA.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkConDelegato.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkEntratel.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        Me.GroupControl2.PerformLayout()
        CType(Me.txtData.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataSetListaModelli, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataTableListaModelli, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControlListaModelli, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewListaModelli, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents chkConDelegato As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkEntratel As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents lblCodiceUA As System.Windows.Forms.Label
    Friend WithEvents lblPeriodo As System.Windows.Forms.Label
    Friend WithEvents optPeriodo2 As System.Windows.Forms.RadioButton
    Friend WithEvents optPeriodo1 As System.Windows.Forms.RadioButton
    Friend WithEvents udMese As System.Windows.Forms.DomainUpDown
    Friend WithEvents lblAnno1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chkModelliInviati As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents cmdStampa As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdRichiamaModelli As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmbCodiceUA As DevExpress.XtraScheduler.UI.ResourcesComboBoxControl
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents cmdCambioAzienda As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdTelematico As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents udProgressivo As System.Windows.Forms.DomainUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtNRiferimento As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DataSetListaModelli As System.Data.DataSet
    Friend WithEvents DataTableListaModelli As System.Data.DataTable
    Friend WithEvents FolderBrowserDialogFileTelematico As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents txtData As DevExpress.XtraEditors.TextEdit
    Friend WithEvents DataColumn1 As System.Data.DataColumn
    Friend WithEvents DataColumn2 As System.Data.DataColumn
    Friend WithEvents DataColumn3 As System.Data.DataColumn
    Friend WithEvents DataColumn4 As System.Data.DataColumn
    Friend WithEvents DataColumn5 As System.Data.DataColumn
    Friend WithEvents DataColumn6 As System.Data.DataColumn
    Friend WithEvents DataColumn7 As System.Data.DataColumn
    Friend WithEvents DataColumn8 As System.Data.DataColumn
    Friend WithEvents DataColumn9 As System.Data.DataColumn
    Friend WithEvents GridControlListaModelli As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewListaModelli As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTM As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTipoModello As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colPIVA As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colAzienda As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colNdiRif As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDataGenerazioneFile As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colNProgressivoInvio As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents udTrimestre As System.Windows.Forms.DomainUpDown
End Class
