<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmINTRA1Bis
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmINTRA1Bis))
        Me.cmdOK = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.cmbTipoCompilazione = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdHelp3 = New System.Windows.Forms.Button()
        Me.txtDenominazione = New System.Windows.Forms.TextBox()
        Me.cmdHelp2 = New System.Windows.Forms.Button()
        Me.txtDato2 = New System.Windows.Forms.TextBox()
        Me.txtDato3 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtDato4 = New DevExpress.XtraEditors.TextEdit()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmdHelp15 = New System.Windows.Forms.Button()
        Me.txtDato15 = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtDato6 = New System.Windows.Forms.TextBox()
        Me.cmdHelp6 = New System.Windows.Forms.Button()
        Me.cmdHelp14 = New System.Windows.Forms.Button()
        Me.cmdHelp13 = New System.Windows.Forms.Button()
        Me.cmdHelp12 = New System.Windows.Forms.Button()
        Me.cmdHelp11 = New System.Windows.Forms.Button()
        Me.txtDato14 = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtDato13 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtDato11 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cmdHelp7 = New System.Windows.Forms.Button()
        Me.txtDato5 = New System.Windows.Forms.TextBox()
        Me.txtDato7 = New System.Windows.Forms.TextBox()
        Me.cmdHelp5 = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtDato8 = New DevExpress.XtraEditors.TextEdit()
        Me.txtDato9 = New DevExpress.XtraEditors.TextEdit()
        Me.txtDato10 = New DevExpress.XtraEditors.TextEdit()
        Me.txtDato12 = New DevExpress.XtraEditors.TextEdit()
        Me.cmdControlloVAT = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.cmbTipoCompilazione.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDato4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDato8.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDato9.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDato10.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDato12.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdOK
        '
        Me.cmdOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdOK.Location = New System.Drawing.Point(12, 444)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(93, 30)
        Me.cmdOK.TabIndex = 43
        Me.cmdOK.Text = "&Ok"
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(111, 444)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(93, 30)
        Me.cmdCancel.TabIndex = 44
        Me.cmdCancel.Text = "&Annulla"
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
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(14, 130)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(134, 13)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Denominazione (opzionale)"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdHelp3
        '
        Me.cmdHelp3.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHelp3.Image = CType(resources.GetObject("cmdHelp3.Image"), System.Drawing.Image)
        Me.cmdHelp3.Location = New System.Drawing.Point(290, 101)
        Me.cmdHelp3.Name = "cmdHelp3"
        Me.cmdHelp3.Size = New System.Drawing.Size(20, 20)
        Me.cmdHelp3.TabIndex = 6
        Me.cmdHelp3.UseVisualStyleBackColor = False
        '
        'txtDenominazione
        '
        Me.txtDenominazione.BackColor = System.Drawing.SystemColors.Window
        Me.txtDenominazione.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDenominazione.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDenominazione.Location = New System.Drawing.Point(192, 127)
        Me.txtDenominazione.MaxLength = 50
        Me.txtDenominazione.Name = "txtDenominazione"
        Me.txtDenominazione.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDenominazione.Size = New System.Drawing.Size(275, 21)
        Me.txtDenominazione.TabIndex = 9
        '
        'cmdHelp2
        '
        Me.cmdHelp2.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHelp2.Image = CType(resources.GetObject("cmdHelp2.Image"), System.Drawing.Image)
        Me.cmdHelp2.Location = New System.Drawing.Point(231, 72)
        Me.cmdHelp2.Name = "cmdHelp2"
        Me.cmdHelp2.Size = New System.Drawing.Size(20, 20)
        Me.cmdHelp2.TabIndex = 3
        Me.cmdHelp2.UseVisualStyleBackColor = False
        '
        'txtDato2
        '
        Me.txtDato2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDato2.Location = New System.Drawing.Point(192, 72)
        Me.txtDato2.MaxLength = 2
        Me.txtDato2.Name = "txtDato2"
        Me.txtDato2.Size = New System.Drawing.Size(33, 21)
        Me.txtDato2.TabIndex = 2
        Me.txtDato2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDato3
        '
        Me.txtDato3.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDato3.Location = New System.Drawing.Point(192, 101)
        Me.txtDato3.MaxLength = 12
        Me.txtDato3.Name = "txtDato3"
        Me.txtDato3.Size = New System.Drawing.Size(92, 21)
        Me.txtDato3.TabIndex = 5
        Me.txtDato3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(14, 104)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(120, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Acquirente - Codice IVA"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(14, 75)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(92, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Acquirente - Stato"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtDato4
        '
        Me.txtDato4.EditValue = "0"
        Me.txtDato4.Location = New System.Drawing.Point(192, 154)
        Me.txtDato4.Name = "txtDato4"
        Me.txtDato4.Properties.Appearance.Options.UseTextOptions = True
        Me.txtDato4.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtDato4.Properties.MaskSettings.Set("MaskManagerType", GetType(DevExpress.Data.Mask.NumericMaskManager))
        Me.txtDato4.Properties.MaskSettings.Set("mask", "d")
        Me.txtDato4.Properties.MaxLength = 13
        Me.txtDato4.Size = New System.Drawing.Size(130, 20)
        Me.txtDato4.TabIndex = 11
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(14, 157)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(171, 13)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Ammontare delle operazioni in euro"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdHelp15
        '
        Me.cmdHelp15.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHelp15.Image = CType(resources.GetObject("cmdHelp15.Image"), System.Drawing.Image)
        Me.cmdHelp15.Location = New System.Drawing.Point(230, 413)
        Me.cmdHelp15.Name = "cmdHelp15"
        Me.cmdHelp15.Size = New System.Drawing.Size(20, 20)
        Me.cmdHelp15.TabIndex = 42
        Me.cmdHelp15.UseVisualStyleBackColor = False
        '
        'txtDato15
        '
        Me.txtDato15.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDato15.Location = New System.Drawing.Point(192, 413)
        Me.txtDato15.MaxLength = 2
        Me.txtDato15.Name = "txtDato15"
        Me.txtDato15.Size = New System.Drawing.Size(32, 21)
        Me.txtDato15.TabIndex = 41
        Me.txtDato15.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(14, 416)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(82, 13)
        Me.Label16.TabIndex = 40
        Me.Label16.Text = "Paese di origine"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(267, 185)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(17, 13)
        Me.Label15.TabIndex = 16
        Me.Label15.Text = "B:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(169, 185)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(17, 13)
        Me.Label14.TabIndex = 13
        Me.Label14.Text = "A:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtDato6
        '
        Me.txtDato6.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDato6.Location = New System.Drawing.Point(290, 181)
        Me.txtDato6.MaxLength = 1
        Me.txtDato6.Name = "txtDato6"
        Me.txtDato6.Size = New System.Drawing.Size(40, 21)
        Me.txtDato6.TabIndex = 17
        Me.txtDato6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmdHelp6
        '
        Me.cmdHelp6.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHelp6.Image = CType(resources.GetObject("cmdHelp6.Image"), System.Drawing.Image)
        Me.cmdHelp6.Location = New System.Drawing.Point(336, 181)
        Me.cmdHelp6.Name = "cmdHelp6"
        Me.cmdHelp6.Size = New System.Drawing.Size(20, 20)
        Me.cmdHelp6.TabIndex = 18
        Me.cmdHelp6.UseVisualStyleBackColor = False
        '
        'cmdHelp14
        '
        Me.cmdHelp14.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHelp14.Image = CType(resources.GetObject("cmdHelp14.Image"), System.Drawing.Image)
        Me.cmdHelp14.Location = New System.Drawing.Point(230, 387)
        Me.cmdHelp14.Name = "cmdHelp14"
        Me.cmdHelp14.Size = New System.Drawing.Size(20, 20)
        Me.cmdHelp14.TabIndex = 39
        Me.cmdHelp14.UseVisualStyleBackColor = False
        '
        'cmdHelp13
        '
        Me.cmdHelp13.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHelp13.Image = CType(resources.GetObject("cmdHelp13.Image"), System.Drawing.Image)
        Me.cmdHelp13.Location = New System.Drawing.Point(231, 363)
        Me.cmdHelp13.Name = "cmdHelp13"
        Me.cmdHelp13.Size = New System.Drawing.Size(20, 20)
        Me.cmdHelp13.TabIndex = 36
        Me.cmdHelp13.UseVisualStyleBackColor = False
        '
        'cmdHelp12
        '
        Me.cmdHelp12.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHelp12.Image = CType(resources.GetObject("cmdHelp12.Image"), System.Drawing.Image)
        Me.cmdHelp12.Location = New System.Drawing.Point(231, 336)
        Me.cmdHelp12.Name = "cmdHelp12"
        Me.cmdHelp12.Size = New System.Drawing.Size(20, 20)
        Me.cmdHelp12.TabIndex = 33
        Me.cmdHelp12.UseVisualStyleBackColor = False
        '
        'cmdHelp11
        '
        Me.cmdHelp11.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHelp11.Image = CType(resources.GetObject("cmdHelp11.Image"), System.Drawing.Image)
        Me.cmdHelp11.Location = New System.Drawing.Point(231, 310)
        Me.cmdHelp11.Name = "cmdHelp11"
        Me.cmdHelp11.Size = New System.Drawing.Size(20, 20)
        Me.cmdHelp11.TabIndex = 30
        Me.cmdHelp11.UseVisualStyleBackColor = False
        '
        'txtDato14
        '
        Me.txtDato14.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDato14.Location = New System.Drawing.Point(192, 387)
        Me.txtDato14.MaxLength = 2
        Me.txtDato14.Name = "txtDato14"
        Me.txtDato14.Size = New System.Drawing.Size(32, 21)
        Me.txtDato14.TabIndex = 38
        Me.txtDato14.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(14, 390)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(96, 13)
        Me.Label13.TabIndex = 37
        Me.Label13.Text = "Provincia di origine"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtDato13
        '
        Me.txtDato13.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDato13.Location = New System.Drawing.Point(192, 362)
        Me.txtDato13.MaxLength = 2
        Me.txtDato13.Name = "txtDato13"
        Me.txtDato13.Size = New System.Drawing.Size(33, 21)
        Me.txtDato13.TabIndex = 35
        Me.txtDato13.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(14, 365)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(110, 13)
        Me.Label12.TabIndex = 34
        Me.Label12.Text = "Paese di destinazione"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtDato11
        '
        Me.txtDato11.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDato11.Location = New System.Drawing.Point(192, 310)
        Me.txtDato11.MaxLength = 1
        Me.txtDato11.Name = "txtDato11"
        Me.txtDato11.Size = New System.Drawing.Size(33, 21)
        Me.txtDato11.TabIndex = 29
        Me.txtDato11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(14, 313)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(116, 13)
        Me.Label10.TabIndex = 28
        Me.Label10.Text = "Condizioni di consegna"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdHelp7
        '
        Me.cmdHelp7.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHelp7.Image = CType(resources.GetObject("cmdHelp7.Image"), System.Drawing.Image)
        Me.cmdHelp7.Location = New System.Drawing.Point(268, 207)
        Me.cmdHelp7.Name = "cmdHelp7"
        Me.cmdHelp7.Size = New System.Drawing.Size(20, 20)
        Me.cmdHelp7.TabIndex = 21
        Me.cmdHelp7.UseVisualStyleBackColor = False
        '
        'txtDato5
        '
        Me.txtDato5.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDato5.Location = New System.Drawing.Point(192, 180)
        Me.txtDato5.MaxLength = 1
        Me.txtDato5.Name = "txtDato5"
        Me.txtDato5.Size = New System.Drawing.Size(40, 21)
        Me.txtDato5.TabIndex = 14
        Me.txtDato5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDato7
        '
        Me.txtDato7.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDato7.Location = New System.Drawing.Point(192, 207)
        Me.txtDato7.MaxLength = 8
        Me.txtDato7.Name = "txtDato7"
        Me.txtDato7.Size = New System.Drawing.Size(70, 21)
        Me.txtDato7.TabIndex = 20
        Me.txtDato7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmdHelp5
        '
        Me.cmdHelp5.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHelp5.Image = CType(resources.GetObject("cmdHelp5.Image"), System.Drawing.Image)
        Me.cmdHelp5.Location = New System.Drawing.Point(238, 180)
        Me.cmdHelp5.Name = "cmdHelp5"
        Me.cmdHelp5.Size = New System.Drawing.Size(20, 20)
        Me.cmdHelp5.TabIndex = 15
        Me.cmdHelp5.UseVisualStyleBackColor = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(14, 287)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(116, 13)
        Me.Label9.TabIndex = 26
        Me.Label9.Text = "Valore statistico in euro"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(14, 261)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(104, 13)
        Me.Label8.TabIndex = 24
        Me.Label8.Text = "Unità supplementare"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(14, 235)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(65, 13)
        Me.Label7.TabIndex = 22
        Me.Label7.Text = "Massa netta"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(14, 210)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(125, 13)
        Me.Label6.TabIndex = 19
        Me.Label6.Text = "Nomenclatura combinata"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(14, 184)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(121, 13)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Natura della transazione"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(14, 340)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(89, 13)
        Me.Label11.TabIndex = 31
        Me.Label11.Text = "Modo di trasporto"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtDato8
        '
        Me.txtDato8.EditValue = "0"
        Me.txtDato8.Location = New System.Drawing.Point(192, 234)
        Me.txtDato8.Name = "txtDato8"
        Me.txtDato8.Properties.Appearance.Options.UseTextOptions = True
        Me.txtDato8.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtDato8.Properties.MaskSettings.Set("MaskManagerType", GetType(DevExpress.Data.Mask.NumericMaskManager))
        Me.txtDato8.Properties.MaskSettings.Set("mask", "d")
        Me.txtDato8.Properties.MaxLength = 10
        Me.txtDato8.Size = New System.Drawing.Size(100, 20)
        Me.txtDato8.TabIndex = 23
        '
        'txtDato9
        '
        Me.txtDato9.EditValue = "0"
        Me.txtDato9.Location = New System.Drawing.Point(192, 260)
        Me.txtDato9.Name = "txtDato9"
        Me.txtDato9.Properties.Appearance.Options.UseTextOptions = True
        Me.txtDato9.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtDato9.Properties.MaskSettings.Set("MaskManagerType", GetType(DevExpress.Data.Mask.NumericMaskManager))
        Me.txtDato9.Properties.MaskSettings.Set("mask", "d")
        Me.txtDato9.Properties.MaxLength = 10
        Me.txtDato9.Size = New System.Drawing.Size(100, 20)
        Me.txtDato9.TabIndex = 25
        '
        'txtDato10
        '
        Me.txtDato10.EditValue = "0"
        Me.txtDato10.Location = New System.Drawing.Point(192, 286)
        Me.txtDato10.Name = "txtDato10"
        Me.txtDato10.Properties.Appearance.Options.UseTextOptions = True
        Me.txtDato10.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtDato10.Properties.MaskSettings.Set("MaskManagerType", GetType(DevExpress.Data.Mask.NumericMaskManager))
        Me.txtDato10.Properties.MaskSettings.Set("mask", "d")
        Me.txtDato10.Properties.MaxLength = 10
        Me.txtDato10.Size = New System.Drawing.Size(100, 20)
        Me.txtDato10.TabIndex = 27
        '
        'txtDato12
        '
        Me.txtDato12.EditValue = "0"
        Me.txtDato12.Location = New System.Drawing.Point(192, 336)
        Me.txtDato12.Name = "txtDato12"
        Me.txtDato12.Properties.Appearance.Options.UseTextOptions = True
        Me.txtDato12.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtDato12.Properties.MaskSettings.Set("MaskManagerType", GetType(DevExpress.Data.Mask.NumericMaskManager))
        Me.txtDato12.Properties.MaskSettings.Set("mask", "d")
        Me.txtDato12.Properties.MaxLength = 1
        Me.txtDato12.Size = New System.Drawing.Size(32, 20)
        Me.txtDato12.TabIndex = 32
        '
        'cmdControlloVAT
        '
        Me.cmdControlloVAT.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdControlloVAT.Location = New System.Drawing.Point(316, 101)
        Me.cmdControlloVAT.Name = "cmdControlloVAT"
        Me.cmdControlloVAT.Size = New System.Drawing.Size(151, 21)
        Me.cmdControlloVAT.TabIndex = 7
        Me.cmdControlloVAT.Text = "&Controllo Codice IVA"
        '
        'frmINTRA1Bis
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(500, 486)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmdControlloVAT)
        Me.Controls.Add(Me.txtDato12)
        Me.Controls.Add(Me.txtDato10)
        Me.Controls.Add(Me.txtDato9)
        Me.Controls.Add(Me.txtDato8)
        Me.Controls.Add(Me.cmdHelp15)
        Me.Controls.Add(Me.txtDato15)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.txtDato6)
        Me.Controls.Add(Me.cmdHelp6)
        Me.Controls.Add(Me.cmdHelp14)
        Me.Controls.Add(Me.cmdHelp13)
        Me.Controls.Add(Me.cmdHelp12)
        Me.Controls.Add(Me.cmdHelp11)
        Me.Controls.Add(Me.txtDato14)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.txtDato13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.txtDato11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.cmdHelp7)
        Me.Controls.Add(Me.txtDato5)
        Me.Controls.Add(Me.txtDato7)
        Me.Controls.Add(Me.cmdHelp5)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtDato4)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmdHelp3)
        Me.Controls.Add(Me.txtDenominazione)
        Me.Controls.Add(Me.cmdHelp2)
        Me.Controls.Add(Me.txtDato2)
        Me.Controls.Add(Me.txtDato3)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.GroupControl1)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.IconOptions.Image = My.Resources.Resources.ZallaFenIntrastat
        Me.Name = "frmINTRA1Bis"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Mod. INTRA-1 BIS"
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        CType(Me.cmbTipoCompilazione.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDato4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDato8.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDato9.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDato10.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDato12.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdOK As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdHelp3 As System.Windows.Forms.Button
    Friend WithEvents txtDenominazione As System.Windows.Forms.TextBox
    Friend WithEvents cmdHelp2 As System.Windows.Forms.Button
    Friend WithEvents txtDato2 As System.Windows.Forms.TextBox
    Friend WithEvents txtDato3 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtDato4 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmdHelp15 As System.Windows.Forms.Button
    Friend WithEvents txtDato15 As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtDato6 As System.Windows.Forms.TextBox
    Friend WithEvents cmdHelp6 As System.Windows.Forms.Button
    Friend WithEvents cmdHelp14 As System.Windows.Forms.Button
    Friend WithEvents cmdHelp13 As System.Windows.Forms.Button
    Friend WithEvents cmdHelp12 As System.Windows.Forms.Button
    Friend WithEvents cmdHelp11 As System.Windows.Forms.Button
    Friend WithEvents txtDato14 As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtDato13 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtDato11 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cmdHelp7 As System.Windows.Forms.Button
    Friend WithEvents txtDato5 As System.Windows.Forms.TextBox
    Friend WithEvents txtDato7 As System.Windows.Forms.TextBox
    Friend WithEvents cmdHelp5 As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtDato8 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtDato9 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtDato10 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtDato12 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cmdControlloVAT As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmbTipoCompilazione As DevExpress.XtraEditors.ComboBoxEdit
End Class
