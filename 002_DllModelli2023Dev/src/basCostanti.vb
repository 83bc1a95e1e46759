Imports DevExpress.Pdf

Module basCostanti

    ''' <summary>
    ''' Turns a layout point, in units of 1/dpi inch from the page's top-left corner, into the point
    ''' where PdfGraphics draws on that page (points, 1/72 inch, from the same corner).
    ''' </summary>
    Public Function ConvertCoordinates(ByVal Punto As PointF, ByVal Pagina As PdfPage, ByVal DpiX As Single, ByVal DpiY As Single) As PointF
        Return New PointF(Punto.X * 72 / DpiX, Punto.Y * 72 / DpiY)
    End Function

End Module
