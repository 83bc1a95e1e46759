Imports System.Drawing
Imports System.Text
Imports DevExpress.Pdf
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Docs
Imports ADODB
Imports Path = System.IO.Path
Imports StringBuilder = System.Text.StringBuilder
Imports Font = System.Drawing.Font
Imports FontStyle = System.Drawing.FontStyle
Imports System.IO


Partial Public Class clsCreaModelliDev


    ''' <summary>
    ''' Fills the annex from Dato and saves it. Layout of Dato, by index: 1 to 16 are header fields,
    ''' 17 to 124 are nine table rows of 12 fields each, and 125 and 126 are two values printed
    ''' below the table. Dato(0) is never read, so the array needs an upper bound of at least 126.
    ''' </summary>
    Public Sub CreaIntra1Allegato3(Dato() As String)

        ' The handler is set before the guard, so a Nothing array already fails into errHandler on
        ' the Dato(17) read.
        On Error GoTo errHandler

        ' Only the first row's progressive is checked. If it is missing, the method returns
        ' before the template is loaded, and no file is saved.
        If Dato(17) Is Nothing Then Exit Sub
        ' Len returns 0 for Nothing as well as for an empty string, so both end the method here. A
        ' value of one space has length 1, passes both tests, and causes the template to be
        ' loaded, filled and saved.
        If Len(Dato(17)) = 0 Then Exit Sub

        ' X and Y are Short and are widened to Single when passed to PointF. The largest values
        ' used are X 700 and Y 424, well inside the Short range.
        Dim Y As Short, X As Short

        '   riempimento documento

        Dim objPDFDocumentProcessor As New PdfDocumentProcessor
        ' The template name is fixed. If the file is missing or cannot be read, the error goes to
        ' errHandler rather than to the caller.
        objPDFDocumentProcessor.LoadDocument(PathModelli & "\Allegato 3 Mod. INTRA-1 Ter.pdf")

        ' Drawing on g does not go onto a page until AddToPageForeground is called at the end.
        Dim g As PdfGraphics = objPDFDocumentProcessor.CreateGraphics
        ' Pages is read after LoadDocument, so it is the template's page list. A template with
        ' zero pages makes p.Count - 1 equal -1, and the index on the next page lookup fails into
        ' errHandler.
        Dim p As IList(Of PdfPage) = objPDFDocumentProcessor.Document.Pages

        ' All text goes on the last page only. If the template gains or loses pages, the same
        ' coordinates land on a different page.
        Dim objPDFPage As PdfPage = p(p.Count - 1)

        ' Brushes.Black is the shared System.Drawing instance, which is why sb is not handed to
        ' RilasciaRisorse along with the graphics, font and processor.
        Dim sb As SolidBrush = CType(Brushes.Black, SolidBrush)
        ' Lucida Console is monospaced, so a string's printed width depends only on its character
        ' count. The fixed column positions below assume this 8-point size.
        Dim objFont1 As New Font("Lucida Console", 8, FontStyle.Regular)

        ' StartingPoint holds a position in the template's measuring units, and EndingPoint holds
        ' what ConvertCoordinates returns for it. Only EndingPoint is ever passed to DrawString.
        Dim StartingPoint As PointF
        Dim EndingPoint As PointF
        ' Both points are reassigned before every DrawString below, so no position carries over
        ' from one field to the next.
        StartingPoint = New PointF()
        EndingPoint = New PointF()

        ' i is the running index into Dato. Every field below takes the next index, so inserting
        ' or removing one draw call shifts every later field.
        Dim i As Short

        ' In this first block each draw comes before its increment, so i still equals the index
        ' just printed when the next position is set. Starting i at 0 would move every field one
        ' box later.
        i = 1
        ' Header baseline. All 16 header fields share this Y.
        Y = 139
        ' Nel caso di un identificativo fiscale italiano
        StartingPoint = New PointF(259, Y)
        ' Every position in this method goes through ConvertCoordinates with 96, 96. New positions
        ' must be measured in the same units as the existing ones to line up.
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        ' Dato(1) goes at X 259 on Y 139. Only Dato(17) was tested above, so a Nothing or empty
        ' value here is passed to DrawString unchanged.
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)
        i = i + 1
        ' Dato(2) at X 273, 14 units right of Dato(1). These first five X values are literals, so
        ' moving one leaves the others in place.
        StartingPoint = New PointF(273, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)
        i = i + 1
        ' Dato(3) at X 349.
        StartingPoint = New PointF(349, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)
        i = i + 1
        ' Dato(4) at X 411.
        StartingPoint = New PointF(411, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)
        i = i + 1
        ' Dato(5) at X 423, 12 units right of Dato(4).
        StartingPoint = New PointF(423, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        ' After this draw i is 5. From the next block on, each increment comes before its draw, so
        ' the indices stay consecutive: Dato(6) goes to X 510 and Dato(5) is not printed twice.
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)

        ' From here the header boxes are placed by stepping X rather than by absolute values.
        ' Changing one step moves every box after it.
        X = 510
        ' The jump from 423 to 510 is set by the literal above, not by a step. Every box after it
        ' is derived from X, so changing 510 shifts Dato(6) to Dato(16) together.
        i = i + 1 '- in casella
        StartingPoint = New PointF(X, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)

        ' The first three boxes are 11 apart: X = 510, 521, 532 for Dato(6) to Dato(8).
        X = X + 11  '(NE*) 
        ' 510 + 11 gives X 521 for Dato(7).
        i = i + 1 '- in casella
        StartingPoint = New PointF(X, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)

        ' 521 + 11 gives X 532 for Dato(8). This is the last 11-unit step.
        X = X + 11 'At12
        i = i + 1 '- in casella
        StartingPoint = New PointF(X, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)

        ' From here the step is 13: X = 545, 558, 571, 584, 597, 610, 623, 636 for Dato(9) to
        ' Dato(16).
        X = X + 13   'K/G 
        ' 532 + 13 gives X 545 for Dato(9). Because the steps accumulate, changing this 13 to 12
        ' moves Dato(9) through Dato(16) one unit left each.
        i = i + 1
        StartingPoint = New PointF(X, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)

        ' X 558 for Dato(10).
        X = X + 13 'L
        i = i + 1
        StartingPoint = New PointF(X, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)

        ' X 571 for Dato(11).
        X = X + 13   'M
        i = i + 1
        StartingPoint = New PointF(X, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)

        ' X 584 for Dato(12).
        X = X + 13   'N
        i = i + 1
        StartingPoint = New PointF(X, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)

        ' X 597 for Dato(13).
        X = X + 13   'U
        i = i + 1
        StartingPoint = New PointF(X, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)

        ' X 610 for Dato(14).
        X = X + 13   'V
        i = i + 1
        StartingPoint = New PointF(X, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)

        ' X 623 for Dato(15).
        X = X + 13   'W
        i = i + 1
        StartingPoint = New PointF(X, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)

        ' X 636 for Dato(16). i ends the header at 16, and the table relies on this: its first
        ' increment brings i to 17.
        X = X + 13   'X
        i = i + 1
        StartingPoint = New PointF(X, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        ' X is not read after this draw. The table columns use literal X values, so changing the
        ' header steps does not move any table cell.
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)


        '------------------ inizio tabella ---------------

        Y = 224

        ' First table row at Y = 224. i is 17 here, the first index after the 16 header fields.
        i = i + 1
        ' Each row uses the same 12 column X values: 56, 87, 133, 172, 234, 286, 378, 426, 528,
        ' 558, 589, 700. A change to a column must be repeated in all nine rows.
        StartingPoint = New PointF(56, Y)
        ' Dato(17), the value tested by the guard at the top, is drawn in column 1 at X 56. Since
        ' only this cell is tested, rows 2 to 9 are still drawn when their values are empty.
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)
        ' Column 2 at X 87, 31 units right of column 1. In row one it carries Dato(18).
        i = i + 1
        StartingPoint = New PointF(87, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)
        i = i + 1
        ' Column 3 at X 133, Dato(19) in row one.
        StartingPoint = New PointF(133, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)

        i = i + 1
        ' Column 4 at X 172. The same column is 12 indices apart from row to row: Dato(20) in row
        ' one, Dato(32) in row two, Dato(116) in row nine.
        StartingPoint = New PointF(172, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)

        i = i + 1
        ' Column 5 at X 234, Dato(21) in row one.
        StartingPoint = New PointF(234, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)

        i = i + 1
        ' Column 6 at X 286, Dato(22) in row one.
        StartingPoint = New PointF(286, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)

        i = i + 1
        ' Column 7 at X 378, Dato(23) in row one. Dato(125) below the table uses this same X.
        StartingPoint = New PointF(378, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)

        i = i + 1
        ' Column 8 at X 426, Dato(24) in row one. Dato(126) below the table shares this X.
        StartingPoint = New PointF(426, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)

        i = i + 1
        ' Column 9 at X 528, Dato(25) in row one.
        StartingPoint = New PointF(528, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)

        i = i + 1
        ' Column 10 at X 558, Dato(26) in row one.
        StartingPoint = New PointF(558, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)

        i = i + 1
        ' Column 11 at X 589, Dato(27) in row one.
        StartingPoint = New PointF(589, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)

        i = i + 1
        ' Column 12 at X 700, the widest gap in the row at 111 units after column 11. After this
        ' increment i is 28. In general, after row r, i equals 16 + 12 × r; for example, row 5
        ' ends at 16 + 60 = 76.
        StartingPoint = New PointF(700, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)

        ' Rows 1 to 5 are 21 apart: Y = 224, 245, 266, 287, 308. This row takes Dato(29) to
        ' Dato(40).
        Y = Y + 21
        ' i becomes 29 and Y is 245 for this row's first cell.
        i = i + 1
        StartingPoint = New PointF(56, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)
        i = i + 1
        StartingPoint = New PointF(87, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)
        i = i + 1
        StartingPoint = New PointF(133, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)

        i = i + 1
        StartingPoint = New PointF(172, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)

        i = i + 1
        StartingPoint = New PointF(234, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)

        i = i + 1
        StartingPoint = New PointF(286, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)

        i = i + 1
        StartingPoint = New PointF(378, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)

        i = i + 1
        StartingPoint = New PointF(426, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)

        i = i + 1
        StartingPoint = New PointF(528, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)

        i = i + 1
        StartingPoint = New PointF(558, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)

        i = i + 1
        StartingPoint = New PointF(589, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)

        i = i + 1
        StartingPoint = New PointF(700, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        ' Last cell of row two. i is 40 here, so the next row starts at 41.
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)

        ' Third row, Dato(41) to Dato(52).
        Y = Y + 21
        ' Y is 266 and i becomes 41.
        i = i + 1
        StartingPoint = New PointF(56, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)
        i = i + 1
        StartingPoint = New PointF(87, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)
        i = i + 1
        StartingPoint = New PointF(133, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)

        i = i + 1
        StartingPoint = New PointF(172, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)

        i = i + 1
        StartingPoint = New PointF(234, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)

        i = i + 1
        StartingPoint = New PointF(286, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)

        i = i + 1
        StartingPoint = New PointF(378, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)

        i = i + 1
        StartingPoint = New PointF(426, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)

        i = i + 1
        StartingPoint = New PointF(528, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)

        i = i + 1
        StartingPoint = New PointF(558, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)

        i = i + 1
        StartingPoint = New PointF(589, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)

        i = i + 1
        StartingPoint = New PointF(700, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        ' Row three ends at Dato(52).
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)

        ' Fourth row, Dato(53) to Dato(64).
        Y = Y + 21
        ' Y is 287 and i becomes 53.
        i = i + 1
        StartingPoint = New PointF(56, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)
        i = i + 1
        StartingPoint = New PointF(87, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)
        i = i + 1
        StartingPoint = New PointF(133, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)

        i = i + 1
        StartingPoint = New PointF(172, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)

        i = i + 1
        StartingPoint = New PointF(234, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)

        i = i + 1
        StartingPoint = New PointF(286, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)

        i = i + 1
        StartingPoint = New PointF(378, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)

        i = i + 1
        StartingPoint = New PointF(426, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)

        i = i + 1
        StartingPoint = New PointF(528, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)

        i = i + 1
        StartingPoint = New PointF(558, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)

        i = i + 1
        StartingPoint = New PointF(589, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)

        i = i + 1
        StartingPoint = New PointF(700, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        ' Row four ends at Dato(64).
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)

        ' Fifth row, Dato(65) to Dato(76).
        Y = Y + 21
        ' Y is 308 and i becomes 65, the last row spaced 21 from the one above.
        i = i + 1
        StartingPoint = New PointF(56, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)
        i = i + 1
        StartingPoint = New PointF(87, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)
        i = i + 1
        StartingPoint = New PointF(133, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)

        i = i + 1
        StartingPoint = New PointF(172, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)

        i = i + 1
        StartingPoint = New PointF(234, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)

        i = i + 1
        StartingPoint = New PointF(286, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)

        i = i + 1
        StartingPoint = New PointF(378, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)

        i = i + 1
        StartingPoint = New PointF(426, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)

        i = i + 1
        StartingPoint = New PointF(528, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)

        i = i + 1
        StartingPoint = New PointF(558, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)

        i = i + 1
        StartingPoint = New PointF(589, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)

        i = i + 1
        StartingPoint = New PointF(700, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        ' Row five ends at Dato(76), with Y still 308. The next step adds 19 rather than 21,
        ' giving 327.
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)

        ' The spacing drops to 19 from the sixth row on: Y = 327, 346, 365, 384. This row takes
        ' Dato(77) to Dato(88).
        Y = Y + 19
        ' Y is 327 and i becomes 77.
        i = i + 1
        StartingPoint = New PointF(56, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)
        i = i + 1
        StartingPoint = New PointF(87, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)
        i = i + 1
        StartingPoint = New PointF(133, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)

        i = i + 1
        StartingPoint = New PointF(172, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)

        i = i + 1
        StartingPoint = New PointF(234, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)

        i = i + 1
        StartingPoint = New PointF(286, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)

        i = i + 1
        StartingPoint = New PointF(378, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)

        i = i + 1
        StartingPoint = New PointF(426, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)

        i = i + 1
        StartingPoint = New PointF(528, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)

        i = i + 1
        StartingPoint = New PointF(558, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)

        i = i + 1
        StartingPoint = New PointF(589, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)

        i = i + 1
        StartingPoint = New PointF(700, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        ' Row six ends at Dato(88).
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)

        ' Seventh row, Dato(89) to Dato(100).
        Y = Y + 19
        ' Y is 346 and i becomes 89.
        i = i + 1
        StartingPoint = New PointF(56, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)
        i = i + 1
        StartingPoint = New PointF(87, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)
        i = i + 1
        StartingPoint = New PointF(133, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)

        i = i + 1
        StartingPoint = New PointF(172, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)

        i = i + 1
        StartingPoint = New PointF(234, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)

        i = i + 1
        StartingPoint = New PointF(286, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)

        i = i + 1
        StartingPoint = New PointF(378, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)

        i = i + 1
        StartingPoint = New PointF(426, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)

        i = i + 1
        StartingPoint = New PointF(528, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)

        i = i + 1
        StartingPoint = New PointF(558, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)

        i = i + 1
        StartingPoint = New PointF(589, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)

        i = i + 1
        StartingPoint = New PointF(700, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        ' Row seven ends at Dato(100).
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)

        ' Eighth row, Dato(101) to Dato(112).
        Y = Y + 19
        ' Y is 365 and i becomes 101.
        i = i + 1
        StartingPoint = New PointF(56, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)
        i = i + 1
        StartingPoint = New PointF(87, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)
        i = i + 1
        StartingPoint = New PointF(133, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)

        i = i + 1
        StartingPoint = New PointF(172, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)

        i = i + 1
        StartingPoint = New PointF(234, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)

        i = i + 1
        StartingPoint = New PointF(286, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)

        i = i + 1
        StartingPoint = New PointF(378, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)

        i = i + 1
        StartingPoint = New PointF(426, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)

        i = i + 1
        StartingPoint = New PointF(528, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)

        i = i + 1
        StartingPoint = New PointF(558, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)

        i = i + 1
        StartingPoint = New PointF(589, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)

        i = i + 1
        StartingPoint = New PointF(700, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        ' Row eight ends at Dato(112).
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)

        ' Ninth and last row at Y = 384, Dato(113) to Dato(124).
        Y = Y + 19
        ' Y is 384 and i becomes 113.
        i = i + 1
        StartingPoint = New PointF(56, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)
        i = i + 1
        StartingPoint = New PointF(87, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)
        i = i + 1
        StartingPoint = New PointF(133, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)

        i = i + 1
        StartingPoint = New PointF(172, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)

        i = i + 1
        StartingPoint = New PointF(234, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)

        i = i + 1
        StartingPoint = New PointF(286, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)

        i = i + 1
        StartingPoint = New PointF(378, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)

        i = i + 1
        StartingPoint = New PointF(426, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)

        i = i + 1
        StartingPoint = New PointF(528, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)

        i = i + 1
        StartingPoint = New PointF(558, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)

        i = i + 1
        StartingPoint = New PointF(589, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)

        i = i + 1
        StartingPoint = New PointF(700, Y)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        ' Dato(124) at X 700, Y 384. This closes the table, and the next increment moves i past it
        ' to 125.
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)

        ' Two values below the table, Dato(125) and Dato(126). They sit at an absolute Y of 424,
        ' 40 below the last row. They share X with the row columns at 378 and 426, so those
        ' columns and these two must move together.
        i = i + 1
        ' Y is a literal here, not Y + 40, so changing the row spacing above leaves these two
        ' values where they are.
        StartingPoint = New PointF(378, 424)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        ' With a Dato upper bound of 124, reading Dato(125) raises an error here. When
        ' GestioneERRORE returns anything but "N", the handler resumes at the next statement, so
        ' only the two values below the table are lost and the page is still saved.
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)

        i = i + 1
        StartingPoint = New PointF(426, 424)
        EndingPoint = basCostanti.ConvertCoordinates(StartingPoint, objPDFPage, 96, 96)
        ' Last field drawn, with i at 126. No index above 126 is read.
        g.DrawString(Dato(i), objFont1, sb, EndingPoint)

        ' Places everything drawn on g over the existing content of the last page. Draw calls made
        ' after this line would not be on this page.
        g.AddToPageForeground(objPDFPage)

        '   salva il documento
        SalvaFile(objPDFDocumentProcessor)
        ' SalvaFile receives the processor, so it must run before RilasciaRisorse disposes that
        ' processor. Swapping the two calls would hand SalvaFile a disposed object.
        RilasciaRisorse(objPDFDocumentProcessor, g, objFont1)
        ' Keeps a successful run from falling into errHandler.
        Exit Sub

' This label is reached only through the On Error GoTo set at the top. Resume Next returns into
' the body with the handler still active, so a later failure comes back here again. One run can
' therefore call GestioneERRORE once per failing statement.
errHandler:
        ' Any return other than "N" resumes at the statement after the one that failed. A single
        ' failing field is skipped and the rest are still drawn and saved. On "N" the method ends
        ' here without saving.
        If basGestioneErrore.GestioneERRORE(Err.Number, Err.Description, "DLLStampaModello - CreaIntra1Allegato3", False) <> "N" Then
            '   Solo se il messaggio e' disattivato 
            '   oppure se l'utente vuole bloccare l'elaborazione
            '   VB prosegue alla riga successiva
            Resume Next
        End If
        ' Reached only on the "N" path, because a successful run leaves at Exit Sub.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        ' On this path the method can stop before CreateGraphics or the Font constructor has run,
        ' leaving g or objFont1 as Nothing. RilasciaRisorse tests each argument before disposing
        ' it, so that case passes through.
        RilasciaRisorse(objPDFDocumentProcessor, g, objFont1)


    End Sub

    ''' <summary>
    ''' Releases the three disposable objects the method created, and leaves the brush alone. The
    ''' graphics goes first because it was created from the processor by CreateGraphics, and the
    ''' processor goes last.
    ''' </summary>
    Private Sub RilasciaRisorse(objProcessor As PdfDocumentProcessor, objGraphics As PdfGraphics, objFont As Font)
        ' The Nothing tests let this run from the error path, where some of the objects may never
        ' have been created.
        If objGraphics IsNot Nothing Then objGraphics.Dispose()
        If objFont IsNot Nothing Then objFont.Dispose()
        ' After this call the loaded template is released, so every drawing and saving step must
        ' come before RilasciaRisorse.
        If objProcessor IsNot Nothing Then objProcessor.Dispose()
    End Sub


End Class
