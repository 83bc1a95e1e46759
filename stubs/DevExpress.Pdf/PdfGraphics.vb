' Stand-in for DevExpress.Pdf's PdfGraphics: collects DrawString calls (points from the page's top-left) and writes them with PdfSharpCore.
Imports System.Drawing
Imports PdfSharpCore.Drawing
Imports PdfSharpCore.Fonts

Namespace DevExpress.Pdf

    Public Class PdfGraphics
        Implements IDisposable

        Private Class Scritta
            Public Testo As String
            Public Carattere As Font
            Public Colore As Color
            Public Punto As PointF
        End Class

        Private ReadOnly Scritte As New List(Of Scritta)

        Shared Sub New()
            If Not TypeOf GlobalFontSettings.FontResolver Is RisolutoreCaratteri Then
                GlobalFontSettings.FontResolver = New RisolutoreCaratteri()
            End If
        End Sub

        ''' <summary>Text whose top-left corner lies at Punto, in points from the page's top-left corner.</summary>
        Public Sub DrawString(ByVal Testo As String, ByVal Carattere As Font, ByVal Pennello As Brush, ByVal Punto As PointF)
            Dim Colore As Color = Color.Black
            ' Only a SolidBrush passes its colour, so any other brush draws black in this stub;
            ' DevExpress fills the text with the brush it is given.
            If TypeOf Pennello Is SolidBrush Then Colore = CType(Pennello, SolidBrush).Color
            Scritte.Add(New Scritta With {.Testo = Testo, .Carattere = Carattere, .Colore = Colore, .Punto = Punto})
        End Sub

        ''' <summary>Writes everything drawn so far over the page's content.</summary>
        Public Sub AddToPageForeground(ByVal Pagina As PdfPage)
            Using Grafica As XGraphics = XGraphics.FromPdfPage(Pagina.Interna, XGraphicsPdfPageOptions.Append)
                For Each s As Scritta In Scritte
                    If String.IsNullOrEmpty(s.Testo) Then Continue For
                    Dim Stile As XFontStyle = XFontStyle.Regular
                    If s.Carattere.Bold Then Stile = Stile Or XFontStyle.Bold
                    If s.Carattere.Italic Then Stile = Stile Or XFontStyle.Italic
                    Dim Famiglia As String = s.Carattere.OriginalFontName
                    If String.IsNullOrEmpty(Famiglia) Then Famiglia = s.Carattere.Name
                    Dim Carattere As New XFont(Famiglia, s.Carattere.SizeInPoints, Stile, New XPdfFontOptions(PdfSharpCore.Pdf.PdfFontEncoding.Unicode))
                    Grafica.DrawString(s.Testo, Carattere, New XSolidBrush(XColor.FromArgb(s.Colore.ToArgb())), s.Punto.X, s.Punto.Y, XStringFormats.TopLeft)
                Next
            End Using
            Scritte.Clear()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Scritte.Clear()
        End Sub

    End Class

    ''' <summary>PdfSharpCore's font lookup, with a missing family replaced by an installed monospace one.</summary>
    Friend Class RisolutoreCaratteri
        Implements IFontResolver

        Private Const FamigliaSostitutiva As String = "DejaVu Sans Mono"
        Private ReadOnly Sistema As New PdfSharpCore.Utils.FontResolver() With {.NullIfFontNotFound = True}

        Public ReadOnly Property DefaultFontName As String Implements IFontResolver.DefaultFontName
            Get
                Return FamigliaSostitutiva
            End Get
        End Property

        Public Function GetFont(ByVal faceName As String) As Byte() Implements IFontResolver.GetFont
            Return Sistema.GetFont(faceName)
        End Function

        Public Function ResolveTypeface(ByVal familyName As String, ByVal isBold As Boolean, ByVal isItalic As Boolean) As FontResolverInfo Implements IFontResolver.ResolveTypeface
            Dim Trovato As FontResolverInfo = Sistema.ResolveTypeface(familyName, isBold, isItalic)
            If Trovato Is Nothing Then Trovato = Sistema.ResolveTypeface(FamigliaSostitutiva, isBold, isItalic)
            Return Trovato
        End Function

    End Class

End Namespace
