Imports DevExpress.Pdf
Imports DevExpress.XtraEditors
Imports ADODB

Partial Public Class clsCreaModelliDev

    Public Sub CreaIntra2Allegato4(ByVal Dato() As String)
        ' Any run-time error jumps to ErrGestione, such as an index past the end of a short Dato
        ' array or a form file that fails to load. The answer from GestioneERRORE then decides
        ' whether the code resumes at the next statement or stops.
        On Error GoTo ErrGestione

        ' Dato(17), the first cell of the first table row, acts as the gate. When it is Nothing or
        ' empty the method returns before opening the form, so nothing is loaded, drawn or saved,
        ' even if header indices 1 to 16 hold data.
        If Dato(17) Is Nothing Then
            Exit Sub
        End If

        ' A value made only of spaces has a length above zero and passes this check, so the page
        ' is still produced.
        If Len(Dato(17)) = 0 Then
            Exit Sub
        End If

        Dim I As Short
        Dim PosX As Short
        Dim PosY As Short

        Dim processor As New PdfDocumentProcessor
        ' The form is loaded from PathModelli joined with a backslash and the fixed file name. If
        ' loading fails, the handler runs before g and Font have been assigned.
        processor.LoadDocument(PathModelli & "\Allegato 9 Mod. INTRA-2 Quater.pdf")
        ' Create a graphics object associated with the
        ' PdfDocumentProcessor instance which implements
        ' the IPdfRenderingEnvironment interface.
        Dim g As PdfGraphics = processor.CreateGraphics()

        ' Get the page to draw the graphics onto
        ' and add it to its foreground.
        Dim pages As IList(Of PdfPage) = processor.Document.Pages
        ' Text goes onto the last page, whatever the page count. A document with no pages would
        ' make the index -1 and raise an error.
        Dim page As PdfPage = pages(pages.Count - 1)

        ' Brush and Font are shared by every DrawString call, so all values print in the same
        ' black style.
        Dim Brush As SolidBrush = Brushes.Black
        ' Lucida Console is monospaced, so each character takes the same width and values keep a
        ' predictable length inside their cells. The font is created here and later released
        ' through RilasciaRisorse.
        Dim Font As New Font("Lucida Console", 8, FontStyle.Regular)
        ' p holds a layout position, and tmpPdfPoint holds what ConvertCoordinates returns for
        ' that position on page. Every field goes through this pair before it is drawn.
        Dim p As New PointF
        Dim tmpPdfPoint As New PointF


        ' Index 0 is skipped, so the first value drawn is Dato(1).
        I = 1

        ' Header line at Y 135, where indices 1 to 5 go at X 240, 255, 342, 411 and 425, each
        ' position written out directly.
        PosY = 135
        p = New PointF(240, PosY)
        ' Every call passes the same 96, 96 arguments, so all coordinates in this routine share
        ' one unit system. A new field must use the same values to line up with the rest.
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)
        I = I + 1

        p = New PointF(255, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)
        I = I + 1

        p = New PointF(342, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)
        I = I + 1

        p = New PointF(411, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)
        I = I + 1

        p = New PointF(425, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)
        I = I + 1

        ' From here PosX advances instead of being written out. Indices 6 to 12 sit 13 units apart
        ' at 521, 534, 547, 560, 573, 586 and 599, and indices 13 to 16 sit 15 units apart at 614,
        ' 629, 644 and 659.
        PosX = 521
        p = New PointF(PosX, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)
        PosX = PosX + 13

        I = I + 1
        p = New PointF(PosX, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)
        PosX = PosX + 13

        I = I + 1
        p = New PointF(PosX, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)
        PosX = PosX + 13

        I = I + 1
        p = New PointF(PosX, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)
        PosX = PosX + 13

        I = I + 1
        p = New PointF(PosX, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)
        PosX = PosX + 13

        I = I + 1
        p = New PointF(PosX, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)
        PosX = PosX + 13

        I = I + 1
        p = New PointF(PosX, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)
        ' The step widens from 13 to 15 here, so Dato(13) lands at 599 + 15 = 614 rather than 612.
        PosX = PosX + 15

        I = I + 1
        p = New PointF(PosX, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)
        PosX = PosX + 15

        I = I + 1
        p = New PointF(PosX, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)
        PosX = PosX + 15

        I = I + 1
        p = New PointF(PosX, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)
        ' The eleventh VAT digit, Dato(16), as IniziaStampa fills it.
        PosX = PosX + 15
        I = I + 1
        p = New PointF(PosX, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)

        ' First table row, indices 17 to 27. Every row uses the same eleven X positions: 40, 70,
        ' 129, 222, 290, 405, 480, 590, 660, 730, 786.
        PosY = 227

        I = I + 1
        p = New PointF(40, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)

        I = I + 1
        p = New PointF(70, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)

        I = I + 1
        p = New PointF(129, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)

        I = I + 1
        p = New PointF(222, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)

        I = I + 1
        p = New PointF(290, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)

        I = I + 1
        p = New PointF(405, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)

        I = I + 1
        p = New PointF(480, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)

        I = I + 1
        p = New PointF(590, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)

        I = I + 1
        p = New PointF(660, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)

        I = I + 1
        p = New PointF(730, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)

        I = I + 1
        p = New PointF(786, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)


        ' Second row: Y 227 + 21 = 248, with indices 28 to 38.
        PosY = PosY + 21

        I = I + 1
        p = New PointF(40, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)

        I = I + 1
        p = New PointF(70, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)

        I = I + 1
        p = New PointF(129, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)

        I = I + 1
        p = New PointF(222, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)

        I = I + 1
        p = New PointF(290, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)

        I = I + 1
        p = New PointF(405, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)

        I = I + 1
        p = New PointF(480, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)

        I = I + 1
        p = New PointF(590, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)

        I = I + 1
        p = New PointF(660, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)

        I = I + 1
        p = New PointF(730, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)

        I = I + 1
        p = New PointF(786, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)

        ' Third row at Y 269, with indices 39 to 49.
        PosY = PosY + 21

        I = I + 1
        p = New PointF(40, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)

        I = I + 1
        p = New PointF(70, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)

        I = I + 1
        p = New PointF(129, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)

        I = I + 1
        p = New PointF(222, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)

        I = I + 1
        p = New PointF(290, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)

        I = I + 1
        p = New PointF(405, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)

        I = I + 1
        p = New PointF(480, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)

        I = I + 1
        p = New PointF(590, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)

        I = I + 1
        p = New PointF(660, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)

        I = I + 1
        p = New PointF(730, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)

        I = I + 1
        p = New PointF(786, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)

        ' Fourth row at Y 290, with indices 50 to 60; it is the last row spaced 21 units below the
        ' one above.
        PosY = PosY + 21

        I = I + 1
        p = New PointF(40, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)

        I = I + 1
        p = New PointF(70, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)

        I = I + 1
        p = New PointF(129, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)

        I = I + 1
        p = New PointF(222, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)

        I = I + 1
        p = New PointF(290, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)

        I = I + 1
        p = New PointF(405, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)

        I = I + 1
        p = New PointF(480, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)

        I = I + 1
        p = New PointF(590, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)

        I = I + 1
        p = New PointF(660, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)

        I = I + 1
        p = New PointF(730, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)

        I = I + 1
        p = New PointF(786, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)

        ' Row spacing grows to 23 from here on, so the fifth row sits at Y 313 with indices 61 to
        ' 71.
        PosY = PosY + 23

        I = I + 1
        p = New PointF(40, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)

        I = I + 1
        p = New PointF(70, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)

        I = I + 1
        p = New PointF(129, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)

        I = I + 1
        p = New PointF(222, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)

        I = I + 1
        p = New PointF(290, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)

        I = I + 1
        p = New PointF(405, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)

        I = I + 1
        p = New PointF(480, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)

        I = I + 1
        p = New PointF(590, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)

        I = I + 1
        p = New PointF(660, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)

        I = I + 1
        p = New PointF(730, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)

        I = I + 1
        p = New PointF(786, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)

        ' Sixth row at Y 336, with indices 72 to 82.
        PosY = PosY + 23

        I = I + 1
        p = New PointF(40, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)

        I = I + 1
        p = New PointF(70, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)

        I = I + 1
        p = New PointF(129, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)

        I = I + 1
        p = New PointF(222, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)

        I = I + 1
        p = New PointF(290, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)

        I = I + 1
        p = New PointF(405, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)

        I = I + 1
        p = New PointF(480, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)

        I = I + 1
        p = New PointF(590, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)

        I = I + 1
        p = New PointF(660, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)

        I = I + 1
        p = New PointF(730, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)

        I = I + 1
        p = New PointF(786, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)

        ' Seventh row at Y 359, with indices 83 to 93.
        PosY = PosY + 23

        I = I + 1
        p = New PointF(40, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)

        I = I + 1
        p = New PointF(70, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)

        I = I + 1
        p = New PointF(129, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)

        I = I + 1
        p = New PointF(222, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)

        I = I + 1
        p = New PointF(290, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)

        I = I + 1
        p = New PointF(405, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)

        I = I + 1
        p = New PointF(480, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)

        I = I + 1
        p = New PointF(590, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)

        I = I + 1
        p = New PointF(660, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)

        I = I + 1
        p = New PointF(730, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)

        I = I + 1
        p = New PointF(786, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)

        ' Eighth and last full row at Y 382, with indices 94 to 104.
        PosY = PosY + 23

        I = I + 1
        p = New PointF(40, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)

        I = I + 1
        p = New PointF(70, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)

        I = I + 1
        p = New PointF(129, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)

        I = I + 1
        p = New PointF(222, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)

        I = I + 1
        p = New PointF(290, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)

        I = I + 1
        p = New PointF(405, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)

        I = I + 1
        p = New PointF(480, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)

        I = I + 1
        p = New PointF(590, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)

        I = I + 1
        p = New PointF(660, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)

        I = I + 1
        p = New PointF(730, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)

        I = I + 1
        p = New PointF(786, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)

        ' One more line at Y 405 holds a single value.
        PosY = PosY + 23

        ' Dato(105), the highest index read, is drawn only in the fourth column at X 222. An array
        ' shorter than 106 elements fails here or earlier and goes to ErrGestione.
        I = I + 1
        p = New PointF(222, PosY)
        tmpPdfPoint = ConvertCoordinates(p, page, 96, 96)
        g.DrawString(Dato(I), Font, Brush, tmpPdfPoint)


        ' The DrawString calls only record text on g, and AddToPageForeground places it on the
        ' page. It must come after the last draw and before SalvaFile, or the saved document
        ' carries none of the values.
        g.AddToPageForeground(page)

        ' SalvaFile receives the processor while it is still open. The release step comes after
        ' it, so the document is not released before it is written.
        SalvaFile(processor)

        ' The processor, the graphics object and the font are all handed to RilasciaRisorse on the
        ' normal path, and again on the error path below.
        RilasciaRisorse(processor, g, Font)

        ' Exit Sub keeps the normal path from falling through into the handler.
        Exit Sub
ErrGestione:
        ' GestioneERRORE receives the error number, its text and a label naming this routine. Any
        ' answer other than "N" resumes at the statement after the one that failed, so drawing and
        ' saving carry on with the remaining fields.
        If GestioneERRORE(Err.Number, Err.Description, "DLLStampaModello - CreaIntra2Allegato4", False) <> "N" Then
            Resume Next
        End If

        ' On the "N" answer the cursor is set back to the default and the same release as on the
        ' normal path is done. If the error struck before CreateGraphics or the font was created,
        ' g and Font are still Nothing at this point.
        Cursor.Current = Cursors.Default
        RilasciaRisorse(processor, g, Font)
        Exit Sub
    End Sub

End Class
