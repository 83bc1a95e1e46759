''' <summary>
''' Avviso versione dimostrativa: stampa e creazione file richiedono la licenza.
''' </summary>
Public Class frmLicenza

    Private Sub cmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click
        Close()
    End Sub

End Class
