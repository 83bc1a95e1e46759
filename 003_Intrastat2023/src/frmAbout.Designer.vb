<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAbout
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAbout))
        Me.PictureBoxOnda = New System.Windows.Forms.PictureBox()
        Me.Copyright = New System.Windows.Forms.Label()
        Me.ApplicationTitle = New System.Windows.Forms.Label()
        Me.Version = New System.Windows.Forms.Label()
        Me.LinkLabelEmail = New System.Windows.Forms.LinkLabel()
        Me.lblEmail = New System.Windows.Forms.Label()
        Me.LinkLabelWWW = New System.Windows.Forms.LinkLabel()
        Me.lblWWW = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.sldPriorita = New DevExpress.XtraEditors.TrackBarControl()
        Me.TimeSpanChartRangeControlClient1 = New DevExpress.XtraEditors.TimeSpanChartRangeControlClient()
        Me.cmdOK = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdInformazioni = New DevExpress.XtraEditors.SimpleButton()
        Me.PictureBoxLogo = New System.Windows.Forms.PictureBox()
        CType(Me.PictureBoxOnda, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sldPriorita, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sldPriorita.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TimeSpanChartRangeControlClient1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBoxOnda
        '
        Me.PictureBoxOnda.BackColor = System.Drawing.Color.Transparent
        Me.PictureBoxOnda.Dock = System.Windows.Forms.DockStyle.Top
        Me.PictureBoxOnda.Image = CType(resources.GetObject("PictureBoxOnda.Image"), System.Drawing.Image)
        Me.PictureBoxOnda.InitialImage = CType(resources.GetObject("PictureBoxOnda.InitialImage"), System.Drawing.Image)
        Me.PictureBoxOnda.Location = New System.Drawing.Point(0, 0)
        Me.PictureBoxOnda.Name = "PictureBoxOnda"
        Me.PictureBoxOnda.Size = New System.Drawing.Size(494, 71)
        Me.PictureBoxOnda.TabIndex = 38
        Me.PictureBoxOnda.TabStop = False
        '
        'Copyright
        '
        Me.Copyright.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Copyright.AutoSize = True
        Me.Copyright.BackColor = System.Drawing.Color.Transparent
        Me.Copyright.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Copyright.Location = New System.Drawing.Point(9, 172)
        Me.Copyright.Name = "Copyright"
        Me.Copyright.Size = New System.Drawing.Size(142, 15)
        Me.Copyright.TabIndex = 50
        Me.Copyright.Text = "Copyright Studio Esempio Srl"
        '
        'ApplicationTitle
        '
        Me.ApplicationTitle.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ApplicationTitle.AutoSize = True
        Me.ApplicationTitle.BackColor = System.Drawing.Color.Transparent
        Me.ApplicationTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ApplicationTitle.Location = New System.Drawing.Point(8, 138)
        Me.ApplicationTitle.Name = "ApplicationTitle"
        Me.ApplicationTitle.Size = New System.Drawing.Size(109, 20)
        Me.ApplicationTitle.TabIndex = 49
        Me.ApplicationTitle.Text = "Intrastat 2023"
        Me.ApplicationTitle.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Version
        '
        Me.Version.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Version.AutoSize = True
        Me.Version.BackColor = System.Drawing.Color.Transparent
        Me.Version.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Version.Location = New System.Drawing.Point(9, 158)
        Me.Version.Name = "Version"
        Me.Version.Size = New System.Drawing.Size(108, 15)
        Me.Version.TabIndex = 48
        Me.Version.Text = "Versione {0}.{1:00}"
        '
        'LinkLabelEmail
        '
        Me.LinkLabelEmail.AutoSize = True
        Me.LinkLabelEmail.Location = New System.Drawing.Point(65, 262)
        Me.LinkLabelEmail.Name = "LinkLabelEmail"
        Me.LinkLabelEmail.Size = New System.Drawing.Size(106, 13)
        Me.LinkLabelEmail.TabIndex = 47
        Me.LinkLabelEmail.TabStop = True
        Me.LinkLabelEmail.Text = "info@zallafen.it"
        '
        'lblEmail
        '
        Me.lblEmail.AutoSize = True
        Me.lblEmail.Location = New System.Drawing.Point(9, 262)
        Me.lblEmail.Name = "lblEmail"
        Me.lblEmail.Size = New System.Drawing.Size(35, 13)
        Me.lblEmail.TabIndex = 46
        Me.lblEmail.Text = "Email:"
        '
        'LinkLabelWWW
        '
        Me.LinkLabelWWW.AutoSize = True
        Me.LinkLabelWWW.Location = New System.Drawing.Point(66, 249)
        Me.LinkLabelWWW.Name = "LinkLabelWWW"
        Me.LinkLabelWWW.Size = New System.Drawing.Size(106, 13)
        Me.LinkLabelWWW.TabIndex = 45
        Me.LinkLabelWWW.TabStop = True
        Me.LinkLabelWWW.Text = "www.zallafen.it"
        '
        'lblWWW
        '
        Me.lblWWW.AutoSize = True
        Me.lblWWW.Location = New System.Drawing.Point(9, 249)
        Me.lblWWW.Name = "lblWWW"
        Me.lblWWW.Size = New System.Drawing.Size(54, 13)
        Me.lblWWW.TabIndex = 44
        Me.lblWWW.Text = "Web Site:"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(242, 218)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(130, 13)
        Me.Label8.TabIndex = 43
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(9, 226)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(113, 13)
        Me.Label7.TabIndex = 42
        Me.Label7.Text = "Via Esempio n. 1"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(9, 213)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(143, 13)
        Me.Label6.TabIndex = 41
        Me.Label6.Text = "00000 Citta Esempio (XX)"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(9, 200)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(91, 13)
        Me.Label5.TabIndex = 40
        Me.Label5.Text = "Studio Esempio S.r.l."
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(9, 187)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(132, 13)
        Me.Label4.TabIndex = 39
        Me.Label4.Text = "Analisi e Programmazione:"
        '
        'sldPriorita
        '
        Me.sldPriorita.EditValue = Nothing
        Me.sldPriorita.Location = New System.Drawing.Point(437, 77)
        Me.sldPriorita.Name = "sldPriorita"
        Me.sldPriorita.Properties.LabelAppearance.Options.UseTextOptions = True
        Me.sldPriorita.Properties.LabelAppearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.sldPriorita.Properties.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.sldPriorita.Size = New System.Drawing.Size(45, 210)
        Me.sldPriorita.TabIndex = 51
        Me.sldPriorita.Visible = False
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(380, 298)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(102, 23)
        Me.cmdOK.TabIndex = 52
        Me.cmdOK.Text = "&Ok"
        '
        'cmdInformazioni
        '
        Me.cmdInformazioni.Location = New System.Drawing.Point(12, 298)
        Me.cmdInformazioni.Name = "cmdInformazioni"
        Me.cmdInformazioni.Size = New System.Drawing.Size(102, 23)
        Me.cmdInformazioni.TabIndex = 53
        Me.cmdInformazioni.Text = "Informazioni"
        '
        'PictureBoxLogo
        '
        Me.PictureBoxLogo.BackColor = System.Drawing.Color.Transparent
        Me.PictureBoxLogo.Image = CType(resources.GetObject("PictureBoxLogo.Image"), System.Drawing.Image)
        Me.PictureBoxLogo.InitialImage = CType(resources.GetObject("PictureBoxLogo.InitialImage"), System.Drawing.Image)
        Me.PictureBoxLogo.Location = New System.Drawing.Point(0, 64)
        Me.PictureBoxLogo.Name = "PictureBoxLogo"
        Me.PictureBoxLogo.Size = New System.Drawing.Size(431, 71)
        Me.PictureBoxLogo.TabIndex = 54
        Me.PictureBoxLogo.TabStop = False
        '
        'frmAbout
        '
        Me.Appearance.BackColor = System.Drawing.Color.White
        Me.Appearance.Options.UseBackColor = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(494, 333)
        Me.Controls.Add(Me.PictureBoxLogo)
        Me.Controls.Add(Me.cmdInformazioni)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.sldPriorita)
        Me.Controls.Add(Me.Copyright)
        Me.Controls.Add(Me.ApplicationTitle)
        Me.Controls.Add(Me.Version)
        Me.Controls.Add(Me.LinkLabelEmail)
        Me.Controls.Add(Me.lblEmail)
        Me.Controls.Add(Me.LinkLabelWWW)
        Me.Controls.Add(Me.lblWWW)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.PictureBoxOnda)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.IconOptions.Image = My.Resources.Resources.ZallaFenIntrastat
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAbout"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Intrastat 2023"
        CType(Me.PictureBoxOnda, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sldPriorita.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sldPriorita, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TimeSpanChartRangeControlClient1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents PictureBoxOnda As PictureBox
    Friend WithEvents Copyright As Label
    Friend WithEvents ApplicationTitle As Label
    Friend WithEvents Version As Label
    Friend WithEvents LinkLabelEmail As LinkLabel
    Friend WithEvents lblEmail As Label
    Friend WithEvents LinkLabelWWW As LinkLabel
    Friend WithEvents lblWWW As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents sldPriorita As DevExpress.XtraEditors.TrackBarControl
    Friend WithEvents TimeSpanChartRangeControlClient1 As DevExpress.XtraEditors.TimeSpanChartRangeControlClient
    Friend WithEvents cmdOK As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdInformazioni As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents PictureBoxLogo As PictureBox
End Class
