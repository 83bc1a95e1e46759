<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGestioneModello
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGestioneModello))
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl
        Me.grpPerosnaFisica = New DevExpress.XtraEditors.GroupControl
        Me.txtNome = New DevExpress.XtraEditors.TextEdit
        Me.txtCognome = New DevExpress.XtraEditors.TextEdit
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtPartitaIVA = New DevExpress.XtraEditors.TextEdit
        Me.optPersona1 = New System.Windows.Forms.RadioButton
        Me.optPersona2 = New System.Windows.Forms.RadioButton
        Me.Label2 = New System.Windows.Forms.Label
        Me.grpPerosnaGiuridica = New DevExpress.XtraEditors.GroupControl
        Me.txtRagioneSociale = New DevExpress.XtraEditors.TextEdit
        Me.GroupControl3 = New DevExpress.XtraEditors.GroupControl
        Me.txtDelegatoRagioneSociale = New DevExpress.XtraEditors.TextEdit
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtDelegatoPartitaIVA = New DevExpress.XtraEditors.ButtonEdit
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl
        Me.txtProgressivoSede = New DevExpress.XtraEditors.TextEdit
        Me.lblProgressivoSede = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtCodiceUA = New DevExpress.XtraEditors.TextEdit
        Me.lblCodiceUA = New System.Windows.Forms.Label
        Me.chkEntratel = New DevExpress.XtraEditors.CheckEdit
        Me.txtSezioneDoganale = New DevExpress.XtraEditors.ButtonEdit
        Me.GroupControl4 = New DevExpress.XtraEditors.GroupControl
        Me.cmdIntra1 = New DevExpress.XtraEditors.SimpleButton
        Me.GroupControl5 = New DevExpress.XtraEditors.GroupControl
        Me.cmdIntra2 = New DevExpress.XtraEditors.SimpleButton
        Me.cmdRiepilogoTrimetri = New DevExpress.XtraEditors.SimpleButton
        Me.cmdCambioAzienda = New DevExpress.XtraEditors.SimpleButton
        Me.cmdAggiornaDatiAna = New DevExpress.XtraEditors.SimpleButton
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.grpPerosnaFisica, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpPerosnaFisica.SuspendLayout()
        CType(Me.txtNome.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCognome.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPartitaIVA.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpPerosnaGiuridica, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpPerosnaGiuridica.SuspendLayout()
        CType(Me.txtRagioneSociale.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl3.SuspendLayout()
        CType(Me.txtDelegatoRagioneSociale.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDelegatoPartitaIVA.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        CType(Me.txtProgressivoSede.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCodiceUA.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkEntratel.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSezioneDoganale.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl4.SuspendLayout()
        CType(Me.GroupControl5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl5.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupControl1
        '
        Me.GroupControl1.Controls.Add(Me.grpPerosnaFisica)
        Me.GroupControl1.Controls.Add(Me.txtPartitaIVA)
        Me.GroupControl1.Controls.Add(Me.optPersona1)
        Me.GroupControl1.Controls.Add(Me.optPersona2)
        Me.GroupControl1.Controls.Add(Me.Label2)
        Me.GroupControl1.Controls.Add(Me.grpPerosnaGiuridica)
        Me.GroupControl1.Location = New System.Drawing.Point(12, 12)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(831, 210)
        Me.GroupControl1.TabIndex = 1
        Me.GroupControl1.Text = "SOGGETTO OBBLIGATO"
        '
        'grpPerosnaFisica
        '
        Me.grpPerosnaFisica.Controls.Add(Me.txtNome)
        Me.grpPerosnaFisica.Controls.Add(Me.txtCognome)
        Me.grpPerosnaFisica.Controls.Add(Me.Label6)
        Me.grpPerosnaFisica.Controls.Add(Me.Label7)
        Me.grpPerosnaFisica.Location = New System.Drawing.Point(5, 129)
        Me.grpPerosnaFisica.Name = "grpPerosnaFisica"
        Me.grpPerosnaFisica.Size = New System.Drawing.Size(821, 70)
        Me.grpPerosnaFisica.TabIndex = 7
        Me.grpPerosnaFisica.Text = "Persona Fisica"
        '
        'txtNome
        '
        Me.txtNome.Location = New System.Drawing.Point(514, 41)
        Me.txtNome.Name = "txtNome"
        Me.txtNome.Properties.MaxLength = 50
        Me.txtNome.Size = New System.Drawing.Size(302, 20)
        Me.txtNome.TabIndex = 3
        '
        'txtCognome
        '
        Me.txtCognome.Location = New System.Drawing.Point(8, 41)
        Me.txtCognome.Name = "txtCognome"
        Me.txtCognome.Properties.MaxLength = 100
        Me.txtCognome.Size = New System.Drawing.Size(500, 20)
        Me.txtCognome.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(5, 25)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(52, 13)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Cognome"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(514, 25)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(34, 13)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "Nome"
        '
        'txtPartitaIVA
        '
        Me.txtPartitaIVA.Location = New System.Drawing.Point(74, 27)
        Me.txtPartitaIVA.Name = "txtPartitaIVA"
        Me.txtPartitaIVA.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPartitaIVA.Properties.MaxLength = 11
        Me.txtPartitaIVA.Size = New System.Drawing.Size(120, 20)
        Me.txtPartitaIVA.TabIndex = 3
        '
        'optPersona1
        '
        Me.optPersona1.AutoSize = True
        Me.optPersona1.Location = New System.Drawing.Point(214, 53)
        Me.optPersona1.Name = "optPersona1"
        Me.optPersona1.Size = New System.Drawing.Size(93, 17)
        Me.optPersona1.TabIndex = 5
        Me.optPersona1.Text = "Persona Fisica"
        Me.optPersona1.UseVisualStyleBackColor = True
        '
        'optPersona2
        '
        Me.optPersona2.AutoSize = True
        Me.optPersona2.Checked = True
        Me.optPersona2.Location = New System.Drawing.Point(17, 53)
        Me.optPersona2.Name = "optPersona2"
        Me.optPersona2.Size = New System.Drawing.Size(191, 17)
        Me.optPersona2.TabIndex = 4
        Me.optPersona2.TabStop = True
        Me.optPersona2.Text = "Soggetto diverso da persona fisica"
        Me.optPersona2.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 30)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(59, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Partita IVA"
        '
        'grpPerosnaGiuridica
        '
        Me.grpPerosnaGiuridica.Controls.Add(Me.txtRagioneSociale)
        Me.grpPerosnaGiuridica.Location = New System.Drawing.Point(5, 74)
        Me.grpPerosnaGiuridica.Name = "grpPerosnaGiuridica"
        Me.grpPerosnaGiuridica.Size = New System.Drawing.Size(821, 51)
        Me.grpPerosnaGiuridica.TabIndex = 6
        Me.grpPerosnaGiuridica.Text = "Denominazione/Ragione Sociale:"
        '
        'txtRagioneSociale
        '
        Me.txtRagioneSociale.Location = New System.Drawing.Point(5, 26)
        Me.txtRagioneSociale.Name = "txtRagioneSociale"
        Me.txtRagioneSociale.Properties.MaxLength = 100
        Me.txtRagioneSociale.Size = New System.Drawing.Size(811, 20)
        Me.txtRagioneSociale.TabIndex = 0
        '
        'GroupControl3
        '
        Me.GroupControl3.Controls.Add(Me.txtDelegatoRagioneSociale)
        Me.GroupControl3.Controls.Add(Me.Label3)
        Me.GroupControl3.Controls.Add(Me.Label1)
        Me.GroupControl3.Controls.Add(Me.txtDelegatoPartitaIVA)
        Me.GroupControl3.Location = New System.Drawing.Point(17, 228)
        Me.GroupControl3.Name = "GroupControl3"
        Me.GroupControl3.Size = New System.Drawing.Size(826, 96)
        Me.GroupControl3.TabIndex = 4
        Me.GroupControl3.Text = "SOGGETTO DELEGATO"
        '
        'txtDelegatoRagioneSociale
        '
        Me.txtDelegatoRagioneSociale.Location = New System.Drawing.Point(9, 64)
        Me.txtDelegatoRagioneSociale.Name = "txtDelegatoRagioneSociale"
        Me.txtDelegatoRagioneSociale.Properties.MaxLength = 100
        Me.txtDelegatoRagioneSociale.Size = New System.Drawing.Size(807, 20)
        Me.txtDelegatoRagioneSociale.TabIndex = 7
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(4, 49)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(162, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Denominazione/Ragione Sociale:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(4, 29)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Partita IVA"
        '
        'txtDelegatoPartitaIVA
        '
        Me.txtDelegatoPartitaIVA.Location = New System.Drawing.Point(69, 26)
        Me.txtDelegatoPartitaIVA.Name = "txtDelegatoPartitaIVA"
        Me.txtDelegatoPartitaIVA.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtDelegatoPartitaIVA.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDelegatoPartitaIVA.Properties.MaxLength = 11
        Me.txtDelegatoPartitaIVA.Size = New System.Drawing.Size(120, 20)
        Me.txtDelegatoPartitaIVA.TabIndex = 5
        '
        'GroupControl2
        '
        Me.GroupControl2.Controls.Add(Me.txtProgressivoSede)
        Me.GroupControl2.Controls.Add(Me.lblProgressivoSede)
        Me.GroupControl2.Controls.Add(Me.Label10)
        Me.GroupControl2.Controls.Add(Me.txtCodiceUA)
        Me.GroupControl2.Controls.Add(Me.lblCodiceUA)
        Me.GroupControl2.Controls.Add(Me.chkEntratel)
        Me.GroupControl2.Controls.Add(Me.txtSezioneDoganale)
        Me.GroupControl2.Location = New System.Drawing.Point(12, 330)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(831, 66)
        Me.GroupControl2.TabIndex = 5
        Me.GroupControl2.Text = "Informazioni utente abilitato"
        '
        'txtProgressivoSede
        '
        Me.txtProgressivoSede.Location = New System.Drawing.Point(707, 35)
        Me.txtProgressivoSede.Name = "txtProgressivoSede"
        Me.txtProgressivoSede.Properties.MaxLength = 3
        Me.txtProgressivoSede.Size = New System.Drawing.Size(40, 20)
        Me.txtProgressivoSede.TabIndex = 11
        '
        'lblProgressivoSede
        '
        Me.lblProgressivoSede.AutoSize = True
        Me.lblProgressivoSede.Location = New System.Drawing.Point(607, 38)
        Me.lblProgressivoSede.Name = "lblProgressivoSede"
        Me.lblProgressivoSede.Size = New System.Drawing.Size(94, 13)
        Me.lblProgressivoSede.TabIndex = 10
        Me.lblProgressivoSede.Text = "Progressivo Sede:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(395, 38)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(125, 13)
        Me.Label10.TabIndex = 9
        Me.Label10.Text = "Codice sezione doganale"
        '
        'txtCodiceUA
        '
        Me.txtCodiceUA.Location = New System.Drawing.Point(339, 35)
        Me.txtCodiceUA.Name = "txtCodiceUA"
        Me.txtCodiceUA.Properties.MaxLength = 4
        Me.txtCodiceUA.Size = New System.Drawing.Size(50, 20)
        Me.txtCodiceUA.TabIndex = 8
        '
        'lblCodiceUA
        '
        Me.lblCodiceUA.AutoSize = True
        Me.lblCodiceUA.Location = New System.Drawing.Point(214, 38)
        Me.lblCodiceUA.Name = "lblCodiceUA"
        Me.lblCodiceUA.Size = New System.Drawing.Size(119, 13)
        Me.lblCodiceUA.TabIndex = 7
        Me.lblCodiceUA.Text = "Codice utente abilitato:"
        '
        'chkEntratel
        '
        Me.chkEntratel.Location = New System.Drawing.Point(10, 35)
        Me.chkEntratel.Name = "chkEntratel"
        Me.chkEntratel.Properties.Caption = "Invio file con Entratel o Fisconline"
        Me.chkEntratel.Size = New System.Drawing.Size(198, 20)
        Me.chkEntratel.TabIndex = 6
        '
        'txtSezioneDoganale
        '
        Me.txtSezioneDoganale.Location = New System.Drawing.Point(526, 35)
        Me.txtSezioneDoganale.Name = "txtSezioneDoganale"
        Me.txtSezioneDoganale.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtSezioneDoganale.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtSezioneDoganale.Properties.MaxLength = 6
        Me.txtSezioneDoganale.Size = New System.Drawing.Size(75, 20)
        Me.txtSezioneDoganale.TabIndex = 5
        '
        'GroupControl4
        '
        Me.GroupControl4.Controls.Add(Me.cmdIntra1)
        Me.GroupControl4.Location = New System.Drawing.Point(12, 402)
        Me.GroupControl4.Name = "GroupControl4"
        Me.GroupControl4.Size = New System.Drawing.Size(171, 84)
        Me.GroupControl4.TabIndex = 6
        Me.GroupControl4.Text = "Cessioni intracomunitarie"
        '
        'cmdIntra1
        '
        Me.cmdIntra1.ImageOptions.SvgImage = CType(resources.GetObject("cmdIntra1.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.cmdIntra1.Location = New System.Drawing.Point(5, 26)
        Me.cmdIntra1.Name = "cmdIntra1"
        Me.cmdIntra1.Size = New System.Drawing.Size(161, 48)
        Me.cmdIntra1.TabIndex = 5
        Me.cmdIntra1.Text = "Modello INTRA-1"
        '
        'GroupControl5
        '
        Me.GroupControl5.Controls.Add(Me.cmdIntra2)
        Me.GroupControl5.Location = New System.Drawing.Point(189, 402)
        Me.GroupControl5.Name = "GroupControl5"
        Me.GroupControl5.Size = New System.Drawing.Size(171, 84)
        Me.GroupControl5.TabIndex = 7
        Me.GroupControl5.Text = "Acquisti intracomunitari"
        '
        'cmdIntra2
        '
        Me.cmdIntra2.ImageOptions.SvgImage = CType(resources.GetObject("cmdIntra2.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.cmdIntra2.Location = New System.Drawing.Point(5, 26)
        Me.cmdIntra2.Name = "cmdIntra2"
        Me.cmdIntra2.Size = New System.Drawing.Size(161, 48)
        Me.cmdIntra2.TabIndex = 6
        Me.cmdIntra2.Text = "   Modello INTRA-2"
        '
        'cmdRiepilogoTrimetri
        '
        Me.cmdRiepilogoTrimetri.ImageOptions.SvgImage = CType(resources.GetObject("cmdRiepilogoTrimetri.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.cmdRiepilogoTrimetri.Location = New System.Drawing.Point(366, 428)
        Me.cmdRiepilogoTrimetri.Name = "cmdRiepilogoTrimetri"
        Me.cmdRiepilogoTrimetri.Size = New System.Drawing.Size(155, 48)
        Me.cmdRiepilogoTrimetri.TabIndex = 10
        Me.cmdRiepilogoTrimetri.Text = "&Verifica periodicità"
        '
        'cmdCambioAzienda
        '
        Me.cmdCambioAzienda.ImageOptions.SvgImage = CType(resources.GetObject("cmdCambioAzienda.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.cmdCambioAzienda.Location = New System.Drawing.Point(710, 428)
        Me.cmdCambioAzienda.Name = "cmdCambioAzienda"
        Me.cmdCambioAzienda.Size = New System.Drawing.Size(133, 48)
        Me.cmdCambioAzienda.TabIndex = 11
        Me.cmdCambioAzienda.Text = "Elenco Aziende"
        '
        'cmdAggiornaDatiAna
        '
        Me.cmdAggiornaDatiAna.ImageOptions.SvgImage = CType(resources.GetObject("cmdAggiornaDatiAna.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.cmdAggiornaDatiAna.Location = New System.Drawing.Point(527, 428)
        Me.cmdAggiornaDatiAna.Name = "cmdAggiornaDatiAna"
        Me.cmdAggiornaDatiAna.Size = New System.Drawing.Size(177, 48)
        Me.cmdAggiornaDatiAna.TabIndex = 12
        Me.cmdAggiornaDatiAna.Text = "Aggiorna dati anagrafici" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "dei modelli importati"
        Me.cmdAggiornaDatiAna.ToolTip = "Serve ad aggiornare la ragione sociale" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "delle aziende i" & _
            "mportate da files esterni"
        '
        'frmGestioneModello
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(855, 496)
        Me.Controls.Add(Me.cmdAggiornaDatiAna)
        Me.Controls.Add(Me.cmdCambioAzienda)
        Me.Controls.Add(Me.cmdRiepilogoTrimetri)
        Me.Controls.Add(Me.GroupControl5)
        Me.Controls.Add(Me.GroupControl4)
        Me.Controls.Add(Me.GroupControl2)
        Me.Controls.Add(Me.GroupControl3)
        Me.Controls.Add(Me.GroupControl1)
        Me.IconOptions.Image = My.Resources.Resources.ZallaFenIntrastat
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmGestioneModello"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Elenchi riepilogativi intracomunitari dei beni e dei servizi 2023"
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.GroupControl1.PerformLayout()
        CType(Me.grpPerosnaFisica, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpPerosnaFisica.ResumeLayout(False)
        Me.grpPerosnaFisica.PerformLayout()
        CType(Me.txtNome.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCognome.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPartitaIVA.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpPerosnaGiuridica, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpPerosnaGiuridica.ResumeLayout(False)
        CType(Me.txtRagioneSociale.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl3.ResumeLayout(False)
        Me.GroupControl3.PerformLayout()
        CType(Me.txtDelegatoRagioneSociale.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDelegatoPartitaIVA.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        Me.GroupControl2.PerformLayout()
        CType(Me.txtProgressivoSede.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCodiceUA.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkEntratel.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSezioneDoganale.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl4.ResumeLayout(False)
        CType(Me.GroupControl5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl5.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents grpPerosnaFisica As DevExpress.XtraEditors.GroupControl
    Friend WithEvents txtNome As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtCognome As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtPartitaIVA As DevExpress.XtraEditors.TextEdit
    Friend WithEvents optPersona1 As System.Windows.Forms.RadioButton
    Friend WithEvents optPersona2 As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents grpPerosnaGiuridica As DevExpress.XtraEditors.GroupControl
    Friend WithEvents txtRagioneSociale As DevExpress.XtraEditors.TextEdit
    Friend WithEvents GroupControl3 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents txtDelegatoRagioneSociale As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtDelegatoPartitaIVA As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents txtCodiceUA As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblCodiceUA As System.Windows.Forms.Label
    Friend WithEvents chkEntratel As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents txtSezioneDoganale As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtProgressivoSede As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblProgressivoSede As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents GroupControl4 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GroupControl5 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents cmdIntra1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdIntra2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdRiepilogoTrimetri As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdCambioAzienda As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdAggiornaDatiAna As DevExpress.XtraEditors.SimpleButton
End Class
