' Fills a PDF form template with text. It loads the template from the class's PathModelli folder,
' takes the last page, and draws each Dato string at a fixed position on that page. Every position
' is written in a page-local layout and passed through ConvertCoordinates for that page before
' PdfGraphics.DrawString, so one mapping governs all placements. Three local counters drive the
' layout: p walks through Dato one index per draw, ProgB holds the y of the current line, and
' ProgC holds the x of the header's character cells. The drawn text only reaches the page through
' AddToPageForeground, which runs before SalvaFile writes the document and before RilasciaRisorse
' releases the processor, graphics and font.
Imports DevExpress.Pdf
Imports System.Drawing
Imports System.Windows.Forms

Partial Public Class clsCreaModelliDev
    ''' <summary>
    ''' Writes the annex onto the last page of the template. Dato must have at least 158 elements,
    ''' because indices 1 to 157 are all read. Dato(0) is never read. Dato(1) to Dato(16) form the
    ''' header. Ten rows of fourteen values follow, with row k using Dato(17 + 14*(k-1)) to Dato(30
    ''' + 14*(k-1)). Dato(157) is the closing total.
    ''' </summary>
    Public Sub CreaIntra1Allegato5(ByVal Dato() As String)
        ' Every failure, including an index outside Dato, jumps to Errore. What happens next depends
        ' on what GestioneERRORE returns there.
        On Error GoTo Errore

        ' Dato(17) is the first column of the first row. If it is Nothing or empty, the method
        ' returns before the template is opened, so no file is written. A Dato with fewer than 18
        ' elements fails here and goes to Errore instead.
        If IsNothing(Dato(17)) Then Exit Sub
        ' An empty string passes the IsNothing test above, so this length test is what stops a
        ' blank first-row value; a string of spaces has a nonzero length and still goes on to
        ' produce a file.
        If Len(Dato(17)) = 0 Then Exit Sub
        ' ProgB is the y of the line being drawn and ProgC the x of the current header cell, both
        ' in the layout that ConvertCoordinates takes as input; both are Int16 and are widened to
        ' Single each time a PointF is built from them.
        Dim ProgB As Int16, ProgC As Int16


        ' The processor holds the loaded template for the whole method; it is the object later
        ' handed to SalvaFile, and both the normal exit and the error path pass it to
        ' RilasciaRisorse.
        Dim MyDevExpressProcessor As PdfDocumentProcessor = New PdfDocumentProcessor()

        ' The template is found by name under PathModelli. If it does not load, the failure goes
        ' to Errore like any other.
        MyDevExpressProcessor.LoadDocument(PathModelli + "\Allegato 5 Mod. INTRA-1 Quinques.pdf")
        ' The graphics object collects every DrawString call below; nothing is placed on a page
        ' until AddToPageForeground near the end, so the target page is chosen there and not by
        ' the order of the draws.
        Dim MyGraphics As PdfGraphics = MyDevExpressProcessor.CreateGraphics()
        Dim pages As IList(Of PdfPage) = MyDevExpressProcessor.Document.Pages
        ' Pages are indexed from zero, so Count - 1 is the last page; a one-page template gives
        ' page 0, while a document with no pages gives index -1, which fails and goes to Errore.
        Dim page As PdfPage = pages(pages.Count - 1)

        ' The brush is taken from the shared Brushes set instead of being created here, and it is
        ' not among the objects passed to RilasciaRisorse.
        Dim myBrush As SolidBrush = Brushes.Black
        ' One font serves every value; Lucida Console is fixed-width, so each character has the
        ' same advance, which keeps the text in the narrow 13- and 14-wide header cells evenly
        ' spaced; this font is one of the three objects released at the end.
        Dim drawFont As New Font("Lucida Console", 8, FontStyle.Regular)
        ' PointLocal is reassigned before every draw, so the empty point set here is never drawn;
        ' PointConvert likewise always holds the result of the latest conversion and is read only
        ' by the DrawString right after it.
        Dim PointLocal As PointF = New PointF()
        Dim PointConvert As PointF = New PointF()
        ' p is the only index into Dato; from Dato(2) on, each draw is preceded by p += 1, so the
        ' order of the blocks below alone decides which element lands in which box.
        Dim p As Int16

        p = 1
        ' The first value, Dato(1), is placed on its own at (155, 173), apart from the header line
        ' drawn next.
        PointLocal = New PointF(155, 173)
        ' Every call in this method passes the same page and the same two 96 arguments, so moving
        ' a value means changing only its local point; changing those arguments at one call would
        ' shift only that one value.
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        ' No layout rectangle is given, only a start point, so nothing limits the width of the
        ' text; a long value runs on past its box.
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)

        ' The header line uses y 136, a smaller y than the 173 used just above for Dato(1); every
        ' header cell below shares this ProgB.
        ProgB = 136
        PointLocal = New PointF(229, ProgB)
        ' p is not advanced between this draw and the one above, so Dato(1) is drawn a second
        ' time, here at (229, 136), as the first item of the header line.
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        ' From here each block advances p first, so the next draw reads Dato(2) at x 239, only 10
        ' to the right of the second copy of Dato(1).
        p += 1
        PointLocal = New PointF(239, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        ' Dato(3) goes at x 329; this and the next two header values each have their own literal x
        ' rather than one taken from ProgC.
        PointLocal = New PointF(329, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(397, ProgB)
        ' Dato(4) is drawn at (397, 136).
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(413, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        ' Dato(5) at x 413 is the last header value with a literal x; the cells after it take
        ' their x from ProgC.
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        ' From here ProgC is the x of a run of single-character cells. The first seven are 13
        ' apart: 511, 524, 537, 550, 563, 576, 589, holding Dato(6) to Dato(12).
        ProgC = 511
        ' p becomes 6 here, and this first cell uses ProgC as just set, 511, because ProgC is
        ' advanced only after each draw and never before.
        p += 1
        PointLocal = New PointF(ProgC, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        ' Each step prepares the x of the next cell, so the step that follows the last 13-pitch
        ' draw is the first 14 below; adding a cell means adding both a step and a draw block in
        ' the matching place.
        ProgC += 13
        p += 1
        PointLocal = New PointF(ProgC, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        ' With p at 7 and ProgC at 511 + 13, this cell draws Dato(7) at x 524.
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        ProgC += 13
        p += 1
        PointLocal = New PointF(ProgC, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        ProgC += 13
        p += 1
        PointLocal = New PointF(ProgC, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        ProgC += 13
        p += 1
        PointLocal = New PointF(ProgC, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        ' At this point p is 10 and ProgC is 563.
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        ProgC += 13
        p += 1
        PointLocal = New PointF(ProgC, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        ProgC += 13
        p += 1
        PointLocal = New PointF(ProgC, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        ' The seventh cell draws Dato(12) at x 589; the step straight after it is 14, not 13.
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        ' The pitch widens to 14 for the last four cells: 603, 617, 631, 645, holding Dato(13) to
        ' Dato(16). The 13 and 14 steps must stay in this order to match the boxes on the page.
        ProgC += 14
        ' Only the step size changes here; ProgB is still 136, so these four cells sit on the same
        ' line as the rest of the header.
        p += 1
        PointLocal = New PointF(ProgC, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        ProgC += 14
        p += 1
        PointLocal = New PointF(ProgC, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        ProgC += 14
        p += 1
        PointLocal = New PointF(ProgC, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        ProgC += 14
        p += 1
        PointLocal = New PointF(ProgC, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        ' After this draw ProgC is 645 and p is 16; ProgC is not read again, while p carries on
        ' from 16 into the rows.
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)

        ' The first row starts at y 244 and holds Dato(17) to Dato(30). Its first value,
        ' Dato(17), is the one checked at the top. Every row uses the same fourteen x positions:
        ' 49, 74, 113, 151, 221, 258, 298, 377, 449, 524, 586, 645, 694 and 749. A new column must
        ' be added at the same place in all ten rows, and the total moved by the same count.
        ProgB = 244
        ' This increment moves p from 16 to 17, so the first row's first box reads the same
        ' element the guard checked at the top; the header blocks must leave p at 16 for that to
        ' hold.
        p += 1
        PointLocal = New PointF(49, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        ' The columns are not evenly spaced: the gaps between the fourteen x values are 25, 39,
        ' 38, 70, 37, 40, 79, 72, 75, 62, 59, 49 and 55, so each position is a separate literal
        ' and cannot be computed from a single pitch.
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(74, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(113, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(151, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(221, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        ' The fifth column reads Dato(21), which is 17 + 4, at (221, 244).
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(258, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(298, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(377, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        ' The eighth column reads Dato(24) at x 377, the same x that the closing total uses.
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(449, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(524, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(586, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(645, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(694, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(749, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        ' The last box of the row reads Dato(30) at (749, 244), leaving p at 30 for the next row.
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)


        ' Rows are 20 apart, so this second row is at y 264 and holds Dato(31) to Dato(44).
        ProgB += 20
        ' p moves from 30 to 31; in general, column c of row k reads Dato(17 + 14*(k-1) + (c-1)),
        ' so here column 1 gives 17 + 14 + 0 = 31.
        p += 1
        PointLocal = New PointF(49, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(74, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(113, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(151, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(221, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        ' The fifth column of this row reads Dato(35), that is 31 + 4, at (221, 264).
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(258, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(298, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(377, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(449, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(524, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(586, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(645, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(694, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(749, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        ' Dato(44) closes the row at (749, 264); p is 44 when the next row starts.
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)

        ' Row 3 is at y 284 and holds Dato(45) to Dato(58).
        ProgB += 20
        ' ProgB goes from 264 to 284 and p from 44 to 45; each row block repeats this pair of
        ' increments before its first box.
        p += 1
        PointLocal = New PointF(49, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(74, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(113, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(151, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(221, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(258, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(298, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(377, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        ' The eighth column here reads Dato(52), that is 45 + 7, at (377, 284).
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(449, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(524, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(586, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(645, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(694, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(749, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        ' Dato(58) is the last value of this row.
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)


        ' Row 4 is at y 304 and holds Dato(59) to Dato(72).
        ProgB += 20
        ' For row 4 the formula gives 17 + 14*3 = 59 for the first column, matching p after this
        ' increment.
        p += 1
        PointLocal = New PointF(49, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(74, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(113, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(151, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(221, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(258, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(298, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(377, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(449, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        ' The ninth column reads Dato(67), that is 59 + 8, at (449, 304).
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(524, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(586, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(645, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(694, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(749, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        ' The row ends with Dato(72) at (749, 304).
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)


        ' Row 5 is at y 324 and holds Dato(73) to Dato(86).
        ProgB += 20
        ' ProgB becomes 324 and p becomes 73 for row 5.
        p += 1
        PointLocal = New PointF(49, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(74, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(113, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(151, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(221, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(258, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(298, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(377, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(449, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(524, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        ' The tenth column reads Dato(82), that is 73 + 9, at (524, 324).
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(586, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(645, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(694, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(749, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        ' Dato(86) at (749, 324) ends row 5.
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)


        ' Row 6 is at y 344 and holds Dato(87) to Dato(100).
        ProgB += 20
        p += 1
        PointLocal = New PointF(49, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        ' Row 6 starts with Dato(87) at (49, 344).
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(74, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(113, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(151, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(221, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(258, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(298, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(377, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(449, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(524, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(586, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        ' The eleventh column reads Dato(97), that is 87 + 10, at (586, 344).
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(645, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(694, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(749, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        ' Dato(100) ends row 6.
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)


        ' Row 7 is at y 364 and holds Dato(101) to Dato(114).
        ProgB += 20
        ' For row 7 the first index is 17 + 14*6 = 101, reached by this increment from 100.
        p += 1
        PointLocal = New PointF(49, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(74, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(113, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(151, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(221, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(258, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(298, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(377, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(449, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(524, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(586, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(645, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        ' The twelfth column reads Dato(112), that is 101 + 11, at (645, 364).
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(694, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(749, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        ' Dato(114) ends row 7.
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)

        ' Row 8 is at y 384 and holds Dato(115) to Dato(128).
        ProgB += 20
        ' ProgB becomes 384 and p becomes 115 for row 8.
        p += 1
        PointLocal = New PointF(49, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(74, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(113, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(151, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(221, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(258, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(298, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(377, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(449, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(524, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(586, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(645, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(694, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        ' The thirteenth column reads Dato(127), that is 115 + 12, at (694, 384).
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(749, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        ' Dato(128) ends row 8.
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)

        ' Row 9 is at y 404 and holds Dato(129) to Dato(142).
        ProgB += 20
        p += 1
        PointLocal = New PointF(49, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        ' Row 9 starts with Dato(129) at (49, 404).
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(74, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(113, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(151, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(221, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(258, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        ' The sixth column reads Dato(134), that is 129 + 5, at (258, 404).
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(298, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(377, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(449, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(524, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(586, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(645, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(694, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(749, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        ' Dato(142) ends row 9.
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)

        ' Row 10 is the last one, at y 424, and holds Dato(143) to Dato(156). The rows are not
        ' looped, so a missing or extra row block would shift the total's index.
        ProgB += 20
        ' The first index of row 10 is 17 + 14*9 = 143, reached by this increment from 142.
        p += 1
        PointLocal = New PointF(49, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(74, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(113, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(151, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(221, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(258, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(298, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(377, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(449, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(524, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(586, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(645, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(694, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)
        p += 1
        PointLocal = New PointF(749, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        ' This is the last row value, Dato(156) at (749, 424); p is 156 after it.
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)

        ' The total sits one row pitch below row 10, at y 444. Its x is 377, the same as the
        ' eighth column, so it lines up under that column. It reads Dato(157), the highest index
        ' used, and p and ProgB stay well inside Int16 range.
        ProgB += 20
        ' p moves from 156 to 157 for the total.
        p += 1
        PointLocal = New PointF(377, ProgB)
        PointConvert = ConvertCoordinates(PointLocal, page, 96, 96)
        ' Only one value is drawn at y 444; none of the other thirteen column positions is used on
        ' this line.
        MyGraphics.DrawString(Dato(p), drawFont, myBrush, PointConvert)

        ' All DrawString calls above must come before this call, because this is where the
        ' collected text is laid over the template's own content on the last page; a draw placed
        ' after it is not added by this call.
        MyGraphics.AddToPageForeground(page)

        ' SalvaFile receives the processor that holds the filled document, so it has to run after
        ' AddToPageForeground and before RilasciaRisorse releases that processor.
        SalvaFile(MyDevExpressProcessor)
        ' Only the processor, the graphics object and the font are passed for release; the brush
        ' is not.
        RilasciaRisorse(MyDevExpressProcessor, MyGraphics, drawFont)

        ' This stops a normal run from falling into the Errore block below.
        Exit Sub
' Execution reaches this label only through the On Error jump at the top.
Errore:
        ' Any answer other than "N" leads to Resume Next, which continues at the statement after
        ' the one that failed with the handler still active: an out-of-range index skips just that
        ' value, and each further failure comes back here and calls GestioneERRORE again. For
        ' example, a Dato too short to read Dato(17) fails on the IsNothing test, resumes at the
        ' length test, and fails there again.
        If GestioneERRORE(Err.Number, Err.Description, "DLLStampaModello - CreaIntra1Allegato5", False) <> "N" Then
            Resume Next
        End If
        ' Only this "N" path resets the mouse cursor to the default; the normal path leaves
        ' Cursor.Current as it was.
        Cursor.Current = Cursors.Default
        ' Locals that were not yet assigned when the failure happened are still Nothing, so a
        ' failure while loading the template, for example, passes the processor but Nothing for
        ' the graphics and the font; SalvaFile is not called on this path, so no file is written.
        RilasciaRisorse(MyDevExpressProcessor, MyGraphics, drawFont)

    End Sub


End Class
