<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSceltaModello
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
        Me.grpModello = New DevExpress.XtraEditors.GroupControl()
        Me.optModello2 = New System.Windows.Forms.RadioButton()
        Me.optModello1 = New System.Windows.Forms.RadioButton()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        CType(Me.grpModello, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpModello.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpModello
        '
        Me.grpModello.Controls.Add(Me.optModello2)
        Me.grpModello.Controls.Add(Me.optModello1)
        Me.grpModello.Location = New System.Drawing.Point(12, 12)
        Me.grpModello.Name = "grpModello"
        Me.grpModello.Size = New System.Drawing.Size(235, 87)
        Me.grpModello.TabIndex = 0
        Me.grpModello.Text = "Modello"
        '
        'optModello2
        '
        Me.optModello2.AutoSize = True
        Me.optModello2.Location = New System.Drawing.Point(18, 57)
        Me.optModello2.Name = "optModello2"
        Me.optModello2.Size = New System.Drawing.Size(201, 17)
        Me.optModello2.TabIndex = 8
        Me.optModello2.Text = "Richiama modello esistente (cessioni)"
        Me.optModello2.UseVisualStyleBackColor = True
        '
        'optModello1
        '
        Me.optModello1.AutoSize = True
        Me.optModello1.Checked = True
        Me.optModello1.Location = New System.Drawing.Point(18, 34)
        Me.optModello1.Name = "optModello1"
        Me.optModello1.Size = New System.Drawing.Size(201, 17)
        Me.optModello1.TabIndex = 7
        Me.optModello1.TabStop = True
        Me.optModello1.Text = "Crea nuovo modello Intra1 (cessioni)"
        Me.optModello1.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(50, 107)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.BackColor = System.Drawing.SystemColors.Control
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        Me.OK_Button.UseVisualStyleBackColor = False
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.BackColor = System.Drawing.SystemColors.Control
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Annulla"
        Me.Cancel_Button.UseVisualStyleBackColor = False
        '
        'frmSceltaModello
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(259, 154)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.grpModello)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.IconOptions.Image = My.Resources.Resources.ZallaFenIntrastat
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSceltaModello"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Modello"
        CType(Me.grpModello, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpModello.ResumeLayout(False)
        Me.grpModello.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpModello As DevExpress.XtraEditors.GroupControl
    Friend WithEvents optModello2 As System.Windows.Forms.RadioButton
    Friend WithEvents optModello1 As System.Windows.Forms.RadioButton
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
End Class
