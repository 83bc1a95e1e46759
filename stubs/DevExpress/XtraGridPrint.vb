' Stands in for DevExpress XtraGrid printing: the grid's pages (visible columns, rows, footer totals) for the print preview.
Imports System.Drawing.Printing
Imports System.Linq
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid

Namespace DevExpress.XtraGrid

    Partial Public Class GridControl

        ''' <summary>
        ''' Raises the view's PrintInitialize with a new printing system, then previews the visible
        ''' columns of every shown row, with the footer totals, in the orientation it was given.
        ''' </summary>
        Public Sub ShowRibbonPrintPreview()
            Dim ps As New DevExpress.XtraPrinting.PrintingSystemBase()
            If mMainView IsNot Nothing Then mMainView.OnPrintInitialize(ps)
            Dim prossima As Integer = 0
            ' The stub draws the pages itself from the inner DataGridView and shows them as images
            ' in a plain window with a tool strip. DevExpress's ShowRibbonPrintPreview opens its
            ' own ribbon print preview form instead.
            ps.MostraAnteprima(Name, FindForm(), Sub() prossima = 0, Sub(s, e) prossima = StampaPagina(e, prossima))
        End Sub

        ''' <summary>Prints the header and the rows from riga on; returns the first row left for the next page.</summary>
        Private Function StampaPagina(e As PrintPageEventArgs, riga As Integer) As Integer
            Dim colonne = mGrid.Columns.Cast(Of DataGridViewColumn)().
                Where(Function(c) c.Visible AndAlso c IsNot mCheckColumn).OrderBy(Function(c) c.DisplayIndex).ToList()
            Dim area = e.MarginBounds
            Dim totale = Math.Max(1, colonne.Sum(Function(c) c.Width))
            Dim scala = area.Width / totale
            Dim g = e.Graphics
            Using carattere As New Font("Arial", 8), grassetto As New Font("Arial", 8, FontStyle.Bold), penna As New Pen(Color.Gray)
                Dim altezza = CInt(carattere.GetHeight(g)) + 6
                Dim y = area.Top
                StampaRiga(g, colonne, area.Left, y, altezza, scala, grassetto, penna, Brushes.LightGray, Function(c) c.HeaderText, True)
                y += altezza
                While riga < mGrid.Rows.Count AndAlso y + altezza <= area.Bottom
                    Dim r = mGrid.Rows(riga)
                    StampaRiga(g, colonne, area.Left, y, altezza, scala, carattere, penna, Nothing, Function(c) TestoCella(r.Cells(c.Index)))
                    y += altezza
                    riga += 1
                End While
                e.HasMorePages = riga < mGrid.Rows.Count
                Dim v = Vista
                If Not e.HasMorePages AndAlso v IsNot Nothing AndAlso v.OptionsView.ShowFooter Then
                    If y + altezza > area.Bottom Then
                        e.HasMorePages = True
                    Else
                        StampaRiga(g, colonne, area.Left, y, altezza, scala, grassetto, penna, Brushes.WhiteSmoke,
                                   Function(c)
                                       Dim col = v.Columns.FirstOrDefault(Function(x) x.mGridColumn Is c)
                                       Return If(col Is Nothing, "", col.TestoTotali(mList))
                                   End Function)
                    End If
                End If
            End Using
            Return riga
        End Function

        Private Shared Sub StampaRiga(g As Graphics, colonne As List(Of DataGridViewColumn), x As Integer, y As Integer, altezza As Integer, scala As Double,
                                      carattere As Font, penna As Pen, sfondo As Brush, testo As Func(Of DataGridViewColumn, String),
                                      Optional intestazione As Boolean = False)
            For Each c In colonne
                Dim larghezza = CInt(c.Width * scala)
                Dim cella As New Rectangle(x, y, larghezza, altezza)
                If sfondo IsNot Nothing Then g.FillRectangle(sfondo, cella)
                g.DrawRectangle(penna, cella)
                Using formato As New StringFormat()
                    formato.LineAlignment = StringAlignment.Center
                    formato.Trimming = StringTrimming.EllipsisCharacter
                    formato.FormatFlags = StringFormatFlags.NoWrap
                    Select Case If(intestazione, c.HeaderCell.Style.Alignment, c.DefaultCellStyle.Alignment)
                        Case DataGridViewContentAlignment.MiddleRight : formato.Alignment = StringAlignment.Far
                        Case DataGridViewContentAlignment.MiddleCenter : formato.Alignment = StringAlignment.Center
                    End Select
                    g.DrawString(testo(c), carattere, Brushes.Black, New RectangleF(x + 2, y, larghezza - 4, altezza), formato)
                End Using
                x += larghezza
            Next
        End Sub

        Private Shared Function TestoCella(cella As DataGridViewCell) As String
            Dim valore = cella.FormattedValue
            If TypeOf valore Is Boolean Then Return If(CBool(valore), "X", "")
            If TypeOf valore Is CheckState Then Return If(CType(valore, CheckState) = CheckState.Checked, "X", "")
            Return If(valore Is Nothing, "", valore.ToString())
        End Function

    End Class

End Namespace
