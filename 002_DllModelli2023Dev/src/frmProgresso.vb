''' <summary>
''' Small modeless window shown while the PDF pages are built; the callers show, refresh and close it.
''' </summary>
Public Class frmProgresso
    Inherits Form

    Public Sub New()
        Text = "Creazione PDF"
        FormBorderStyle = FormBorderStyle.FixedToolWindow
        StartPosition = FormStartPosition.CenterScreen
        ShowInTaskbar = False
        ControlBox = False
        ClientSize = New Size(260, 60)
        Controls.Add(New Label With {.Text = "Creazione PDF in corso...", .Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter})
    End Sub
End Class
