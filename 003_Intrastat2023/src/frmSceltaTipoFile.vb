''' <summary>
''' Dialog for choosing the output file type. OK stores the choice in the shared
''' basModulo.TipoFileTelematico flag, with the first option meaning telematic. In demo mode, OK
''' behaves like Cancel and leaves the flag unchanged. The link label opens a help page.
''' </summary>
Public Class frmSceltaTipoFile

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        ' In demo builds the choice is refused. The dialog closes with Cancel so callers skip file
        ' generation, and TipoFileTelematico keeps its previous value.
        If basModulo.VersioneDemo Then
            Me.Enabled = True
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Close()
            Exit Sub
        End If
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        Me.DialogResult = System.Windows.Forms.DialogResult.OK

        ' DialogResult is already OK here, and the flag is set before Close so the caller reads
        ' the new value.
        If optTipoFile1.Checked Then
            basModulo.TipoFileTelematico = True
        Else
            basModulo.TipoFileTelematico = False
        End If

        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Public Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Opens the product FAQ page through ApriLink.
        ApriLink("https://www.softwarehouse.example/prodotti/intrastat/faq.aspx")
    End Sub
End Class
