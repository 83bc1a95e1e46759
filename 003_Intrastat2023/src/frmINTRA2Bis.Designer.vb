<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmINTRA2Bis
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

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form.
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmINTRA2Bis))
        Me.cmdOK = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdControlloVAT = New DevExpress.XtraEditors.SimpleButton()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.cmbTipoCompilazione = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtDato7 = New System.Windows.Forms.TextBox()
        Me.cmdHelp7 = New System.Windows.Forms.Button()
        Me.cmdHelp16 = New System.Windows.Forms.Button()
        Me.cmdHelp15 = New System.Windows.Forms.Button()
        Me.cmdHelp14 = New System.Windows.Forms.Button()
        Me.cmdHelp3 = New System.Windows.Forms.Button()
        Me.txtDenominazione = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtDato14 = New System.Windows.Forms.TextBox()
        Me.cmdHelp13 = New System.Windows.Forms.Button()
        Me.cmdHelp12 = New System.Windows.Forms.Button()
        Me.cmdHelp2 = New System.Windows.Forms.Button()
        Me.txtDato2 = New System.Windows.Forms.TextBox()
        Me.txtDato16 = New System.Windows.Forms.TextBox()
        Me.txtDato15 = New System.Windows.Forms.TextBox()
        Me.txtDato12 = New System.Windows.Forms.TextBox()
        Me.cmdHelp8 = New System.Windows.Forms.Button()
        Me.txtDato6 = New System.Windows.Forms.TextBox()
        Me.txtDato8 = New System.Windows.Forms.TextBox()
        Me.cmdHelp6 = New System.Windows.Forms.Button()
        Me.txtDato3 = New System.Windows.Forms.TextBox()
        Me.txtDato4 = New DevExpress.XtraEditors.TextEdit()
        Me.txtDato5 = New DevExpress.XtraEditors.TextEdit()
        Me.txtDato11 = New DevExpress.XtraEditors.TextEdit()
        Me.txtDato10 = New DevExpress.XtraEditors.TextEdit()
        Me.txtDato9 = New DevExpress.XtraEditors.TextEdit()
        Me.txtDato13 = New DevExpress.XtraEditors.TextEdit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.cmbTipoCompilazione.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDato4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDato5.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDato11.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDato10.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDato9.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDato13.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdOK
        '
        Me.cmdOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdOK.Location = New System.Drawing.Point(12, 463)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(93, 30)
        Me.cmdOK.TabIndex = 45
        Me.cmdOK.Text = "&Ok"
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(111, 463)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(93, 30)
        Me.cmdCancel.TabIndex = 46
        Me.cmdCancel.Text = "&Annulla"
        '
        'cmdControlloVAT
        '
        Me.cmdControlloVAT.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdControlloVAT.Location = New System.Drawing.Point(322, 100)
        Me.cmdControlloVAT.Name = "cmdControlloVAT"
        Me.cmdControlloVAT.Size = New System.Drawing.Size(151, 21)
        Me.cmdControlloVAT.TabIndex = 7
        Me.cmdControlloVAT.Text = "&Controllo Codice IVA"
        '
        'GroupControl1
        '
        Me.GroupControl1.Controls.Add(Me.cmbTipoCompilazione)
        Me.GroupControl1.Location = New System.Drawing.Point(12, 12)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(476, 54)
        Me.GroupControl1.TabIndex = 0
        Me.GroupControl1.Text = "Tipo compilazione modello"
        '
        'cmbTipoCompilazione
        '
        Me.cmbTipoCompilazione.Location = New System.Drawing.Point(5, 26)
        Me.cmbTipoCompilazione.Name = "cmbTipoCompilazione"
        Me.cmbTipoCompilazione.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbTipoCompilazione.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cmbTipoCompilazione.Size = New System.Drawing.Size(466, 20)
        Me.cmbTipoCompilazione.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(271, 209)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(14, 13)
        Me.Label4.TabIndex = 18
        Me.Label4.Text = "B"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(179, 209)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(14, 13)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "A"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtDato7
        '
        Me.txtDato7.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDato7.Location = New System.Drawing.Point(291, 205)
        Me.txtDato7.MaxLength = 1
        Me.txtDato7.Name = "txtDato7"
        Me.txtDato7.Size = New System.Drawing.Size(40, 21)
        Me.txtDato7.TabIndex = 19
        Me.txtDato7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmdHelp7
        '
        Me.cmdHelp7.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHelp7.Image = CType(resources.GetObject("cmdHelp7.Image"), System.Drawing.Image)
        Me.cmdHelp7.Location = New System.Drawing.Point(337, 205)
        Me.cmdHelp7.Name = "cmdHelp7"
        Me.cmdHelp7.Size = New System.Drawing.Size(20, 20)
        Me.cmdHelp7.TabIndex = 20
        Me.cmdHelp7.UseVisualStyleBackColor = False
        '
        'cmdHelp16
        '
        Me.cmdHelp16.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHelp16.Image = CType(resources.GetObject("cmdHelp16.Image"), System.Drawing.Image)
        Me.cmdHelp16.Location = New System.Drawing.Point(247, 439)
        Me.cmdHelp16.Name = "cmdHelp16"
        Me.cmdHelp16.Size = New System.Drawing.Size(20, 20)
        Me.cmdHelp16.TabIndex = 44
        Me.cmdHelp16.UseVisualStyleBackColor = False
        '
        'cmdHelp15
        '
        Me.cmdHelp15.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHelp15.Image = CType(resources.GetObject("cmdHelp15.Image"), System.Drawing.Image)
        Me.cmdHelp15.Location = New System.Drawing.Point(247, 413)
        Me.cmdHelp15.Name = "cmdHelp15"
        Me.cmdHelp15.Size = New System.Drawing.Size(20, 20)
        Me.cmdHelp15.TabIndex = 41
        Me.cmdHelp15.UseVisualStyleBackColor = False
        '
        'cmdHelp14
        '
        Me.cmdHelp14.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHelp14.Image = CType(resources.GetObject("cmdHelp14.Image"), System.Drawing.Image)
        Me.cmdHelp14.Location = New System.Drawing.Point(247, 387)
        Me.cmdHelp14.Name = "cmdHelp14"
        Me.cmdHelp14.Size = New System.Drawing.Size(20, 20)
        Me.cmdHelp14.TabIndex = 38
        Me.cmdHelp14.UseVisualStyleBackColor = False
        '
        'cmdHelp3
        '
        Me.cmdHelp3.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHelp3.Image = CType(resources.GetObject("cmdHelp3.Image"), System.Drawing.Image)
        Me.cmdHelp3.Location = New System.Drawing.Point(296, 101)
        Me.cmdHelp3.Name = "cmdHelp3"
        Me.cmdHelp3.Size = New System.Drawing.Size(20, 20)
        Me.cmdHelp3.TabIndex = 6
        Me.cmdHelp3.UseVisualStyleBackColor = False
        '
        'txtDenominazione
        '
        Me.txtDenominazione.BackColor = System.Drawing.SystemColors.Window
        Me.txtDenominazione.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDenominazione.Location = New System.Drawing.Point(198, 127)
        Me.txtDenominazione.MaxLength = 50
        Me.txtDenominazione.Name = "txtDenominazione"
        Me.txtDenominazione.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDenominazione.Size = New System.Drawing.Size(275, 21)
        Me.txtDenominazione.TabIndex = 9
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 442)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(181, 13)
        Me.Label2.TabIndex = 42
        Me.Label2.Text = "Provincia di destinazione della merce"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 182)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(179, 13)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Ammontare delle operazioni in valuta"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(12, 130)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(134, 13)
        Me.Label16.TabIndex = 8
        Me.Label16.Text = "Denominazione (opzionale)"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(12, 416)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(139, 13)
        Me.Label17.TabIndex = 39
        Me.Label17.Text = "Paese di origine della merce"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(12, 390)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(109, 13)
        Me.Label18.TabIndex = 36
        Me.Label18.Text = "Paese di provenienza"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(12, 338)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(116, 13)
        Me.Label19.TabIndex = 30
        Me.Label19.Text = "Condizioni di consegna"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(12, 312)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(116, 13)
        Me.Label20.TabIndex = 28
        Me.Label20.Text = "Valore statistico in euro"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(12, 286)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(104, 13)
        Me.Label21.TabIndex = 26
        Me.Label21.Text = "Unità supplementare"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(12, 260)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(65, 13)
        Me.Label22.TabIndex = 24
        Me.Label22.Text = "Massa netta"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(12, 235)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(125, 13)
        Me.Label23.TabIndex = 21
        Me.Label23.Text = "Nomenclatura combinata"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(12, 209)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(121, 13)
        Me.Label24.TabIndex = 14
        Me.Label24.Text = "Natura della transazione"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(12, 156)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(171, 13)
        Me.Label25.TabIndex = 10
        Me.Label25.Text = "Ammontare delle operazioni in euro"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(12, 104)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(110, 13)
        Me.Label26.TabIndex = 4
        Me.Label26.Text = "Fornitore - Codice IVA"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(12, 78)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(82, 13)
        Me.Label27.TabIndex = 1
        Me.Label27.Text = "Fornitore - Stato"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(12, 364)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(89, 13)
        Me.Label28.TabIndex = 33
        Me.Label28.Text = "Modo di trasporto"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtDato14
        '
        Me.txtDato14.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDato14.Location = New System.Drawing.Point(198, 387)
        Me.txtDato14.MaxLength = 2
        Me.txtDato14.Name = "txtDato14"
        Me.txtDato14.Size = New System.Drawing.Size(43, 21)
        Me.txtDato14.TabIndex = 37
        Me.txtDato14.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmdHelp13
        '
        Me.cmdHelp13.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHelp13.Image = CType(resources.GetObject("cmdHelp13.Image"), System.Drawing.Image)
        Me.cmdHelp13.Location = New System.Drawing.Point(247, 361)
        Me.cmdHelp13.Name = "cmdHelp13"
        Me.cmdHelp13.Size = New System.Drawing.Size(20, 20)
        Me.cmdHelp13.TabIndex = 35
        Me.cmdHelp13.UseVisualStyleBackColor = False
        '
        'cmdHelp12
        '
        Me.cmdHelp12.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHelp12.Image = CType(resources.GetObject("cmdHelp12.Image"), System.Drawing.Image)
        Me.cmdHelp12.Location = New System.Drawing.Point(237, 334)
        Me.cmdHelp12.Name = "cmdHelp12"
        Me.cmdHelp12.Size = New System.Drawing.Size(20, 20)
        Me.cmdHelp12.TabIndex = 32
        Me.cmdHelp12.UseVisualStyleBackColor = False
        '
        'cmdHelp2
        '
        Me.cmdHelp2.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHelp2.Image = CType(resources.GetObject("cmdHelp2.Image"), System.Drawing.Image)
        Me.cmdHelp2.Location = New System.Drawing.Point(237, 74)
        Me.cmdHelp2.Name = "cmdHelp2"
        Me.cmdHelp2.Size = New System.Drawing.Size(20, 20)
        Me.cmdHelp2.TabIndex = 3
        Me.cmdHelp2.UseVisualStyleBackColor = False
        '
        'txtDato2
        '
        Me.txtDato2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDato2.Location = New System.Drawing.Point(198, 75)
        Me.txtDato2.MaxLength = 2
        Me.txtDato2.Name = "txtDato2"
        Me.txtDato2.Size = New System.Drawing.Size(33, 21)
        Me.txtDato2.TabIndex = 2
        Me.txtDato2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDato16
        '
        Me.txtDato16.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDato16.Location = New System.Drawing.Point(198, 439)
        Me.txtDato16.MaxLength = 2
        Me.txtDato16.Name = "txtDato16"
        Me.txtDato16.Size = New System.Drawing.Size(43, 21)
        Me.txtDato16.TabIndex = 43
        Me.txtDato16.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDato15
        '
        Me.txtDato15.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDato15.Location = New System.Drawing.Point(198, 413)
        Me.txtDato15.MaxLength = 2
        Me.txtDato15.Name = "txtDato15"
        Me.txtDato15.Size = New System.Drawing.Size(43, 21)
        Me.txtDato15.TabIndex = 40
        Me.txtDato15.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDato12
        '
        Me.txtDato12.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDato12.Location = New System.Drawing.Point(198, 335)
        Me.txtDato12.MaxLength = 1
        Me.txtDato12.Name = "txtDato12"
        Me.txtDato12.Size = New System.Drawing.Size(33, 21)
        Me.txtDato12.TabIndex = 31
        Me.txtDato12.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmdHelp8
        '
        Me.cmdHelp8.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHelp8.Image = CType(resources.GetObject("cmdHelp8.Image"), System.Drawing.Image)
        Me.cmdHelp8.Location = New System.Drawing.Point(274, 231)
        Me.cmdHelp8.Name = "cmdHelp8"
        Me.cmdHelp8.Size = New System.Drawing.Size(20, 20)
        Me.cmdHelp8.TabIndex = 23
        Me.cmdHelp8.UseVisualStyleBackColor = False
        '
        'txtDato6
        '
        Me.txtDato6.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDato6.Location = New System.Drawing.Point(198, 205)
        Me.txtDato6.MaxLength = 1
        Me.txtDato6.Name = "txtDato6"
        Me.txtDato6.Size = New System.Drawing.Size(40, 21)
        Me.txtDato6.TabIndex = 16
        Me.txtDato6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDato8
        '
        Me.txtDato8.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDato8.Location = New System.Drawing.Point(198, 231)
        Me.txtDato8.MaxLength = 8
        Me.txtDato8.Name = "txtDato8"
        Me.txtDato8.Size = New System.Drawing.Size(70, 21)
        Me.txtDato8.TabIndex = 22
        Me.txtDato8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmdHelp6
        '
        Me.cmdHelp6.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHelp6.Image = CType(resources.GetObject("cmdHelp6.Image"), System.Drawing.Image)
        Me.cmdHelp6.Location = New System.Drawing.Point(244, 205)
        Me.cmdHelp6.Name = "cmdHelp6"
        Me.cmdHelp6.Size = New System.Drawing.Size(20, 20)
        Me.cmdHelp6.TabIndex = 17
        Me.cmdHelp6.UseVisualStyleBackColor = False
        '
        'txtDato3
        '
        Me.txtDato3.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDato3.Location = New System.Drawing.Point(198, 101)
        Me.txtDato3.MaxLength = 12
        Me.txtDato3.Name = "txtDato3"
        Me.txtDato3.Size = New System.Drawing.Size(92, 21)
        Me.txtDato3.TabIndex = 5
        Me.txtDato3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDato4
        '
        Me.txtDato4.EditValue = "0"
        Me.txtDato4.Location = New System.Drawing.Point(198, 154)
        Me.txtDato4.Name = "txtDato4"
        Me.txtDato4.Properties.Appearance.Options.UseTextOptions = True
        Me.txtDato4.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtDato4.Properties.MaskSettings.Set("MaskManagerType", GetType(DevExpress.Data.Mask.NumericMaskManager))
        Me.txtDato4.Properties.MaskSettings.Set("mask", "d")
        Me.txtDato4.Properties.MaxLength = 13
        Me.txtDato4.Size = New System.Drawing.Size(130, 20)
        Me.txtDato4.TabIndex = 11
        '
        'txtDato5
        '
        Me.txtDato5.EditValue = "0"
        Me.txtDato5.Enabled = False
        Me.txtDato5.Location = New System.Drawing.Point(198, 180)
        Me.txtDato5.Name = "txtDato5"
        Me.txtDato5.Properties.Appearance.Options.UseTextOptions = True
        Me.txtDato5.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtDato5.Properties.MaskSettings.Set("MaskManagerType", GetType(DevExpress.Data.Mask.NumericMaskManager))
        Me.txtDato5.Properties.MaskSettings.Set("mask", "d")
        Me.txtDato5.Properties.MaxLength = 13
        Me.txtDato5.Size = New System.Drawing.Size(130, 20)
        Me.txtDato5.TabIndex = 13
        '
        'txtDato11
        '
        Me.txtDato11.EditValue = "0"
        Me.txtDato11.Location = New System.Drawing.Point(198, 310)
        Me.txtDato11.Name = "txtDato11"
        Me.txtDato11.Properties.Appearance.Options.UseTextOptions = True
        Me.txtDato11.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtDato11.Properties.MaskSettings.Set("MaskManagerType", GetType(DevExpress.Data.Mask.NumericMaskManager))
        Me.txtDato11.Properties.MaskSettings.Set("mask", "d")
        Me.txtDato11.Properties.MaxLength = 10
        Me.txtDato11.Size = New System.Drawing.Size(100, 20)
        Me.txtDato11.TabIndex = 29
        '
        'txtDato10
        '
        Me.txtDato10.EditValue = "0"
        Me.txtDato10.Location = New System.Drawing.Point(198, 284)
        Me.txtDato10.Name = "txtDato10"
        Me.txtDato10.Properties.Appearance.Options.UseTextOptions = True
        Me.txtDato10.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtDato10.Properties.MaskSettings.Set("MaskManagerType", GetType(DevExpress.Data.Mask.NumericMaskManager))
        Me.txtDato10.Properties.MaskSettings.Set("mask", "d")
        Me.txtDato10.Properties.MaxLength = 10
        Me.txtDato10.Size = New System.Drawing.Size(100, 20)
        Me.txtDato10.TabIndex = 27
        '
        'txtDato9
        '
        Me.txtDato9.EditValue = "0"
        Me.txtDato9.Location = New System.Drawing.Point(198, 258)
        Me.txtDato9.Name = "txtDato9"
        Me.txtDato9.Properties.Appearance.Options.UseTextOptions = True
        Me.txtDato9.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtDato9.Properties.MaskSettings.Set("MaskManagerType", GetType(DevExpress.Data.Mask.NumericMaskManager))
        Me.txtDato9.Properties.MaskSettings.Set("mask", "d")
        Me.txtDato9.Properties.MaxLength = 10
        Me.txtDato9.Size = New System.Drawing.Size(100, 20)
        Me.txtDato9.TabIndex = 25
        '
        'txtDato13
        '
        Me.txtDato13.EditValue = "0"
        Me.txtDato13.Location = New System.Drawing.Point(198, 362)
        Me.txtDato13.Name = "txtDato13"
        Me.txtDato13.Properties.Appearance.Options.UseTextOptions = True
        Me.txtDato13.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtDato13.Properties.MaskSettings.Set("MaskManagerType", GetType(DevExpress.Data.Mask.NumericMaskManager))
        Me.txtDato13.Properties.MaskSettings.Set("mask", "d")
        Me.txtDato13.Properties.MaxLength = 1
        Me.txtDato13.Size = New System.Drawing.Size(40, 20)
        Me.txtDato13.TabIndex = 34
        '
        'frmINTRA2Bis
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(511, 505)
        Me.ControlBox = False
        Me.Controls.Add(Me.txtDato13)
        Me.Controls.Add(Me.txtDato11)
        Me.Controls.Add(Me.txtDato10)
        Me.Controls.Add(Me.txtDato9)
        Me.Controls.Add(Me.txtDato5)
        Me.Controls.Add(Me.txtDato4)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtDato7)
        Me.Controls.Add(Me.cmdHelp7)
        Me.Controls.Add(Me.cmdHelp16)
        Me.Controls.Add(Me.cmdHelp15)
        Me.Controls.Add(Me.cmdHelp14)
        Me.Controls.Add(Me.cmdHelp3)
        Me.Controls.Add(Me.txtDenominazione)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.txtDato14)
        Me.Controls.Add(Me.cmdHelp13)
        Me.Controls.Add(Me.cmdHelp12)
        Me.Controls.Add(Me.cmdHelp2)
        Me.Controls.Add(Me.txtDato2)
        Me.Controls.Add(Me.txtDato16)
        Me.Controls.Add(Me.txtDato15)
        Me.Controls.Add(Me.txtDato12)
        Me.Controls.Add(Me.cmdHelp8)
        Me.Controls.Add(Me.txtDato6)
        Me.Controls.Add(Me.txtDato8)
        Me.Controls.Add(Me.cmdHelp6)
        Me.Controls.Add(Me.txtDato3)
        Me.Controls.Add(Me.cmdControlloVAT)
        Me.Controls.Add(Me.GroupControl1)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.IconOptions.Image = My.Resources.Resources.ZallaFenIntrastat
        Me.Name = "frmINTRA2Bis"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Mod. INTRA-2 Bis"
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        CType(Me.cmbTipoCompilazione.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDato4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDato5.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDato11.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDato10.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDato9.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDato13.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents cmdOK As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdControlloVAT As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtDato7 As System.Windows.Forms.TextBox
    Friend WithEvents cmdHelp7 As System.Windows.Forms.Button
    Friend WithEvents cmdHelp16 As System.Windows.Forms.Button
    Friend WithEvents cmdHelp15 As System.Windows.Forms.Button
    Friend WithEvents cmdHelp14 As System.Windows.Forms.Button
    Friend WithEvents cmdHelp3 As System.Windows.Forms.Button
    Friend WithEvents txtDenominazione As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents txtDato14 As System.Windows.Forms.TextBox
    Friend WithEvents cmdHelp13 As System.Windows.Forms.Button
    Friend WithEvents cmdHelp12 As System.Windows.Forms.Button
    Friend WithEvents cmdHelp2 As System.Windows.Forms.Button
    Friend WithEvents txtDato2 As System.Windows.Forms.TextBox
    Friend WithEvents txtDato16 As System.Windows.Forms.TextBox
    Friend WithEvents txtDato15 As System.Windows.Forms.TextBox
    Friend WithEvents txtDato12 As System.Windows.Forms.TextBox
    Friend WithEvents cmdHelp8 As System.Windows.Forms.Button
    Friend WithEvents txtDato6 As System.Windows.Forms.TextBox
    Friend WithEvents txtDato8 As System.Windows.Forms.TextBox
    Friend WithEvents cmdHelp6 As System.Windows.Forms.Button
    Friend WithEvents txtDato3 As System.Windows.Forms.TextBox
    Friend WithEvents txtDato4 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtDato5 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtDato11 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtDato10 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtDato9 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtDato13 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cmbTipoCompilazione As DevExpress.XtraEditors.ComboBoxEdit
End Class
