<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImportaCSV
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
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.optModello8 = New System.Windows.Forms.RadioButton()
        Me.optModello7 = New System.Windows.Forms.RadioButton()
        Me.optModello6 = New System.Windows.Forms.RadioButton()
        Me.optModello5 = New System.Windows.Forms.RadioButton()
        Me.optModello9 = New System.Windows.Forms.RadioButton()
        Me.optModello4 = New System.Windows.Forms.RadioButton()
        Me.optModello3 = New System.Windows.Forms.RadioButton()
        Me.optModello2 = New System.Windows.Forms.RadioButton()
        Me.optModello1 = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmdGeneraFileEsempio = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdImporta = New DevExpress.XtraEditors.SimpleButton()
        Me.chkIntestazioneSuPrimaRigaCSV = New DevExpress.XtraEditors.CheckEdit()
        Me.OpenFileDialogCSV = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialogCSV = New System.Windows.Forms.SaveFileDialog()
        Me.ProgressBarControl1 = New DevExpress.XtraEditors.ProgressBarControl()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        CType(Me.chkIntestazioneSuPrimaRigaCSV.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProgressBarControl1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupControl1
        '
        Me.GroupControl1.Controls.Add(Me.optModello8)
        Me.GroupControl1.Controls.Add(Me.optModello7)
        Me.GroupControl1.Controls.Add(Me.optModello6)
        Me.GroupControl1.Controls.Add(Me.optModello5)
        Me.GroupControl1.Controls.Add(Me.optModello9)
        Me.GroupControl1.Controls.Add(Me.optModello4)
        Me.GroupControl1.Controls.Add(Me.optModello3)
        Me.GroupControl1.Controls.Add(Me.optModello2)
        Me.GroupControl1.Controls.Add(Me.optModello1)
        Me.GroupControl1.Controls.Add(Me.Label2)
        Me.GroupControl1.Controls.Add(Me.Label1)
        Me.GroupControl1.Location = New System.Drawing.Point(12, 12)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(537, 157)
        Me.GroupControl1.TabIndex = 0
        Me.GroupControl1.Text = "Elenco modello da importare"
        '
        'optModello8
        '
        Me.optModello8.AutoSize = True
        Me.optModello8.Location = New System.Drawing.Point(262, 108)
        Me.optModello8.Name = "optModello8"
        Me.optModello8.Size = New System.Drawing.Size(230, 17)
        Me.optModello8.TabIndex = 14
        Me.optModello8.Text = "Modello Intra 2 Quinquies  (N. Campi = 15)"
        Me.optModello8.UseVisualStyleBackColor = True
        '
        'optModello7
        '
        Me.optModello7.AutoSize = True
        Me.optModello7.Location = New System.Drawing.Point(262, 85)
        Me.optModello7.Name = "optModello7"
        Me.optModello7.Size = New System.Drawing.Size(217, 17)
        Me.optModello7.TabIndex = 13
        Me.optModello7.Text = "Modello Intra 2 Quater  (N. Campi = 11)"
        Me.optModello7.UseVisualStyleBackColor = True
        '
        'optModello6
        '
        Me.optModello6.AutoSize = True
        Me.optModello6.Location = New System.Drawing.Point(262, 62)
        Me.optModello6.Name = "optModello6"
        Me.optModello6.Size = New System.Drawing.Size(199, 17)
        Me.optModello6.TabIndex = 12
        Me.optModello6.Text = "Modello Intra 2 Ter  (N. Campi = 12)"
        Me.optModello6.UseVisualStyleBackColor = True
        '
        'optModello5
        '
        Me.optModello5.AutoSize = True
        Me.optModello5.Location = New System.Drawing.Point(262, 39)
        Me.optModello5.Name = "optModello5"
        Me.optModello5.Size = New System.Drawing.Size(267, 17)
        Me.optModello5.TabIndex = 11
        Me.optModello5.Text = "Modello Intra 2 Bis - Dati statistici  (N. Campi = 16)"
        Me.optModello5.UseVisualStyleBackColor = True
        '
        'optModello9
        '
        Me.optModello9.AutoSize = True
        Me.optModello9.Location = New System.Drawing.Point(8, 131)
        Me.optModello9.Name = "optModello9"
        Me.optModello9.Size = New System.Drawing.Size(213, 17)
        Me.optModello9.TabIndex = 10
        Me.optModello9.Text = "Modello Intra 1 Sexsies  (N. Campi = 6)"
        Me.optModello9.UseVisualStyleBackColor = True
        '
        'optModello4
        '
        Me.optModello4.AutoSize = True
        Me.optModello4.Location = New System.Drawing.Point(8, 108)
        Me.optModello4.Name = "optModello4"
        Me.optModello4.Size = New System.Drawing.Size(230, 17)
        Me.optModello4.TabIndex = 9
        Me.optModello4.Text = "Modello Intra 1 Quinquies  (N. Campi = 14)"
        Me.optModello4.UseVisualStyleBackColor = True
        '
        'optModello3
        '
        Me.optModello3.AutoSize = True
        Me.optModello3.Location = New System.Drawing.Point(8, 85)
        Me.optModello3.Name = "optModello3"
        Me.optModello3.Size = New System.Drawing.Size(217, 17)
        Me.optModello3.TabIndex = 8
        Me.optModello3.Text = "Modello Intra 1 Quater  (N. Campi = 10)"
        Me.optModello3.UseVisualStyleBackColor = True
        '
        'optModello2
        '
        Me.optModello2.AutoSize = True
        Me.optModello2.Location = New System.Drawing.Point(8, 62)
        Me.optModello2.Name = "optModello2"
        Me.optModello2.Size = New System.Drawing.Size(199, 17)
        Me.optModello2.TabIndex = 7
        Me.optModello2.Text = "Modello Intra 1 Ter  (N. Campi = 12)"
        Me.optModello2.UseVisualStyleBackColor = True
        '
        'optModello1
        '
        Me.optModello1.AutoSize = True
        Me.optModello1.Checked = True
        Me.optModello1.Location = New System.Drawing.Point(8, 39)
        Me.optModello1.Name = "optModello1"
        Me.optModello1.Size = New System.Drawing.Size(193, 17)
        Me.optModello1.TabIndex = 6
        Me.optModello1.TabStop = True
        Me.optModello1.Text = "Modello Intra 1 Bis (N. Campi = 15)"
        Me.optModello1.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(259, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(44, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Acquisti"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(5, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(46, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Cessioni"
        '
        'GroupControl2
        '
        Me.GroupControl2.Controls.Add(Me.Label3)
        Me.GroupControl2.Location = New System.Drawing.Point(12, 175)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(537, 68)
        Me.GroupControl2.TabIndex = 1
        Me.GroupControl2.Text = "N.B."
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(24, 29)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(488, 32)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "I file da importare devono essere con estensione .CSV e i campi devono essere del" &
    "imitati dal punto e virgola (;), devono poi rispettare il numero di campi previs" &
    "to da ogni modello. "
        '
        'cmdGeneraFileEsempio
        '
        Me.cmdGeneraFileEsempio.Location = New System.Drawing.Point(12, 249)
        Me.cmdGeneraFileEsempio.Name = "cmdGeneraFileEsempio"
        Me.cmdGeneraFileEsempio.Size = New System.Drawing.Size(146, 29)
        Me.cmdGeneraFileEsempio.TabIndex = 2
        Me.cmdGeneraFileEsempio.Text = "&Genera file di esempio"
        '
        'cmdImporta
        '
        Me.cmdImporta.Location = New System.Drawing.Point(431, 249)
        Me.cmdImporta.Name = "cmdImporta"
        Me.cmdImporta.Size = New System.Drawing.Size(118, 29)
        Me.cmdImporta.TabIndex = 4
        Me.cmdImporta.Text = "&Importa"
        '
        'chkIntestazioneSuPrimaRigaCSV
        '
        Me.chkIntestazioneSuPrimaRigaCSV.Location = New System.Drawing.Point(227, 254)
        Me.chkIntestazioneSuPrimaRigaCSV.Name = "chkIntestazioneSuPrimaRigaCSV"
        Me.chkIntestazioneSuPrimaRigaCSV.Properties.Caption = "Escludi prima riga (Titoli dei campi)"
        Me.chkIntestazioneSuPrimaRigaCSV.Size = New System.Drawing.Size(198, 20)
        Me.chkIntestazioneSuPrimaRigaCSV.TabIndex = 7
        '
        'OpenFileDialogCSV
        '
        Me.OpenFileDialogCSV.Filter = "Testo delimitato (*.csv)|*.csv"
        '
        'SaveFileDialogCSV
        '
        Me.SaveFileDialogCSV.Filter = "Testo delimitato (*.csv)|*.csv"
        '
        'ProgressBarControl1
        '
        Me.ProgressBarControl1.Location = New System.Drawing.Point(12, 284)
        Me.ProgressBarControl1.Name = "ProgressBarControl1"
        Me.ProgressBarControl1.Size = New System.Drawing.Size(537, 18)
        Me.ProgressBarControl1.TabIndex = 8
        '
        'frmImportaCSV
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(561, 307)
        Me.Controls.Add(Me.ProgressBarControl1)
        Me.Controls.Add(Me.chkIntestazioneSuPrimaRigaCSV)
        Me.Controls.Add(Me.cmdImporta)
        Me.Controls.Add(Me.cmdGeneraFileEsempio)
        Me.Controls.Add(Me.GroupControl2)
        Me.Controls.Add(Me.GroupControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.IconOptions.Image = My.Resources.Resources.ZallaFenIntrastat
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmImportaCSV"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Import elenchi modelli da file .CSV"
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.GroupControl1.PerformLayout()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        CType(Me.chkIntestazioneSuPrimaRigaCSV.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProgressBarControl1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents optModello8 As RadioButton
    Friend WithEvents optModello7 As RadioButton
    Friend WithEvents optModello6 As RadioButton
    Friend WithEvents optModello5 As RadioButton
    Friend WithEvents optModello9 As RadioButton
    Friend WithEvents optModello4 As RadioButton
    Friend WithEvents optModello3 As RadioButton
    Friend WithEvents optModello2 As RadioButton
    Friend WithEvents optModello1 As RadioButton
    Friend WithEvents Label3 As Label
    Friend WithEvents cmdGeneraFileEsempio As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdImporta As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents chkIntestazioneSuPrimaRigaCSV As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents OpenFileDialogCSV As OpenFileDialog
    Friend WithEvents SaveFileDialogCSV As SaveFileDialog
    Friend WithEvents ProgressBarControl1 As DevExpress.XtraEditors.ProgressBarControl
End Class
