Imports System.Drawing
Imports System.Drawing.Printing
Imports DevExpress.Pdf
Imports System.Windows.Forms

Partial Public Class clsCreaModelliDev

    ''' <summary>
    ''' Draws one filled INTRA-2 quinquies page from Dato onto the last page of the blank template,
    ''' then hands the document to SalvaFile. Dato is read from index 1 to 242, so it needs at least
    ''' 243 elements, and index 0 is never drawn. Indices 1-16 are the header line, 17-241 are 15
    ''' table rows of 15 fields each, and 242 is a single field under the table.
    ''' </summary>
    Sub CreaIntra2Allegato5(Dato() As String)

        ' Every runtime error, including an index past the end of a short Dato, goes to
        ' gestioneErr. If GestioneERRORE returns anything other than "N", Resume Next skips only
        ' the failing statement. A missing field then leaves its box blank while drawing and
        ' saving go on.
        On Error GoTo gestioneErr

        ' Dato(17) is the first field of the first table row. If it is Nothing or empty, the
        ' method returns before the template is opened, so no file is produced at all. Only this
        ' one field is checked; blank fields in later rows are still drawn as they are.
        If Dato(17) Is Nothing Then Exit Sub
        ' Dato(17) is read by both checks. If Dato has fewer than 18 elements, each read raises an
        ' error instead of exiting. When GestioneERRORE lets execution resume, the method goes on
        ' to load the template and draw whichever indices do exist.
        If Len(Dato(17)) = 0 Then Exit Sub

        ' lx and ly hold positions in the layout system that ConvertCoordinates receives with 96,
        ' 96. They are whole numbers, so any position placed here must also be a whole number.
        Dim lx, ly, Pag As Short

        ' The processor variable is declared before the template is loaded, and the handler at
        ' gestioneErr uses it too. If the handler is entered from one of the Dato(17) checks, this
        ' line has not run yet, so RilasciaRisorse there receives Nothing for it.
        Dim DocumentProcessor As PdfDocumentProcessor
        ' A new processor is built on every call, so the template is read afresh each time and
        ' nothing drawn in an earlier call can appear on a later page.
        DocumentProcessor = New PdfDocumentProcessor
        ' PathModelli is joined with a leading backslash, so it is expected without a trailing
        ' separator. If the file is missing, the load error goes to the handler instead of
        ' stopping here.
        DocumentProcessor.LoadDocument(PathModelli & "\Allegato 10 Mod. INTRA-2 Quinques.pdf")
        ' All DrawString calls below go to this one graphics object. Nothing reaches a page until
        ' AddToPageForeground is called near the end.
        Dim gr As PdfGraphics = DocumentProcessor.CreateGraphics

        'apro il documento
        Dim p As IList(Of PdfPage) = DocumentProcessor.Document.Pages

        'lavoro sull'ultima pagina
        Dim pg As PdfPage = p(p.Count - 1)

        ' Every field is drawn in plain black; there is no per-field colour.
        Dim Pen As System.Drawing.SolidBrush
        ' Brushes.Black is one of System.Drawing's shared predefined brushes. It is the only brush
        ' used for the fields, and it is not among the objects passed to RilasciaRisorse on either
        ' exit path.
        Pen = Brushes.Black

        ' Lucida Console is monospaced, so every character takes the same width. The field
        ' positions below assume this fixed size of 8; a wider font or size would push text past
        ' the box edges.
        Dim FontStr As New System.Drawing.Font("Lucida Console", 8, FontStyle.Regular)

        ' PointF is a structure, so each New PointF below overwrites pointA as a whole. The empty
        ' point assigned here is replaced before the first ConvertCoordinates call.
        Dim pointA As New PointF
        ' pointC only ever holds the result of the latest ConvertCoordinates call. Each DrawString
        ' uses the value computed on the line directly above it, so a conversion and its draw must
        ' stay together when blocks are edited.
        Dim pointC As New PointF
        ' Rig peaks at 242 and Colo at 673. Both are well inside the Short range, so neither
        ' counter can overflow in this method.
        Dim Rig, Colo As Short
        ' Rig is the Dato index of the next field to draw and only ever moves forward by one.
        ' Inserting or removing a draw anywhere shifts every later field into the wrong box.
        Rig = 1

        ' Header line: Dato(1) to Dato(16) all sit on y = 144, and only x changes between them.
        ly = 144
        ' The header boxes are tightly packed at the start: Dato(1) sits at 234 and Dato(2) at
        ' 247, only 13 units further right.
        lx = 234

        ' The Short values lx and ly widen to Single without loss when the point is built. The
        ' layout position reaching ConvertCoordinates is therefore exactly the whole number set
        ' just above.
        pointA = New PointF(lx, ly)
        ' The same 96, 96 is passed for every field, so all positions here share one scale.
        ' Changing it in a single call would move only that field relative to the rest.
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        ' Rig is 1 on this first draw, so element 0 of Dato is never read, and anything a caller
        ' puts there has no effect on the page.
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        ' Every field block repeats the same steps in this order: advance Rig, set lx (and ly when
        ' a row changes), convert the point, draw. Drawing before advancing Rig would put the
        ' previous field's value at this field's position.
        Rig += 1
        lx = 247
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        ' Dato(3) at 337 is 90 units past Dato(2), the widest gap among Dato(1) to Dato(5).
        lx = 337
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        ' Dato(4) lands at 411, 74 units after Dato(3).
        lx = 411
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        ' Dato(5) at 425 is 14 units after Dato(4). Dato(1) to Dato(5) use literal x values that
        ' are not derived from one another, so any one of them can be moved without touching the
        ' rest.
        lx = 425
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        ' From here the header x comes from Colo instead of fixed numbers. The first two steps are
        ' 13 and the rest are 15. Dato(6) to Dato(16) land at 527, 540, 553, 568, 583, 598, 613,
        ' 628, 643, 658, 673.
        Colo = 527
        ' Rig becomes 6 here, and the first Colo field sits at 527, which leaves 102 units between
        ' Dato(5) and Dato(6).
        Rig += 1
        ' Only lx goes into the PointF. Colo is a separate running total, so each later block adds
        ' its step to the previous field's position rather than restating it.
        lx = Colo
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        ' Dato(7) lands at 527 + 13 = 540.
        Colo += 13
        Rig += 1
        lx = Colo
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        ' Dato(8) lands at 540 + 13 = 553, the last field placed with the 13 step.
        Colo += 13
        Rig += 1
        lx = Colo
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        ' The step widens from 13 to 15 here. Changing one step moves every header field after it.
        Colo += 15
        Rig += 1
        lx = Colo
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        ' Dato(10) lands at 568 + 15 = 583.
        Colo += 15
        Rig += 1
        lx = Colo
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Colo += 15
        Rig += 1
        lx = Colo
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Colo += 15
        Rig += 1
        lx = Colo
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        ' From Dato(8) on, field k sits at 553 + 15 × (k − 8). For Dato(13) that gives 553 + 75 =
        ' 628.
        Colo += 15
        Rig += 1
        lx = Colo
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Colo += 15
        Rig += 1
        lx = Colo
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Colo += 15
        Rig += 1
        lx = Colo
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        ' The last header field, Dato(16), lands at 658 + 15 = 673. Rig is left at 16, so the next
        ' increment points at Dato(17), the first table cell.
        Colo += 15
        Rig += 1
        lx = Colo
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        ' Table row 1 at y = 244, Dato(17) to Dato(31). Every row uses the same 15 x positions:
        ' 30, 69, 113, 151, 221, 265, 298, 377, 449, 524, 586, 649, 694, 749, 795. Moving a column
        ' means changing that x in all 15 row blocks.
        ly = 244
        ' When both opening checks succeeded, this Rig of 17 reads the same element they tested.
        ' The first cell of the first row therefore always has text whenever the method arrives
        ' here through its normal path.
        Rig += 1
        ' From here every lx is a literal again. Colo still holds 673, but nothing reads it for
        ' the rest of the method.
        lx = 30
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        ' Column 2 at 69 starts 39 units right of column 1.
        lx = 69
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 113
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 151
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        ' Column 5 at 221 follows column 4 by 70 units; in row 1 it reads Dato(21).
        lx = 221
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 265
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 298
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        ' Column 8 at 377 has the widest step in the row, 79 units after 298. The single field
        ' under the table reuses this x.
        lx = 377
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        ' A cell's index is 17 + 15 × (row − 1) + (column − 1). Row 1, column 9 gives 17 + 0 + 8 =
        ' Dato(25), drawn at x = 449.
        lx = 449
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 524
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 586
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        ' DrawString is given only a starting point, not a box, so nothing in this method limits
        ' how far a long value extends to the right into the next column.
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 649
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        ' Values are drawn exactly as received. This method does no trimming, padding or number
        ' formatting, so how a value sits inside its box depends entirely on the string the caller
        ' builds.
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 694
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 749
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        ' Column 15 at 795 is the rightmost x used on the page. Row 1 ends with Dato(31), and the
        ' next Rig += 1 starts row 2 at Dato(32), so the indices run on between rows with no gap.
        lx = 795
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        ' Row 2: the y step of 23 gives y = 267, with Dato(32) to Dato(46). Row n sits at 244 + 23
        ' × (n − 1) and starts at index 17 + 15 × (n − 1).
        ly += 23
        ' Row 2 begins with Dato(32). ly has already moved down one step, while lx restarts at 30
        ' for the first column.
        Rig += 1
        lx = 30
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 69
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 113
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 151
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        ' Row 2, column 5 reads Dato(17 + 15 + 4) = Dato(36), at x = 221.
        lx = 221
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 265
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 298
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 377
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        ' Row 2, column 9 is Dato(40), drawn at the same x = 449 as Dato(25) in the row above.
        lx = 449
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 524
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 586
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 649
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 694
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 749
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 795
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        ' Row 2 closes with Dato(46) at x = 795.
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        ' Row 3 at y = 290, Dato(47) to Dato(61).
        ly += 23
        ' Each row's ly += 23 is applied exactly once, before its first cell. Dropping one would
        ' print that row over the previous row, and every later row would also sit 23 units
        ' higher.
        Rig += 1
        lx = 30
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 69
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 113
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 151
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 221
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 265
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 298
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 377
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        ' Rig becomes 55 here, which is row 3, column 9 (17 + 30 + 8). The tag on this line
        ' appears on no other cell; the matching column in every other row is drawn the same way
        ' at x = 449.
        Rig += 1 'VALUTA
        lx = 449
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 524
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 586
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 649
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 694
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 749
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 795
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        ' Row 3 ends with Dato(61). An index off by one shifts a value into the neighbouring box,
        ' and across a row boundary into another row: Dato(61) is row 3, column 15, while Dato(62)
        ' is row 4, column 1.
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        ' Row 4 at y = 313, Dato(62) to Dato(76).
        ly += 23
        ' Row 4 starts at Dato(62) = 17 + 15 × 3.
        Rig += 1
        lx = 30
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 69
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 113
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 151
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 221
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        ' An empty string still takes its turn: Rig advances and the draw happens, so an empty
        ' cell keeps every later cell in this row and the following rows in its own box.
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 265
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 298
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 377
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 449
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 524
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 586
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 649
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 694
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 749
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 795
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        ' Row 4 ends with Dato(76) at x = 795.
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        ' Row 5 at y = 336, Dato(77) to Dato(91).
        ly += 23
        ' Row 5 begins at Dato(77) = 17 + 15 × 4.
        Rig += 1
        lx = 30
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 69
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 113
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 151
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 221
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 265
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 298
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 377
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        ' Row 5, column 8 reads Dato(84), which shares x = 377 with Dato(242) below the table.
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 449
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 524
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 586
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 649
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 694
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 749
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 795
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        ' Row 5 closes with Dato(91).
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        ' Row 6 at y = 359, Dato(92) to Dato(106).
        ly += 23
        ' Row 6 begins at Dato(92) = 17 + 15 × 5.
        Rig += 1
        lx = 30
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 69
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 113
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 151
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 221
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 265
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 298
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 377
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 449
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        ' Row 6, column 9 is Dato(100). If Dato had exactly 100 elements (indices 0 to 99), this
        ' would be the first draw to fail. The 143 draws for Dato(100) to Dato(242) would then
        ' each call GestioneERRORE once, unless one of those calls returns "N".
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 524
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        ' Only the DrawString line reads Dato. Rig += 1, lx and the conversion still run when an
        ' index is missing, so Rig keeps counting and any later field that does exist still lands
        ' in its own box.
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 586
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 649
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 694
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 749
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 795
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        ' Row 6 ends with Dato(106).
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        ' Row 7 at y = 382, Dato(107) to Dato(121).
        ly += 23
        ' Row 7 starts at Dato(107) = 17 + 15 × 6.
        Rig += 1
        lx = 30
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 69
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 113
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 151
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        ' Row 7, column 5 reads Dato(111) at x = 221.
        Rig += 1
        lx = 221
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 265
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 298
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 377
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 449
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        ' Row 7, column 9 reads Dato(115) at x = 449.
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 524
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 586
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 649
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 694
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 749
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 795
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        ' Row 7 closes with Dato(121).
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        ' Row 8 at y = 405, Dato(122) to Dato(136).
        ly += 23
        ' Row 8 starts at Dato(122) = 17 + 15 × 7.
        Rig += 1
        lx = 30
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 69
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 113
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 151
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 221
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 265
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 298
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        ' Row 8, column 8 is Dato(129) at x = 377.
        Rig += 1
        lx = 377
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 449
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 524
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 586
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 649
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 694
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 749
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 795
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        ' Row 8 ends with Dato(136).
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        ' Row 9 at y = 428, Dato(137) to Dato(151).
        ly += 23
        ' Row 9 starts at Dato(137) = 17 + 15 × 8.
        Rig += 1
        lx = 30
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 69
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 113
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 151
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        ' Row 9, column 5 reads Dato(141).
        Rig += 1
        lx = 221
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 265
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 298
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 377
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 449
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 524
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 586
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 649
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 694
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 749
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 795
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        ' Row 9 ends at Dato(151).
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        ' Row 10 at y = 451, Dato(152) to Dato(166).
        ly += 23
        ' Row 10 starts at Dato(152) = 17 + 15 × 9. There is no test for whether a row holds data,
        ' so a row whose 15 values are all empty still goes through all 15 conversions and draws.
        Rig += 1
        lx = 30
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 69
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 113
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 151
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 221
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 265
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 298
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 377
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        ' Row 10, column 9 reads Dato(160).
        Rig += 1
        lx = 449
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 524
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 586
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 649
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 694
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 749
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 795
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        ' Row 10 closes with Dato(166).
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        ' Row 11 at y = 474, Dato(167) to Dato(181).
        ly += 23
        ' Row 11 starts at Dato(167) = 17 + 15 × 10.
        Rig += 1
        lx = 30
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 69
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 113
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 151
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 221
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 265
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 298
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        ' Row 11, column 8 is Dato(174) at x = 377.
        Rig += 1
        lx = 377
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 449
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 524
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 586
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 649
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 694
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 749
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 795
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        ' Row 11 ends at Dato(181).
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        ' Row 12 at y = 497, Dato(182) to Dato(196).
        ly += 23
        ' Row 12 starts at Dato(182) = 17 + 15 × 11.
        Rig += 1
        lx = 30
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 69
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 113
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 151
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 221
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 265
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 298
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 377
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        ' Row 12, column 9 reads Dato(190) at x = 449.
        Rig += 1
        lx = 449
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 524
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 586
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 649
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 694
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 749
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 795
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        ' Row 12 ends at Dato(196).
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        ' Row 13 at y = 520, Dato(197) to Dato(211).
        ly += 23
        ' Row 13 starts at Dato(197) = 17 + 15 × 12.
        Rig += 1
        lx = 30
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 69
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 113
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 151
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 221
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 265
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 298
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        ' Row 13, column 8 reads Dato(204).
        Rig += 1
        lx = 377
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 449
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 524
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 586
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 649
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 694
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 749
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 795
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        ' Row 13 closes with Dato(211).
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        ' Row 14 at y = 543, Dato(212) to Dato(226).
        ly += 23
        ' Row 14 starts at Dato(212) = 17 + 15 × 13.
        Rig += 1
        lx = 30
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 69
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 113
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 151
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 221
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 265
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 298
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 377
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        ' Row 14, column 9 reads Dato(220).
        Rig += 1
        lx = 449
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 524
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 586
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 649
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 694
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 749
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 795
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        ' Row 14 ends at Dato(226).
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        ' Row 15, the last table row, at y = 566, Dato(227) to Dato(241). The table has a fixed 15
        ' rows; values for a 16th row would need another block here, not more array entries.
        ly += 23
        ' Row 15's first cell is Dato(227) = 17 + 15 × 14.
        Rig += 1
        lx = 30
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 69
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 113
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 151
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 221
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 265
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 298
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        ' Row 15, column 8 reads Dato(234), directly above where Dato(242) is drawn.
        Rig += 1
        lx = 377
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 449
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 524
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 586
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 649
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 694
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 749
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        Rig += 1
        lx = 795
        pointA = New PointF(lx, ly)
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        ' Rig is 241 on this last table draw: row 15, column 15 gives 17 + 210 + 14 = 241.
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        ' One line below the table, y = 589, comes a single field, Dato(242). It uses x = 377, the
        ' same as the eighth table column, so it lines up under that column.
        ly += 23
        ' Rig becomes 242, and no other field is drawn on this y = 589 line.
        Rig += 1
        ' This is the highest index read. A Dato with fewer than 242 elements fails here or
        ' earlier, and each failing draw is skipped through the handler.
        lx = 377
        pointA = New PointF(lx, ly)
        ' This conversion uses the same last page pg as every table cell, so the extra field ends
        ' up on the same page as the table. With a one-page template, that page is also the first.
        pointC = basCostanti.ConvertCoordinates(pointA, pg, 96, 96)
        gr.DrawString(Dato(Rig), FontStr, Pen, pointC)

        ' Places everything drawn through gr onto the last page. It must come after the last
        ' DrawString, because later draws would not be part of this page. It must also come before
        ' SalvaFile, or the saved file would be the blank template.
        gr.AddToPageForeground(pg)

        ' Receives the processor with the drawn page already attached; the file is only written if
        ' the method reaches this point.
        SalvaFile(DocumentProcessor)
        ' SalvaFile has already been given the processor when this runs. If SalvaFile raises an
        ' error that it does not handle itself and the handler resumes, execution continues on
        ' this line, so RilasciaRisorse is still called with the same three objects.
        RilasciaRisorse(DocumentProcessor, gr, FontStr)

        ' Leaves before the handler label, so a run without errors never calls GestioneERRORE.
        Exit Sub
' Errors raised inside called procedures that do not handle them, such as ConvertCoordinates or
' SalvaFile, also land here. Resume Next then continues with the statement after that call in this
' method, not inside the called procedure.
gestioneErr:
        ' The fourth argument is passed as False on every call from this method. A return of "N"
        ' stops the method here without saving; any other value resumes after the failing
        ' statement.
        If GestioneERRORE(Err.Number, Err.Description, "DLLStampaModello - CreaIntra2Allegato5", False) <> "N" Then Resume Next
        ' Reached only when the handler returns "N"; it resets the cursor before the method ends.
        Cursor.Current = Cursors.Default
        ' Receives the same three objects as the normal exit. Any that were not yet created when
        ' the error happened are Nothing here. After a failure at the Dato(17) checks all three
        ' are, since the processor, graphics and font are created later.
        RilasciaRisorse(DocumentProcessor, gr, FontStr)

    End Sub

End Class
