<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmINTRA1Quater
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
    'Non modificarla con l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmINTRA1Quater))
        Me.cmdOK = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdHelp3 = New System.Windows.Forms.Button()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtDenominazione = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cmdHelp10 = New System.Windows.Forms.Button()
        Me.cmdHelp7 = New System.Windows.Forms.Button()
        Me.txtDato10 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtDato7 = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtDato5 = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.cmdHelp2 = New System.Windows.Forms.Button()
        Me.txtDato2 = New System.Windows.Forms.TextBox()
        Me.txtDato3 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmdControlloVAT = New DevExpress.XtraEditors.SimpleButton()
        Me.txtDato4 = New DevExpress.XtraEditors.TextEdit()
        Me.dtpDato6 = New DevExpress.XtraEditors.TextEdit()
        Me.cmbDato8 = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.cmbDato9 = New DevExpress.XtraEditors.ComboBoxEdit()
        CType(Me.txtDato4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtpDato6.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbDato8.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbDato9.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdOK
        '
        Me.cmdOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdOK.Location = New System.Drawing.Point(12, 274)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(93, 30)
        Me.cmdOK.TabIndex = 25
        Me.cmdOK.Text = "&Ok"
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(111, 274)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(93, 30)
        Me.cmdCancel.TabIndex = 26
        Me.cmdCancel.Text = "&Annulla"
        '
        'cmdHelp3
        '
        Me.cmdHelp3.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHelp3.Image = CType(resources.GetObject("cmdHelp3.Image"), System.Drawing.Image)
        Me.cmdHelp3.Location = New System.Drawing.Point(287, 32)
        Me.cmdHelp3.Name = "cmdHelp3"
        Me.cmdHelp3.Size = New System.Drawing.Size(20, 20)
        Me.cmdHelp3.TabIndex = 5
        Me.cmdHelp3.UseVisualStyleBackColor = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(12, 87)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(171, 13)
        Me.Label13.TabIndex = 9
        Me.Label13.Text = "Ammontare delle operazioni in euro"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(12, 61)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(134, 13)
        Me.Label10.TabIndex = 7
        Me.Label10.Text = "Denominazione (opzionale)"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtDenominazione
        '
        Me.txtDenominazione.BackColor = System.Drawing.SystemColors.Window
        Me.txtDenominazione.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDenominazione.Location = New System.Drawing.Point(189, 58)
        Me.txtDenominazione.MaxLength = 50
        Me.txtDenominazione.Name = "txtDenominazione"
        Me.txtDenominazione.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDenominazione.Size = New System.Drawing.Size(275, 21)
        Me.txtDenominazione.TabIndex = 8
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(12, 35)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(120, 13)
        Me.Label11.TabIndex = 3
        Me.Label11.Text = "Acquirente - Codice IVA"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(12, 9)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(92, 13)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "Acquirente - Stato"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdHelp10
        '
        Me.cmdHelp10.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHelp10.Image = CType(resources.GetObject("cmdHelp10.Image"), System.Drawing.Image)
        Me.cmdHelp10.Location = New System.Drawing.Point(238, 243)
        Me.cmdHelp10.Name = "cmdHelp10"
        Me.cmdHelp10.Size = New System.Drawing.Size(20, 20)
        Me.cmdHelp10.TabIndex = 24
        Me.cmdHelp10.UseVisualStyleBackColor = False
        '
        'cmdHelp7
        '
        Me.cmdHelp7.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHelp7.Image = CType(resources.GetObject("cmdHelp7.Image"), System.Drawing.Image)
        Me.cmdHelp7.Location = New System.Drawing.Point(264, 162)
        Me.cmdHelp7.Name = "cmdHelp7"
        Me.cmdHelp7.Size = New System.Drawing.Size(20, 20)
        Me.cmdHelp7.TabIndex = 17
        Me.cmdHelp7.UseVisualStyleBackColor = False
        '
        'txtDato10
        '
        Me.txtDato10.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDato10.Location = New System.Drawing.Point(189, 243)
        Me.txtDato10.MaxLength = 2
        Me.txtDato10.Name = "txtDato10"
        Me.txtDato10.Size = New System.Drawing.Size(43, 21)
        Me.txtDato10.TabIndex = 23
        Me.txtDato10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(11, 246)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(104, 13)
        Me.Label9.TabIndex = 22
        Me.Label9.Text = "Paese di pagamento"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(12, 219)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(97, 13)
        Me.Label8.TabIndex = 20
        Me.Label8.Text = "Modalità di incasso"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(12, 192)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(113, 13)
        Me.Label7.TabIndex = 18
        Me.Label7.Text = "Modalità di erogazione"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtDato7
        '
        Me.txtDato7.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDato7.Location = New System.Drawing.Point(189, 162)
        Me.txtDato7.MaxLength = 6
        Me.txtDato7.Name = "txtDato7"
        Me.txtDato7.Size = New System.Drawing.Size(69, 21)
        Me.txtDato7.TabIndex = 16
        Me.txtDato7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(12, 167)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(78, 13)
        Me.Label15.TabIndex = 15
        Me.Label15.Text = "Codice servizio"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtDato5
        '
        Me.txtDato5.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDato5.Location = New System.Drawing.Point(189, 110)
        Me.txtDato5.MaxLength = 15
        Me.txtDato5.Name = "txtDato5"
        Me.txtDato5.Size = New System.Drawing.Size(92, 21)
        Me.txtDato5.TabIndex = 12
        Me.txtDato5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(12, 139)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(121, 13)
        Me.Label14.TabIndex = 13
        Me.Label14.Text = "Riferimenti fattura - Data"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdHelp2
        '
        Me.cmdHelp2.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHelp2.Image = CType(resources.GetObject("cmdHelp2.Image"), System.Drawing.Image)
        Me.cmdHelp2.Location = New System.Drawing.Point(228, 6)
        Me.cmdHelp2.Name = "cmdHelp2"
        Me.cmdHelp2.Size = New System.Drawing.Size(20, 20)
        Me.cmdHelp2.TabIndex = 2
        Me.cmdHelp2.UseVisualStyleBackColor = False
        '
        'txtDato2
        '
        Me.txtDato2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDato2.Location = New System.Drawing.Point(189, 6)
        Me.txtDato2.MaxLength = 2
        Me.txtDato2.Name = "txtDato2"
        Me.txtDato2.Size = New System.Drawing.Size(33, 21)
        Me.txtDato2.TabIndex = 1
        Me.txtDato2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDato3
        '
        Me.txtDato3.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDato3.Location = New System.Drawing.Point(189, 32)
        Me.txtDato3.MaxLength = 12
        Me.txtDato3.Name = "txtDato3"
        Me.txtDato3.Size = New System.Drawing.Size(92, 21)
        Me.txtDato3.TabIndex = 4
        Me.txtDato3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(12, 113)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(135, 13)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "Riferimenti fattura - Numero"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdControlloVAT
        '
        Me.cmdControlloVAT.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdControlloVAT.Location = New System.Drawing.Point(313, 31)
        Me.cmdControlloVAT.Name = "cmdControlloVAT"
        Me.cmdControlloVAT.Size = New System.Drawing.Size(151, 21)
        Me.cmdControlloVAT.TabIndex = 6
        Me.cmdControlloVAT.Text = "&Controllo Codice IVA"
        '
        'txtDato4
        '
        Me.txtDato4.EditValue = "0"
        Me.txtDato4.Location = New System.Drawing.Point(189, 84)
        Me.txtDato4.Name = "txtDato4"
        Me.txtDato4.Properties.Appearance.Options.UseTextOptions = True
        Me.txtDato4.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtDato4.Properties.MaskSettings.Set("MaskManagerType", GetType(DevExpress.Data.Mask.NumericMaskManager))
        Me.txtDato4.Properties.MaskSettings.Set("mask", "d")
        Me.txtDato4.Properties.MaxLength = 13
        Me.txtDato4.Size = New System.Drawing.Size(130, 20)
        Me.txtDato4.TabIndex = 10
        '
        'dtpDato6
        '
        Me.dtpDato6.EditValue = ""
        Me.dtpDato6.Location = New System.Drawing.Point(189, 136)
        Me.dtpDato6.Name = "dtpDato6"
        Me.dtpDato6.Properties.Appearance.Options.UseTextOptions = True
        Me.dtpDato6.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.dtpDato6.Properties.MaskSettings.Set("MaskManagerType", GetType(DevExpress.Data.Mask.SimpleMaskManager))
        Me.dtpDato6.Properties.MaskSettings.Set("mask", "00/00/00")
        Me.dtpDato6.Properties.MaskSettings.Set("MaskManagerSignature", "ignoreMaskBlank=True")
        Me.dtpDato6.Properties.MaxLength = 8
        Me.dtpDato6.Size = New System.Drawing.Size(92, 20)
        Me.dtpDato6.TabIndex = 14
        '
        'cmbDato8
        '
        Me.cmbDato8.Location = New System.Drawing.Point(189, 188)
        Me.cmbDato8.Name = "cmbDato8"
        Me.cmbDato8.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbDato8.Properties.Items.AddRange(New Object() {"I - Istantanea", "R - A più riprese"})
        Me.cmbDato8.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cmbDato8.Size = New System.Drawing.Size(118, 20)
        Me.cmbDato8.TabIndex = 19
        '
        'cmbDato9
        '
        Me.cmbDato9.Location = New System.Drawing.Point(189, 215)
        Me.cmbDato9.Name = "cmbDato9"
        Me.cmbDato9.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbDato9.Properties.Items.AddRange(New Object() {"A - Accredito", "B - Bonifico", "X - Altro"})
        Me.cmbDato9.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cmbDato9.Size = New System.Drawing.Size(118, 20)
        Me.cmbDato9.TabIndex = 21
        '
        'frmINTRA1Quater
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(507, 316)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmbDato9)
        Me.Controls.Add(Me.cmbDato8)
        Me.Controls.Add(Me.dtpDato6)
        Me.Controls.Add(Me.cmdControlloVAT)
        Me.Controls.Add(Me.txtDato4)
        Me.Controls.Add(Me.cmdHelp3)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txtDenominazione)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.cmdHelp10)
        Me.Controls.Add(Me.cmdHelp7)
        Me.Controls.Add(Me.txtDato10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtDato7)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.txtDato5)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.cmdHelp2)
        Me.Controls.Add(Me.txtDato2)
        Me.Controls.Add(Me.txtDato3)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.IconOptions.Image = My.Resources.Resources.MondoAbacoIntrastat
        Me.Name = "frmINTRA1Quater"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Mod. INTRA-1 QUATER"
        CType(Me.txtDato4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtpDato6.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbDato8.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbDato9.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents cmdOK As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdHelp3 As System.Windows.Forms.Button
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtDenominazione As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cmdHelp10 As System.Windows.Forms.Button
    Friend WithEvents cmdHelp7 As System.Windows.Forms.Button
    Friend WithEvents txtDato10 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtDato7 As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtDato5 As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents cmdHelp2 As System.Windows.Forms.Button
    Friend WithEvents txtDato2 As System.Windows.Forms.TextBox
    Friend WithEvents txtDato3 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmdControlloVAT As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents txtDato4 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents dtpDato6 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cmbDato8 As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents cmbDato9 As DevExpress.XtraEditors.ComboBoxEdit

End Class
