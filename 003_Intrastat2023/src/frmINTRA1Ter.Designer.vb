<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmINTRA1Ter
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
        Me.txtDato2 = New DevExpress.XtraEditors.TextEdit()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtDato3 = New DevExpress.XtraEditors.TextEdit()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtDato4 = New DevExpress.XtraEditors.TextEdit()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtDato5 = New System.Windows.Forms.TextBox()
        Me.cmdHelp5 = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtDato6 = New System.Windows.Forms.TextBox()
        Me.cmdHelp6 = New System.Windows.Forms.Button()
        Me.cmdControlloVAT = New DevExpress.XtraEditors.SimpleButton()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtDenominazione = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmbDato7 = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtDato8 = New DevExpress.XtraEditors.TextEdit()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtDato9 = New System.Windows.Forms.TextBox()
        Me.cmdHelp9 = New System.Windows.Forms.Button()
        Me.txtDato10 = New System.Windows.Forms.TextBox()
        Me.cmdHelp10 = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtDato11 = New System.Windows.Forms.TextBox()
        Me.cmdHelp11 = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtDato12 = New DevExpress.XtraEditors.TextEdit()
        Me.cmdOK = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdCancel = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.txtDato2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDato3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDato4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbDato7.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDato8.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDato12.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(12, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Periodo di riferimento - Mese"
        '
        'txtDato2
        '
        Me.txtDato2.EditValue = "0"
        Me.txtDato2.Location = New System.Drawing.Point(229, 9)
        Me.txtDato2.Name = "txtDato2"
        Me.txtDato2.Properties.Appearance.Options.UseTextOptions = True
        Me.txtDato2.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtDato2.Properties.MaskSettings.Set("MaskManagerType", GetType(DevExpress.Data.Mask.NumericMaskManager))
        Me.txtDato2.Properties.MaskSettings.Set("mask", "d")
        Me.txtDato2.Properties.MaxLength = 2
        Me.txtDato2.Size = New System.Drawing.Size(43, 20)
        Me.txtDato2.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(12, 38)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Periodo di riferimento - Trimestre"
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
        Me.txtDato3.Properties.MaxLength = 1
        Me.txtDato3.Size = New System.Drawing.Size(43, 20)
        Me.txtDato3.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(12, 64)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Periodo di riferimento - Anno"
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
        Me.txtDato4.Properties.MaxLength = 2
        Me.txtDato4.Size = New System.Drawing.Size(43, 20)
        Me.txtDato4.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(12, 90)
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Acquirente - Stato"
        '
        'txtDato5
        '
        Me.txtDato5.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDato5.Location = New System.Drawing.Point(229, 87)
        Me.txtDato5.MaxLength = 2
        Me.txtDato5.Name = "txtDato5"
        Me.txtDato5.Size = New System.Drawing.Size(33, 21)
        Me.txtDato5.TabIndex = 7
        Me.txtDato5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmdHelp5
        '
        Me.cmdHelp5.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHelp5.Location = New System.Drawing.Point(268, 87)
        Me.cmdHelp5.Name = "cmdHelp5"
        Me.cmdHelp5.Size = New System.Drawing.Size(20, 20)
        Me.cmdHelp5.TabIndex = 8
        Me.cmdHelp5.Text = "..."
        Me.cmdHelp5.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(12, 116)
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Acquirente - Codice IVA"
        '
        'txtDato6
        '
        Me.txtDato6.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDato6.Location = New System.Drawing.Point(229, 113)
        Me.txtDato6.MaxLength = 12
        Me.txtDato6.Name = "txtDato6"
        Me.txtDato6.Size = New System.Drawing.Size(92, 21)
        Me.txtDato6.TabIndex = 10
        Me.txtDato6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmdHelp6
        '
        Me.cmdHelp6.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHelp6.Location = New System.Drawing.Point(327, 113)
        Me.cmdHelp6.Name = "cmdHelp6"
        Me.cmdHelp6.Size = New System.Drawing.Size(20, 20)
        Me.cmdHelp6.TabIndex = 11
        Me.cmdHelp6.Text = "..."
        Me.cmdHelp6.UseVisualStyleBackColor = False
        '
        'cmdControlloVAT
        '
        Me.cmdControlloVAT.Location = New System.Drawing.Point(353, 113)
        Me.cmdControlloVAT.Name = "cmdControlloVAT"
        Me.cmdControlloVAT.Size = New System.Drawing.Size(151, 21)
        Me.cmdControlloVAT.TabIndex = 12
        Me.cmdControlloVAT.Text = "&Controllo Codice IVA"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(12, 142)
        Me.Label6.Name = "Label6"
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "Denominazione (opzionale)"
        '
        'txtDenominazione
        '
        Me.txtDenominazione.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDenominazione.Location = New System.Drawing.Point(229, 139)
        Me.txtDenominazione.MaxLength = 50
        Me.txtDenominazione.Name = "txtDenominazione"
        Me.txtDenominazione.Size = New System.Drawing.Size(275, 21)
        Me.txtDenominazione.TabIndex = 14
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(12, 168)
        Me.Label7.Name = "Label7"
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "Segno"
        '
        'cmbDato7
        '
        Me.cmbDato7.Location = New System.Drawing.Point(229, 165)
        Me.cmbDato7.Name = "cmbDato7"
        Me.cmbDato7.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbDato7.Properties.Items.AddRange(New Object() {"+", "-"})
        Me.cmbDato7.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cmbDato7.EditValue = "+"
        Me.cmbDato7.Size = New System.Drawing.Size(43, 20)
        Me.cmbDato7.TabIndex = 16
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(12, 194)
        Me.Label8.Name = "Label8"
        Me.Label8.TabIndex = 17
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
        Me.txtDato8.TabIndex = 18
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Location = New System.Drawing.Point(12, 220)
        Me.Label9.Name = "Label9"
        Me.Label9.TabIndex = 19
        Me.Label9.Text = "Natura della transazione A / B"
        '
        'txtDato9
        '
        Me.txtDato9.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDato9.Location = New System.Drawing.Point(229, 217)
        Me.txtDato9.MaxLength = 1
        Me.txtDato9.Name = "txtDato9"
        Me.txtDato9.Size = New System.Drawing.Size(33, 21)
        Me.txtDato9.TabIndex = 20
        Me.txtDato9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmdHelp9
        '
        Me.cmdHelp9.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHelp9.Location = New System.Drawing.Point(268, 217)
        Me.cmdHelp9.Name = "cmdHelp9"
        Me.cmdHelp9.Size = New System.Drawing.Size(20, 20)
        Me.cmdHelp9.TabIndex = 21
        Me.cmdHelp9.Text = "..."
        Me.cmdHelp9.UseVisualStyleBackColor = False
        '
        'txtDato10
        '
        Me.txtDato10.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDato10.Location = New System.Drawing.Point(294, 217)
        Me.txtDato10.MaxLength = 1
        Me.txtDato10.Name = "txtDato10"
        Me.txtDato10.Size = New System.Drawing.Size(33, 21)
        Me.txtDato10.TabIndex = 22
        Me.txtDato10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmdHelp10
        '
        Me.cmdHelp10.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHelp10.Location = New System.Drawing.Point(333, 217)
        Me.cmdHelp10.Name = "cmdHelp10"
        Me.cmdHelp10.Size = New System.Drawing.Size(20, 20)
        Me.cmdHelp10.TabIndex = 23
        Me.cmdHelp10.Text = "..."
        Me.cmdHelp10.UseVisualStyleBackColor = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Location = New System.Drawing.Point(12, 246)
        Me.Label10.Name = "Label10"
        Me.Label10.TabIndex = 24
        Me.Label10.Text = "Nomenclatura combinata"
        '
        'txtDato11
        '
        Me.txtDato11.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDato11.Location = New System.Drawing.Point(229, 243)
        Me.txtDato11.MaxLength = 8
        Me.txtDato11.Name = "txtDato11"
        Me.txtDato11.Size = New System.Drawing.Size(92, 21)
        Me.txtDato11.TabIndex = 25
        Me.txtDato11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmdHelp11
        '
        Me.cmdHelp11.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHelp11.Location = New System.Drawing.Point(327, 243)
        Me.cmdHelp11.Name = "cmdHelp11"
        Me.cmdHelp11.Size = New System.Drawing.Size(20, 20)
        Me.cmdHelp11.TabIndex = 26
        Me.cmdHelp11.Text = "..."
        Me.cmdHelp11.UseVisualStyleBackColor = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Location = New System.Drawing.Point(12, 272)
        Me.Label11.Name = "Label11"
        Me.Label11.TabIndex = 27
        Me.Label11.Text = "Valore statistico in euro"
        '
        'txtDato12
        '
        Me.txtDato12.EditValue = "0"
        Me.txtDato12.Location = New System.Drawing.Point(229, 269)
        Me.txtDato12.Name = "txtDato12"
        Me.txtDato12.Properties.Appearance.Options.UseTextOptions = True
        Me.txtDato12.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtDato12.Properties.MaskSettings.Set("MaskManagerType", GetType(DevExpress.Data.Mask.NumericMaskManager))
        Me.txtDato12.Properties.MaskSettings.Set("mask", "d")
        Me.txtDato12.Properties.MaxLength = 13
        Me.txtDato12.Size = New System.Drawing.Size(130, 20)
        Me.txtDato12.TabIndex = 28
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(12, 305)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(93, 30)
        Me.cmdOK.TabIndex = 29
        Me.cmdOK.Text = "&Ok"
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(111, 305)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(93, 30)
        Me.cmdCancel.TabIndex = 30
        Me.cmdCancel.Text = "&Annulla"
        '
        'frmINTRA1Ter
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(520, 347)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.txtDato12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.cmdHelp11)
        Me.Controls.Add(Me.txtDato11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.cmdHelp10)
        Me.Controls.Add(Me.txtDato10)
        Me.Controls.Add(Me.cmdHelp9)
        Me.Controls.Add(Me.txtDato9)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtDato8)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.cmbDato7)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtDenominazione)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.cmdControlloVAT)
        Me.Controls.Add(Me.cmdHelp6)
        Me.Controls.Add(Me.txtDato6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cmdHelp5)
        Me.Controls.Add(Me.txtDato5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtDato4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtDato3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtDato2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.IconOptions.Image = My.Resources.Resources.ZallaFenIntrastat
        Me.Name = "frmINTRA1Ter"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Mod. INTRA-1 TER"
        CType(Me.txtDato2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDato3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDato4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbDato7.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDato8.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDato12.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtDato2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtDato3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtDato4 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtDato5 As System.Windows.Forms.TextBox
    Friend WithEvents cmdHelp5 As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtDato6 As System.Windows.Forms.TextBox
    Friend WithEvents cmdHelp6 As System.Windows.Forms.Button
    Friend WithEvents cmdControlloVAT As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtDenominazione As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmbDato7 As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtDato8 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtDato9 As System.Windows.Forms.TextBox
    Friend WithEvents cmdHelp9 As System.Windows.Forms.Button
    Friend WithEvents txtDato10 As System.Windows.Forms.TextBox
    Friend WithEvents cmdHelp10 As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtDato11 As System.Windows.Forms.TextBox
    Friend WithEvents cmdHelp11 As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtDato12 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cmdOK As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdCancel As DevExpress.XtraEditors.SimpleButton

End Class
