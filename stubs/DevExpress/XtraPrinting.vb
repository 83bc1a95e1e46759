' Stands in for DevExpress XtraPrinting: the printing system a list preview is made with, and its preview window.
Imports System.ComponentModel
Imports System.Drawing.Printing

Namespace DevExpress.XtraPrinting

    ''' <summary>Commands of the preview window, given by number.</summary>
    Public Enum PrintingSystemCommand
        None = 0
    End Enum

    Public Enum CommandVisibility
        None = 0
        All = 3
    End Enum

    Public Class XtraPageSettingsBase
        Public Property Landscape As Boolean
    End Class

    ''' <summary>
    ''' Page settings and command visibility of one preview. The preview draws the pages itself
    ''' (A4, one inch margins) so it opens also where no printer is installed; Stampa sends the same
    ''' pages to a printer chosen in the print dialog.
    ''' </summary>
    Public Class PrintingSystemBase
        Inherits Component

        Private ReadOnly mVisibilita As New Dictionary(Of PrintingSystemCommand, CommandVisibility)

        Public ReadOnly Property PageSettings As New XtraPageSettingsBase()

        Public Sub SetCommandVisibility(command As PrintingSystemCommand, visibility As CommandVisibility)
            mVisibilita(command) = visibility
        End Sub

        ''' <summary>Shows the pages drawn by disegna (called again from the start for each run, after inizio).</summary>
        Friend Sub MostraAnteprima(titolo As String, owner As IWin32Window, inizio As Action, disegna As PrintPageEventHandler)
            Dim pagina = If(PageSettings.Landscape, New Rectangle(0, 0, 1169, 827), New Rectangle(0, 0, 827, 1169))
            Dim margini = Rectangle.Inflate(pagina, -100, -100)
            Dim pagine As New List(Of Bitmap)
            inizio()
            Do
                Dim bmp As New Bitmap(pagina.Width, pagina.Height)
                bmp.SetResolution(100, 100)
                Dim altre As Boolean
                Using g = Graphics.FromImage(bmp)
                    g.Clear(Color.White)
                    Dim e As New PrintPageEventArgs(g, margini, pagina, New PageSettings() With {.Landscape = PageSettings.Landscape})
                    disegna(Me, e)
                    altre = e.HasMorePages
                End Using
                pagine.Add(bmp)
                If Not altre Then Exit Do
            Loop

            Using finestra As New Form(), barra As New ToolStrip(), pannello As New FlowLayoutPanel()
                finestra.Text = "Anteprima di stampa - " & titolo
                finestra.StartPosition = FormStartPosition.Manual
                finestra.Bounds = Screen.PrimaryScreen.WorkingArea
                pannello.Dock = DockStyle.Fill
                pannello.AutoScroll = True
                pannello.FlowDirection = FlowDirection.TopDown
                pannello.WrapContents = False
                pannello.BackColor = Color.DimGray
                For Each bmp In pagine
                    pannello.Controls.Add(New PictureBox() With {.Image = bmp, .SizeMode = PictureBoxSizeMode.AutoSize,
                                                                 .BorderStyle = BorderStyle.FixedSingle, .Margin = New Padding(20)})
                Next
                barra.Items.Add("Stampa...", Nothing, Sub() Stampa(titolo, finestra, inizio, disegna))
                barra.Items.Add("Chiudi", Nothing, Sub() finestra.Close())
                barra.Items.Add(New ToolStripLabel(pagine.Count & If(pagine.Count = 1, " pagina", " pagine")))
                finestra.Controls.Add(pannello)
                finestra.Controls.Add(barra)
                finestra.ShowDialog(owner)
            End Using
            For Each bmp In pagine
                bmp.Dispose()
            Next
        End Sub

        Private Sub Stampa(titolo As String, owner As IWin32Window, inizio As Action, disegna As PrintPageEventHandler)
            Try
                Using documento As New PrintDocument(), dialogo As New PrintDialog()
                    documento.DocumentName = titolo
                    documento.DefaultPageSettings.Landscape = PageSettings.Landscape
                    AddHandler documento.BeginPrint, Sub(s, e) inizio()
                    AddHandler documento.PrintPage, disegna
                    dialogo.Document = documento
                    If dialogo.ShowDialog(owner) = DialogResult.OK Then documento.Print()
                End Using
            Catch ex As Exception
                MessageBox.Show(owner, ex.Message, "Stampa", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub
    End Class

End Namespace
