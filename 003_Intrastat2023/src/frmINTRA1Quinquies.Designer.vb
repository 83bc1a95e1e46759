<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmINTRA1Quinquies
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtDato2 = New System.Windows.Forms.TextBox()
        Me.cmdHelp2 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtDato3 = New DevExpress.XtraEditors.TextEdit()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtDato4 = New DevExpress.XtraEditors.TextEdit()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtDato5 = New DevExpress.XtraEditors.TextEdit()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtDato6 = New System.Windows.Forms.TextBox()
        Me.cmdHelp6 = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtDato7 = New System.Windows.Forms.TextBox()
        Me.cmdHelp7 = New System.Windows.Forms.Button()
        Me.cmdControlloVAT = New DevExpress.XtraEditors.SimpleButton()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtDenominazione = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtDato8 = New DevExpress.XtraEditors.TextEdit()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtDato9 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.dtpDato10 = New DevExpress.XtraEditors.TextEdit()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtDato11 = New System.Windows.Forms.TextBox()
        Me.cmdHelp11 = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cmbDato12 = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cmbDato13 = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtDato14 = New System.Windows.Forms.TextBox()
        Me.cmdHelp14 = New System.Windows.Forms.Button()
        Me.cmdOK = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdCancel = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.txtDato3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDato4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDato5.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDato8.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtpDato10.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbDato12.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbDato13.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(12, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Sezione 3 da rettificare - Sezione doganale"
        '
        'txtDato2
        '
        Me.txtDato2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDato2.Location = New System.Drawing.Point(229, 9)
        Me.txtDato2.MaxLength = 6
        Me.txtDato2.Name = "txtDato2"
        Me.txtDato2.Size = New System.Drawing.Size(69, 21)
        Me.txtDato2.TabIndex = 1
        Me.txtDato2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmdHelp2
        '
        Me.cmdHelp2.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHelp2.Location = New System.Drawing.Point(304, 9)
        Me.cmdHelp2.Name = "cmdHelp2"
        Me.cmdHelp2.Size = New System.Drawing.Size(20, 20)
        Me.cmdHelp2.TabIndex = 2
        Me.cmdHelp2.Text = "..."
        Me.cmdHelp2.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(12, 38)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Sezione 3 da rettificare - Anno"
        '
        'txtDato3
        '
        Me.txtDato3.EditValue = "0"
        Me.txtDato3.Location = New System.Drawing.Point(229, 35)
        Me.txtDato3.Name = "txtDato3"
        Me.txtDato3.Properties.Appearance.Options.UseTextOptions = True
        Me.txtDato3.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtDato3.Properties.MaskSettings.Set("MaskManagerType", GetType(DevExpress.Data.Mask.NumericMaskManager))
        Me.txtDato3.Properties.MaskSettings.Set("mask", "d")
        Me.txtDato3.Properties.MaxLength = 2
        Me.txtDato3.Size = New System.Drawing.Size(43, 20)
        Me.txtDato3.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(12, 64)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Sezione 3 da rettificare - Protocollo"
        '
        'txtDato4
        '
        Me.txtDato4.EditValue = "0"
        Me.txtDato4.Location = New System.Drawing.Point(229, 61)
        Me.txtDato4.Name = "txtDato4"
        Me.txtDato4.Properties.Appearance.Options.UseTextOptions = True
        Me.txtDato4.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtDato4.Properties.MaskSettings.Set("MaskManagerType", GetType(DevExpress.Data.Mask.NumericMaskManager))
        Me.txtDato4.Properties.MaskSettings.Set("mask", "d")
        Me.txtDato4.Properties.MaxLength = 6
        Me.txtDato4.Size = New System.Drawing.Size(92, 20)
        Me.txtDato4.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(12, 90)
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Sezione 3 da rettificare - Progressivo"
        '
        'txtDato5
        '
        Me.txtDato5.EditValue = "0"
        Me.txtDato5.Location = New System.Drawing.Point(229, 87)
        Me.txtDato5.Name = "txtDato5"
        Me.txtDato5.Properties.Appearance.Options.UseTextOptions = True
        Me.txtDato5.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtDato5.Properties.MaskSettings.Set("MaskManagerType", GetType(DevExpress.Data.Mask.NumericMaskManager))
        Me.txtDato5.Properties.MaskSettings.Set("mask", "d")
        Me.txtDato5.Properties.MaxLength = 5
        Me.txtDato5.Size = New System.Drawing.Size(92, 20)
        Me.txtDato5.TabIndex = 8
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(12, 116)
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Acquirente - Stato"
        '
        'txtDato6
        '
        Me.txtDato6.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDato6.Location = New System.Drawing.Point(229, 113)
        Me.txtDato6.MaxLength = 2
        Me.txtDato6.Name = "txtDato6"
        Me.txtDato6.Size = New System.Drawing.Size(33, 21)
        Me.txtDato6.TabIndex = 10
        Me.txtDato6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmdHelp6
        '
        Me.cmdHelp6.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHelp6.Location = New System.Drawing.Point(268, 113)
        Me.cmdHelp6.Name = "cmdHelp6"
        Me.cmdHelp6.Size = New System.Drawing.Size(20, 20)
        Me.cmdHelp6.TabIndex = 11
        Me.cmdHelp6.Text = "..."
        Me.cmdHelp6.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(12, 142)
        Me.Label6.Name = "Label6"
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "Acquirente - Codice IVA"
        '
        'txtDato7
        '
        Me.txtDato7.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDato7.Location = New System.Drawing.Point(229, 139)
        Me.txtDato7.MaxLength = 12
        Me.txtDato7.Name = "txtDato7"
        Me.txtDato7.Size = New System.Drawing.Size(92, 21)
        Me.txtDato7.TabIndex = 13
        Me.txtDato7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmdHelp7
        '
        Me.cmdHelp7.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHelp7.Location = New System.Drawing.Point(327, 139)
        Me.cmdHelp7.Name = "cmdHelp7"
        Me.cmdHelp7.Size = New System.Drawing.Size(20, 20)
        Me.cmdHelp7.TabIndex = 14
        Me.cmdHelp7.Text = "..."
        Me.cmdHelp7.UseVisualStyleBackColor = False
        '
        'cmdControlloVAT
        '
        Me.cmdControlloVAT.Location = New System.Drawing.Point(353, 139)
        Me.cmdControlloVAT.Name = "cmdControlloVAT"
        Me.cmdControlloVAT.Size = New System.Drawing.Size(151, 21)
        Me.cmdControlloVAT.TabIndex = 15
        Me.cmdControlloVAT.Text = "&Controllo Codice IVA"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(12, 168)
        Me.Label7.Name = "Label7"
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "Denominazione (opzionale)"
        '
        'txtDenominazione
        '
        Me.txtDenominazione.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDenominazione.Location = New System.Drawing.Point(229, 165)
        Me.txtDenominazione.MaxLength = 50
        Me.txtDenominazione.Name = "txtDenominazione"
        Me.txtDenominazione.Size = New System.Drawing.Size(275, 21)
        Me.txtDenominazione.TabIndex = 17
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(12, 194)
        Me.Label8.Name = "Label8"
        Me.Label8.TabIndex = 18
        Me.Label8.Text = "Ammontare delle operazioni in euro"
        '
        'txtDato8
        '
        Me.txtDato8.EditValue = "0"
        Me.txtDato8.Location = New System.Drawing.Point(229, 191)
        Me.txtDato8.Name = "txtDato8"
        Me.txtDato8.Properties.Appearance.Options.UseTextOptions = True
        Me.txtDato8.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtDato8.Properties.MaskSettings.Set("MaskManagerType", GetType(DevExpress.Data.Mask.NumericMaskManager))
        Me.txtDato8.Properties.MaskSettings.Set("mask", "d")
        Me.txtDato8.Properties.MaxLength = 13
        Me.txtDato8.Size = New System.Drawing.Size(130, 20)
        Me.txtDato8.TabIndex = 19
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Location = New System.Drawing.Point(12, 220)
        Me.Label9.Name = "Label9"
        Me.Label9.TabIndex = 20
        Me.Label9.Text = "Riferimenti fattura - Numero"
        '
        'txtDato9
        '
        Me.txtDato9.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDato9.Location = New System.Drawing.Point(229, 217)
        Me.txtDato9.MaxLength = 15
        Me.txtDato9.Name = "txtDato9"
        Me.txtDato9.Size = New System.Drawing.Size(92, 21)
        Me.txtDato9.TabIndex = 21
        Me.txtDato9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Location = New System.Drawing.Point(12, 246)
        Me.Label10.Name = "Label10"
        Me.Label10.TabIndex = 22
        Me.Label10.Text = "Riferimenti fattura - Data"
        '
        'dtpDato10
        '
        Me.dtpDato10.EditValue = ""
        Me.dtpDato10.Location = New System.Drawing.Point(229, 243)
        Me.dtpDato10.Name = "dtpDato10"
        Me.dtpDato10.Properties.Appearance.Options.UseTextOptions = True
        Me.dtpDato10.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.dtpDato10.Properties.MaskSettings.Set("MaskManagerType", GetType(DevExpress.Data.Mask.SimpleMaskManager))
        Me.dtpDato10.Properties.MaskSettings.Set("mask", "00/00/00")
        Me.dtpDato10.Properties.MaskSettings.Set("MaskManagerSignature", "ignoreMaskBlank=True")
        Me.dtpDato10.Properties.MaxLength = 8
        Me.dtpDato10.Size = New System.Drawing.Size(92, 20)
        Me.dtpDato10.TabIndex = 23
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Location = New System.Drawing.Point(12, 272)
        Me.Label11.Name = "Label11"
        Me.Label11.TabIndex = 24
        Me.Label11.Text = "Codice servizio"
        '
        'txtDato11
        '
        Me.txtDato11.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDato11.Location = New System.Drawing.Point(229, 269)
        Me.txtDato11.MaxLength = 6
        Me.txtDato11.Name = "txtDato11"
        Me.txtDato11.Size = New System.Drawing.Size(69, 21)
        Me.txtDato11.TabIndex = 25
        Me.txtDato11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmdHelp11
        '
        Me.cmdHelp11.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHelp11.Location = New System.Drawing.Point(304, 269)
        Me.cmdHelp11.Name = "cmdHelp11"
        Me.cmdHelp11.Size = New System.Drawing.Size(20, 20)
        Me.cmdHelp11.TabIndex = 26
        Me.cmdHelp11.Text = "..."
        Me.cmdHelp11.UseVisualStyleBackColor = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Location = New System.Drawing.Point(12, 298)
        Me.Label12.Name = "Label12"
        Me.Label12.TabIndex = 27
        Me.Label12.Text = "Modalità di erogazione"
        '
        'cmbDato12
        '
        Me.cmbDato12.Location = New System.Drawing.Point(229, 295)
        Me.cmbDato12.Name = "cmbDato12"
        Me.cmbDato12.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbDato12.Properties.Items.AddRange(New Object() {"I - Istantanea", "R - A più riprese"})
        Me.cmbDato12.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cmbDato12.Size = New System.Drawing.Size(118, 20)
        Me.cmbDato12.TabIndex = 28
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Location = New System.Drawing.Point(12, 324)
        Me.Label13.Name = "Label13"
        Me.Label13.TabIndex = 29
        Me.Label13.Text = "Modalità di incasso"
        '
        'cmbDato13
        '
        Me.cmbDato13.Location = New System.Drawing.Point(229, 321)
        Me.cmbDato13.Name = "cmbDato13"
        Me.cmbDato13.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbDato13.Properties.Items.AddRange(New Object() {"A - Accredito", "B - Bonifico", "X - Altro"})
        Me.cmbDato13.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cmbDato13.Size = New System.Drawing.Size(118, 20)
        Me.cmbDato13.TabIndex = 30
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Location = New System.Drawing.Point(12, 350)
        Me.Label14.Name = "Label14"
        Me.Label14.TabIndex = 31
        Me.Label14.Text = "Paese di pagamento"
        '
        'txtDato14
        '
        Me.txtDato14.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDato14.Location = New System.Drawing.Point(229, 347)
        Me.txtDato14.MaxLength = 2
        Me.txtDato14.Name = "txtDato14"
        Me.txtDato14.Size = New System.Drawing.Size(43, 21)
        Me.txtDato14.TabIndex = 32
        Me.txtDato14.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmdHelp14
        '
        Me.cmdHelp14.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHelp14.Location = New System.Drawing.Point(278, 347)
        Me.cmdHelp14.Name = "cmdHelp14"
        Me.cmdHelp14.Size = New System.Drawing.Size(20, 20)
        Me.cmdHelp14.TabIndex = 33
        Me.cmdHelp14.Text = "..."
        Me.cmdHelp14.UseVisualStyleBackColor = False
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(12, 383)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(93, 30)
        Me.cmdOK.TabIndex = 34
        Me.cmdOK.Text = "&Ok"
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(111, 383)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(93, 30)
        Me.cmdCancel.TabIndex = 35
        Me.cmdCancel.Text = "&Annulla"
        '
        'frmINTRA1Quinquies
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(520, 425)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdHelp14)
        Me.Controls.Add(Me.txtDato14)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.cmbDato13)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.cmbDato12)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.cmdHelp11)
        Me.Controls.Add(Me.txtDato11)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.dtpDato10)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txtDato9)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtDato8)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtDenominazione)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.cmdControlloVAT)
        Me.Controls.Add(Me.cmdHelp7)
        Me.Controls.Add(Me.txtDato7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.cmdHelp6)
        Me.Controls.Add(Me.txtDato6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtDato5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtDato4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtDato3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmdHelp2)
        Me.Controls.Add(Me.txtDato2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.IconOptions.Image = My.Resources.Resources.ZallaFenIntrastat
        Me.Name = "frmINTRA1Quinquies"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Mod. INTRA-1 QUINQUIES"
        CType(Me.txtDato3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDato4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDato5.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDato8.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtpDato10.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbDato12.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbDato13.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtDato2 As System.Windows.Forms.TextBox
    Friend WithEvents cmdHelp2 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtDato3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtDato4 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtDato5 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtDato6 As System.Windows.Forms.TextBox
    Friend WithEvents cmdHelp6 As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtDato7 As System.Windows.Forms.TextBox
    Friend WithEvents cmdHelp7 As System.Windows.Forms.Button
    Friend WithEvents cmdControlloVAT As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtDenominazione As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtDato8 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtDato9 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents dtpDato10 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtDato11 As System.Windows.Forms.TextBox
    Friend WithEvents cmdHelp11 As System.Windows.Forms.Button
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cmbDato12 As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents cmbDato13 As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtDato14 As System.Windows.Forms.TextBox
    Friend WithEvents cmdHelp14 As System.Windows.Forms.Button
    Friend WithEvents cmdOK As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdCancel As DevExpress.XtraEditors.SimpleButton

End Class
