Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic
Partial Public Class clsCreaModelliDev


    ''' <summary>
    ''' Prints one INTRA-2 bis annex onto the last page of the PDF template and saves it. Dato must
    ''' hold at least 210 entries, Dato(0) to Dato(209). Dato(0) is never printed. Dato(1) to
    ''' Dato(16) are the header, Dato(17) to Dato(208) are twelve rows of sixteen fields each, and
    ''' Dato(209) is the total.
    ''' </summary>
    Public Sub CreaIntra2Allegato2(ByVal Dato() As String)

        ' X and Y are Short. The largest value they take is 774, well inside the Short range. X is
        ' used only for the eleven stepped header cells; the invoice rows use literal column
        ' positions.
        Dim X As Short, Y As Short
        ' Every error, including an index past the end of Dato or a missing template, jumps to the
        ' handler at the bottom. It either resumes after the failing statement or leaves without
        ' saving.
        On Error GoTo Errore
        ' Dato(17) is the first field of the first invoice row, at x 34. If it is Nothing or
        ' empty, no PDF is opened or saved. A Dato with fewer than 18 entries fails here and goes
        ' to the handler.
        If Dato(17) Is Nothing Then Exit Sub
        ' Len also returns 0 for a Nothing string, so this test alone would catch both cases. Only
        ' the first field of the first row is tested. A call with the header filled but the first
        ' row empty produces no file at all. A call whose later rows are empty still produces a
        ' full page, with those rows left blank.
        If Len(Dato(17)) = 0 Then Exit Sub

        ' The processor is created only after both early exits, so those exits have nothing to
        ' release. From here on, the method leaves by one of two routes. One is the end of the
        ' normal path. The other is the handler's give-up branch. Both pass the processor to
        ' RilasciaRisorse.
        Dim pdp As New DevExpress.Pdf.PdfDocumentProcessor

        ' The template is loaded fresh on every call, so nothing carries over between forms. Every
        ' position below is measured against this specific template file, so a different file
        ' would misplace every field.
        pdp.LoadDocument(PathModelli & "\Allegato 7 Mod. INTRA-2 Bis.pdf")

        ' The PdfGraphics only collects drawing. Nothing reaches the page until
        ' AddToPageForeground is called near the end.
        Dim graph As DevExpress.Pdf.PdfGraphics = pdp.CreateGraphics()
        ' The page list comes from the document loaded just above, so its count reflects that
        ' template file. The next statement uses the count only to pick the last page.
        Dim pages As System.Collections.Generic.IList(Of DevExpress.Pdf.PdfPage) = pdp.Document.Pages
        ' Only the last page is written to. If the template gained or lost pages, the fields would
        ' still land on whatever page is last. A template with no pages makes the index -1 and
        ' goes to the handler.
        Dim page As DevExpress.Pdf.PdfPage = pages(pages.Count - 1)
        '***********************************************************************************************************

        Dim brush As System.Drawing.SolidBrush = CType(System.Drawing.Brushes.Black, System.Drawing.SolidBrush)
        ' A single 8-point font is used for every field. The fixed spacing between header cells
        ' assumes each value is short enough at this size not to run into the next cell.
        Dim font As New System.Drawing.Font("Lucida Console", 8, System.Drawing.FontStyle.Regular)
        ' PointTotali holds each position as written in this method, in the same units as the
        ' literals below. It is rebuilt with New before every draw, never shifted in place, so
        ' each field's position is read directly from its own statement.
        Dim PointTotali As PointF
        ' renderingPoint holds what basCostanti.ConvertCoordinates returns for PointTotali. It is
        ' the only point handed to DrawString. Its initial empty value is overwritten before the
        ' first draw, so it never reaches the page.
        Dim renderingPoint As New PointF
        ' iDato is a running cursor into Dato, from 1 to 208. Each field's index comes only from
        ' its place in the sequence of draws. Inserting or removing one draw shifts every later
        ' field onto the wrong data.
        Dim iDato As Short

        ' Starting at 1 skips Dato(0). The highest value the cursor reaches is 209, which is far
        ' inside the Short range.
        iDato = 1
        ' The header line is at Y 150. Dato(1) to Dato(5) go at x 253, 267, 347, 410 and 424.
        Y = 150
        ' Y stays at 150 for all sixteen header fields; only the x value changes along the line.
        ' The first five cells use literal x values, not the stepped X used afterwards.
        PointTotali = New PointF(253, Y)
        ' All positions in this method go through basCostanti.ConvertCoordinates with the same
        ' arguments, 96 and 96. Every literal here is measured for those arguments, so changing
        ' them for one field would misplace it against all the others.
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        ' Draws Dato(1). Each of the first five header draws reads the cursor first and advances
        ' it afterwards. Every later field works the other way, advancing first and then drawing.
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        ' After this step iDato is 2, which is the index the next cell, at x 267, will read.
        iDato = iDato + 1
        ' x 267 is only 14 past the previous cell. Dato(1) has to fit in that width at 8 points,
        ' or it overlaps Dato(2) on the page.
        PointTotali = New PointF(267, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        ' Draws Dato(2), then the cursor moves to 3.
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        ' Dato(3) goes at x 347, 80 past the previous cell. That is the widest gap in this group
        ' of five.
        PointTotali = New PointF(347, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        ' Draws Dato(3); iDato becomes 4 on the next line.
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        ' Dato(4) goes at x 410, 63 past x 347.
        PointTotali = New PointF(410, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        ' Dato(5) goes at x 424, only 14 past Dato(4). This is the same narrow spacing as between
        ' the first two cells.
        PointTotali = New PointF(424, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        ' No increment follows this draw, so iDato is still 5 when the stepped cells begin. Their
        ' code advances the cursor before each draw to make up for this.
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)

        ' Dato(6) to Dato(16) go in eleven cells on the same header line. They start at x 512
        ' and step by 11 twice, then by 13. That gives 512, 523, 534, 547, 560, 573, 586, 599, 612,
        ' 625 and 638.
        X = 512
        ' The cursor pattern switches here from advancing after each draw to advancing before it.
        ' iDato goes from 5 to 6, so Dato(6) lands at x 512. Removing this line would print
        ' Dato(5) a second time at x 512 and shift every later field back by one index.
        iDato = iDato + 1
        ' X and Y are Short while PointF takes Single values. Both widen to Single here without
        ' any loss.
        PointTotali = New PointF(X, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        ' Draws Dato(6) at x 512, the first of the eleven stepped cells.
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        ' The first two steps are 11 rather than 13. Changing the start value of X moves all eleven
        ' cells together, but the step sizes must stay as they are.
        X = X + 11
        ' iDato goes from 6 to 7, for Dato(7) at x 523.
        iDato = iDato + 1
        PointTotali = New PointF(X, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        ' This is the second step of 11, taking X from 523 to 534. X + 11 is computed as Integer.
        ' Option Strict Off lets that result narrow back into the Short X without a cast.
        X = X + 11
        ' iDato goes from 7 to 8; Dato(8) is drawn at x 534.
        iDato = iDato + 1
        PointTotali = New PointF(X, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        ' From here on, each step is 13. The last cell, Dato(16), is at x 638.
        X = X + 13
        ' iDato goes from 8 to 9. Dato(9) is drawn at x 547, the first cell placed after the step
        ' grows to 13.
        iDato = iDato + 1
        PointTotali = New PointF(X, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        ' X goes from 547 to 560, for Dato(10).
        X = X + 13
        ' iDato goes from 9 to 10.
        iDato = iDato + 1
        PointTotali = New PointF(X, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        ' X goes from 560 to 573, for Dato(11).
        X = X + 13
        iDato = iDato + 1
        PointTotali = New PointF(X, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        ' X goes from 573 to 586, for Dato(12).
        X = X + 13
        iDato = iDato + 1
        PointTotali = New PointF(X, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        ' X goes from 586 to 599, for Dato(13).
        X = X + 13
        iDato = iDato + 1
        PointTotali = New PointF(X, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        ' X goes from 599 to 612, for Dato(14).
        X = X + 13
        iDato = iDato + 1
        PointTotali = New PointF(X, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        ' X goes from 612 to 625, for Dato(15).
        X = X + 13
        iDato = iDato + 1
        PointTotali = New PointF(X, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        ' This is the eighth and last step of 13: 534 + 8 * 13 = 638. Changing the size of this
        ' step would move only the final cell.
        X = X + 13
        iDato = iDato + 1
        PointTotali = New PointF(X, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        ' After this draw iDato is 16, the last header index. X is not used again in the method.
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)


        ' The invoice rows start at Y 244 and are 20 apart. Changing this start moves all twelve
        ' rows and the total. For example, row 12 is at 244 + 11 * 20 = 464 and the total is at
        ' 484.
        Y = 244
        ' iDato goes from 16 to 17. The first row therefore starts with the same field the
        ' emptiness test at the top checked.
        iDato = iDato + 1
        ' Every row uses the same sixteen columns: x 34, 69, 100, 168, 247, 337, 362, 395, 457,
        ' 493, 563, 646, 677, 715, 741 and 774. Row n reads Dato(16n+1) to Dato(16n+16), so row 1
        ' uses Dato(17) to Dato(32). A column moved in one row must be moved in all twelve.
        PointTotali = New PointF(34, Y)
        ' x 34 at Y 244 is the first position of the first row and the leftmost x used anywhere in
        ' the method.
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        ' Draws Dato(17). This field is drawn like any other, but it is also the only field whose
        ' content decides whether the method runs at all.
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        ' Dato(18) goes 35 right of the first column.
        PointTotali = New PointF(69, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        ' Dato(19) goes at x 100, 31 past the previous column.
        PointTotali = New PointF(100, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        ' Dato(20) goes at x 168. The total line at the bottom reuses this same x.
        PointTotali = New PointF(168, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        ' Dato(21) goes at x 247, 79 past the previous column.
        PointTotali = New PointF(247, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        ' Dato(22) goes at x 337, 90 past x 247. That is the widest gap between two columns of a
        ' row.
        PointTotali = New PointF(337, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        ' Dato(23) goes at x 362, only 25 past Dato(22). That is the narrowest gap in a row, so
        ' both fields must stay short at this font size.
        PointTotali = New PointF(362, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        ' Dato(24) goes at x 395.
        PointTotali = New PointF(395, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        ' Dato(25) goes at x 457, 62 past x 395.
        PointTotali = New PointF(457, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        ' Dato(26) goes at x 493.
        PointTotali = New PointF(493, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        ' Dato(27) goes at x 563, 70 past x 493.
        PointTotali = New PointF(563, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        ' Dato(28) goes at x 646, 83 past x 563.
        PointTotali = New PointF(646, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        ' Dato(29) goes at x 677, 31 past x 646.
        PointTotali = New PointF(677, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        ' Dato(30) goes at x 715.
        PointTotali = New PointF(715, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        ' Dato(31) goes at x 741, 26 past x 715.
        PointTotali = New PointF(741, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        ' Dato(32) closes row 1 at x 774. After it iDato is 32, which is 16 * 1 + 16, the last
        ' index of row 1.
        PointTotali = New PointF(774, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)

        ' Row 2 is at Y 264 and reads Dato(33) to Dato(48).
        Y = Y + 20
        ' iDato goes from 32 to 33. Every row starts with this increment, so the cursor carries
        ' straight on from the previous row with no skipped index.
        iDato = iDato + 1
        PointTotali = New PointF(34, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        ' The cursor advances in a statement of its own, separate from the draw. If a draw fails
        ' and the handler resumes past it, the cursor has still moved on, so the following fields
        ' keep reading their own indices.
        iDato = iDato + 1
        PointTotali = New PointF(69, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(100, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        ' Dato(36), which is 16 * 2 + 4, goes at x 168 in row 2. It is the fourth column, the same
        ' x as the total.
        PointTotali = New PointF(168, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(247, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(337, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(362, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(395, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(457, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        ' Dato(42) goes at x 493, the tenth column of row 2.
        PointTotali = New PointF(493, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(563, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(646, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(677, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(715, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(741, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        ' Dato(48), which is 16 * 2 + 16, closes row 2 at x 774.
        PointTotali = New PointF(774, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)

        ' Row 3 is at Y 284 and reads Dato(49) to Dato(64).
        Y = Y + 20
        ' iDato goes from 48 to 49 as row 3 begins at Y 284.
        iDato = iDato + 1
        PointTotali = New PointF(34, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(69, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(100, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        ' Dato(52) goes at x 168, the fourth column of row 3.
        PointTotali = New PointF(168, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(247, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(337, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(362, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(395, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        ' Dato(57), which is 16 * 3 + 9, goes at x 457, the ninth column of row 3.
        PointTotali = New PointF(457, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(493, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(563, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(646, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(677, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(715, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(741, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        ' Dato(64) closes row 3. This is the sixteenth field of the row, at x 774.
        PointTotali = New PointF(774, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)

        ' Row 4 is at Y 304 and reads Dato(65) to Dato(80).
        Y = Y + 20
        ' iDato goes from 64 to 65 as row 4 begins at Y 304. Y + 20 is an Integer sum that Option
        ' Strict Off narrows back into the Short Y, the same as X above.
        iDato = iDato + 1
        PointTotali = New PointF(34, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(69, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(100, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        ' Dato(68) goes at x 168, the fourth column of row 4.
        PointTotali = New PointF(168, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(247, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        ' Dato(70) goes at x 337 and Dato(71) at x 362 in row 4, the 25-wide pair.
        PointTotali = New PointF(337, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(362, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(395, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(457, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(493, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(563, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(646, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(677, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(715, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(741, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        ' Dato(80), which is 16 * 4 + 16, closes row 4.
        PointTotali = New PointF(774, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)

        ' Row 5 is at Y 324 and reads Dato(81) to Dato(96).
        Y = Y + 20
        ' iDato goes from 80 to 81 as row 5 begins at Y 324.
        iDato = iDato + 1
        PointTotali = New PointF(34, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(69, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(100, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        ' Dato(84) goes at x 168, the fourth column of row 5.
        PointTotali = New PointF(168, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(247, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(337, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(362, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(395, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(457, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(493, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        ' Dato(91), which is 16 * 5 + 11, goes at x 563, the eleventh column of row 5.
        PointTotali = New PointF(563, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(646, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(677, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(715, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(741, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        ' Dato(96) closes row 5 at x 774.
        PointTotali = New PointF(774, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)

        ' Row 6 is at Y 344 and reads Dato(97) to Dato(112).
        Y = Y + 20
        ' iDato goes from 96 to 97 as row 6 begins at Y 344, the sixth of twelve rows.
        iDato = iDato + 1
        PointTotali = New PointF(34, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(69, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(100, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        ' Dato(100) goes at x 168, the fourth column of row 6.
        PointTotali = New PointF(168, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(247, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(337, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(362, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(395, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(457, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(493, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(563, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        ' Dato(108), which is 16 * 6 + 12, goes at x 646, the twelfth column of row 6.
        PointTotali = New PointF(646, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(677, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(715, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(741, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        ' Dato(112) closes row 6, the halfway point of the twelve rows.
        PointTotali = New PointF(774, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)

        ' Row 7 is at Y 364 and reads Dato(113) to Dato(128).
        Y = Y + 20
        ' iDato goes from 112 to 113 as row 7 begins at Y 364.
        iDato = iDato + 1
        PointTotali = New PointF(34, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(69, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(100, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        ' Dato(116) goes at x 168, the fourth column of row 7.
        PointTotali = New PointF(168, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(247, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(337, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(362, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(395, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        ' Dato(121), which is 16 * 7 + 9, goes at x 457 in row 7.
        PointTotali = New PointF(457, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(493, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(563, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(646, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(677, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(715, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(741, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        ' Dato(128) closes row 7 at x 774.
        PointTotali = New PointF(774, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)

        ' Row 8 is at Y 384 and reads Dato(129) to Dato(144).
        Y = Y + 20
        ' iDato goes from 128 to 129 as row 8 begins at Y 384.
        iDato = iDato + 1
        PointTotali = New PointF(34, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(69, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(100, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        ' Dato(132) goes at x 168, the fourth column of row 8.
        PointTotali = New PointF(168, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(247, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(337, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(362, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        ' Dato(136), which is 16 * 8 + 8, goes at x 395, the eighth column of row 8.
        PointTotali = New PointF(395, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(457, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(493, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(563, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(646, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(677, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(715, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(741, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        ' Dato(144) closes row 8.
        PointTotali = New PointF(774, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)

        ' Row 9 is at Y 404 and reads Dato(145) to Dato(160).
        Y = Y + 20
        ' iDato goes from 144 to 145 as row 9 begins at Y 404.
        iDato = iDato + 1
        PointTotali = New PointF(34, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(69, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(100, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        ' Dato(148) goes at x 168, the fourth column of row 9.
        PointTotali = New PointF(168, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(247, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(337, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(362, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(395, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(457, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        ' Dato(154), which is 16 * 9 + 10, goes at x 493 in row 9.
        PointTotali = New PointF(493, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(563, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(646, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(677, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(715, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(741, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        ' Dato(160) closes row 9 at x 774.
        PointTotali = New PointF(774, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)

        ' Row 10 is at Y 424 and reads Dato(161) to Dato(176).
        Y = Y + 20
        ' iDato goes from 160 to 161 as row 10 begins at Y 424.
        iDato = iDato + 1
        PointTotali = New PointF(34, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(69, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(100, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        ' Dato(164) goes at x 168, the fourth column of row 10.
        PointTotali = New PointF(168, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(247, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(337, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(362, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(395, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(457, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(493, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        ' Dato(171), which is 16 * 10 + 11, goes at x 563 in row 10.
        PointTotali = New PointF(563, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(646, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(677, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(715, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(741, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        ' Dato(176) closes row 10.
        PointTotali = New PointF(774, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)

        ' Row 11 is at Y 444 and reads Dato(177) to Dato(192).
        Y = Y + 20
        ' iDato goes from 176 to 177 as row 11 begins at Y 444.
        iDato = iDato + 1
        PointTotali = New PointF(34, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(69, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(100, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        ' Dato(180) goes at x 168, the fourth column of row 11.
        PointTotali = New PointF(168, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(247, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(337, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(362, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(395, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(457, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(493, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(563, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        ' Dato(188), which is 16 * 11 + 12, goes at x 646 in row 11.
        PointTotali = New PointF(646, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(677, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(715, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(741, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        ' Dato(192) closes row 11 at x 774.
        PointTotali = New PointF(774, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)

        ' Row 12 is at Y 464 and reads Dato(193) to Dato(208). It is the last row the page holds;
        ' any further entries in Dato are ignored.
        Y = Y + 20
        ' iDato goes from 192 to 193 as the final row begins at Y 464, which is 244 + 11 * 20.
        iDato = iDato + 1
        PointTotali = New PointF(34, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(69, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(100, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        ' Dato(196) goes at x 168, the fourth column of row 12, directly above where the total is
        ' drawn.
        PointTotali = New PointF(168, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(247, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(337, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(362, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(395, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        ' Dato(201), which is 16 * 12 + 9, goes at x 457 in the last row.
        PointTotali = New PointF(457, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(493, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(563, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(646, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(677, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(715, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        PointTotali = New PointF(741, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)
        iDato = iDato + 1
        ' Dato(208), which is 16 * 12 + 16, closes the last row. After it iDato is 208, the last
        ' index the twelve rows use.
        PointTotali = New PointF(774, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)

        ' The total line sits 20 below row 12, at Y 484, and prints only Dato(209). It uses x 168,
        ' which lines it up under the fourth column of the rows, where Dato(20) appears in row 1.
        Y = Y + 20
        ' iDato goes from 208 to 209, which is 16 + 12 * 16 + 1: sixteen header fields, twelve
        ' rows of sixteen, then one total.
        iDato = iDato + 1
        ' Reusing x 168 keeps the total in the fourth column. Moving that column in the rows means
        ' moving this x as well.
        PointTotali = New PointF(168, Y)
        renderingPoint = basCostanti.ConvertCoordinates(PointTotali, page, 96, 96)
        ' Draws Dato(209). This is the last draw collected by the graphics before they are placed
        ' on the page.
        graph.DrawString(Dato(iDato), font, brush, renderingPoint)

        ' Draw the text string on the page.
        graph.AddToPageForeground(page)

        ' SalvaFile receives the processor only after AddToPageForeground. Saving earlier would
        ' write the template without any of the text.
        SalvaFile(pdp)
        ' The brush is not among the arguments. It is the framework's shared Brushes.Black, not an
        ' object created by this method.
        RilasciaRisorse(pdp, graph, font)

        ' This exit keeps the normal path from falling into the handler. On this path the cursor
        ' is left untouched.
        Exit Sub

' The handler is reached only through the On Error GoTo set at the start. The normal path leaves
' at the Exit Sub above, so it never runs this code.
Errore:
        ' Any answer other than "N" resumes at the statement after the one that failed. One bad
        ' field, such as a Dato too short for its index, is skipped and the rest is still drawn
        ' and saved. The text passed here identifies this method in the error report.
        If GestioneERRORE(Err.Number, Err.Description, "DLLStampaModello - CreaIntra2Allegato2", False) <> "N" Then Resume Next
        ' The cursor is reset only when the handler answers "N". In that case the method returns
        ' without saving anything.
        Cursor.Current = Cursors.Default
        ' Passes the same three objects to RilasciaRisorse, in the same order, as the normal path
        ' does.
        RilasciaRisorse(pdp, graph, font)
        ' Ends the handler's give-up path, so the method returns to the caller with no file
        ' written for this call.
        Exit Sub

    End Sub


End Class
